' Lets a new member sign up, then signs them in, adds a Profiles row keyed by their user name and
' sends them to EditProfile.aspx. A ReturnUrl query value becomes the continue destination only
' when IsLocalUrl accepts it as an app-relative or site-rooted path.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security
Imports System.Data.OleDb
Imports System.Configuration

Partial Class Register
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim returnUrl As String = Request.QueryString("ReturnUrl")
        If IsLocalUrl(returnUrl) Then
            RegisterUser.ContinueDestinationPageUrl = returnUrl
        End If
    End Sub

    Private Shared Function IsLocalUrl(ByVal url As String) As Boolean
        If String.IsNullOrEmpty(url) Then Return False
        If url.StartsWith("~/") Then Return True
        ' Rejects "//host" and "/\" forms, which browsers can read as another host; e.g.
        ' "/Account/x" passes and "//other" fails.
        Return url.StartsWith("/") AndAlso Not url.StartsWith("//") AndAlso Not url.StartsWith("/\")
    End Function
    Protected Sub RegisterUser_CreatedUser(ByVal sender As Object, ByVal e As EventArgs) Handles RegisterUser.CreatedUser

        FormsAuthentication.SetAuthCookie(RegisterUser.UserName, False)
        Dim con As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim SqlStr As String = "insert into Profiles (Name) values (@f1)"

        Dim cmd As New OleDbCommand(SqlStr, con)
        cmd.Parameters.AddWithValue("@f1", RegisterUser.UserName)

        con.Open()

        cmd.ExecuteNonQuery()
        con.Close()

        Response.Redirect("EditProfile.aspx")

    End Sub

End Class
