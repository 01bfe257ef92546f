' Handles sign-up. On load, the page hands ReturnUrl to the registration control as its continue
' target. Once a user is created, it signs them in and inserts a UserProfiles row holding only the
' user name. It then redirects to the profile editor.
Imports System
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web.UI
Imports System.Web.Security

Public Class Register
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RegisterUser.ContinueDestinationPageUrl = Request.QueryString("ReturnUrl")
    End Sub

    Protected Sub RegisterUser_CreatedUser(ByVal sender As Object, ByVal e As EventArgs) Handles RegisterUser.CreatedUser
        ' False makes the authentication cookie last only for the browser session.
        FormsAuthentication.SetAuthCookie(RegisterUser.UserName, False)

        Dim oleDbConnection As OleDbConnection = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim insertSql As String = "INSERT INTO UserProfiles (UserName) VALUES (@f1)"
        Dim oleDbCommand As OleDbCommand = New OleDbCommand(insertSql, oleDbConnection)

        oleDbConnection.Open()

        oleDbCommand.CommandType = Data.CommandType.Text
        ' The profile row is keyed by the same user name that was just signed in.
        oleDbCommand.Parameters.AddWithValue("@f1", RegisterUser.UserName)
        oleDbCommand.ExecuteNonQuery()

        oleDbConnection.Close()

        Response.Redirect("~/ProfilesEdit.aspx")

    End Sub
End Class
