' Lets the signed-in user edit their own Profiles row. On the first display it loads that row's
' email and description into the form. On submit it can save an uploaded picture under a new GUID
' file name. It then updates the row's email and description, plus the picture path when a file
' was sent, and redirects to the profile page for that user. Both steps find the row by the
' authenticated user name, not by the query string.
Imports System.Data.OleDb
Imports System.Web.UI

Public Class EditProfile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Filling the boxes only on the first request keeps a postback from overwriting the typed
        ' values before Button1_Click reads them.
        If Not IsPostBack Then
            Dim connectionString As String = System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString
            Dim connection As OleDbConnection = New OleDbConnection(connectionString)
            Dim selectSql As String = "SELECT * FROM Profiles WHERE Name=@f1"
            Dim selectCommand As OleDbCommand = New OleDbCommand(selectSql, connection)

            selectCommand.CommandType = CommandType.Text
            selectCommand.Parameters.AddWithValue("@f1", User.Identity.Name)
            connection.Open()
            Dim myreader As OleDbDataReader = selectCommand.ExecuteReader()
            ' With no matching row the boxes stay empty, and if several rows share the name only
            ' the first is shown.
            If myreader.HasRows Then
                myreader.Read()

                ' Null columns are skipped because CStr would throw on DBNull.
                If Not IsDBNull(myreader.Item("Email")) Then
                    tb_email.Text = CStr(myreader.Item("Email"))
                End If
                If Not IsDBNull(myreader.Item("Description")) Then
                    tb_Description.Text = CStr(myreader.Item("Description"))
                End If
            End If
            myreader.Close()
            connection.Close()
        End If
    End Sub
    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim photo As String = ""
        If upload_pic.HasFile Then
            ' A new GUID per upload gives each saved file a distinct name, so earlier pictures are
            ' not overwritten.
            Dim photoId As Guid = Guid.NewGuid
            photo = photoId.ToString & ".jpg"
            Dim savephoto As String = Request.MapPath("pictures") & "/" & photo
            upload_pic.SaveAs(savephoto)
        End If

        Dim connectionString As String = System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString
        Dim connection As OleDbConnection = New OleDbConnection(connectionString)

        Dim updateSql As String
        ' Picture is set only when a file arrived, so saving without an upload keeps the stored
        ' picture.
        If upload_pic.HasFile Then
            updateSql = "UPDATE Profiles SET Email=@f1,Description=@f2,Picture=@f3 WHERE Name=@f4"
        Else
            updateSql = "UPDATE Profiles SET Email=@f1,Description=@f2 WHERE Name=@f4"
        End If
        Dim updateCommand As OleDbCommand = New OleDbCommand(updateSql, connection)

        updateCommand.CommandType = CommandType.Text

        ' OleDb binds parameters by position, not name, so they must be added in placeholder
        ' order; without a file, @f4 becomes the third value, matching the shorter statement.
        updateCommand.Parameters.AddWithValue("@f1", tb_email.Text)
        updateCommand.Parameters.AddWithValue("@f2", tb_Description.Text)
        If upload_pic.HasFile Then
            ' The stored path is relative, pointing at the same pictures folder that MapPath
            ' resolved for the save.
            updateCommand.Parameters.AddWithValue("@f3", "pictures/" & photo)
        End If
        updateCommand.Parameters.AddWithValue("@f4", User.Identity.Name)

        connection.Open()
        updateCommand.ExecuteNonQuery()
        updateCommand.Dispose()
        connection.Close()
        connection.Dispose()
        Response.Redirect("Profile.aspx?Name=" & Server.UrlEncode(User.Identity.Name))
    End Sub
End Class
