''' <summary>
''' Lets the signed-in user edit their own UserProfiles row, matched on User.Identity.Name. The
''' first load copies FirstName, LastName and Description into the text boxes. Submitting can save
''' an uploaded picture under a new name, then updates the row and redirects to that user's profile
''' page.
''' </summary>
Public Class ProfilesEdit
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim conn As New OleDb.OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            Dim sql As String = "SELECT * FROM UserProfiles WHERE UserName = @f1"
            Dim comm As New OleDb.OleDbCommand(sql, conn)

            comm.CommandType = CommandType.Text

            comm.Parameters.AddWithValue("@f1", User.Identity.Name)

            conn.Open()

            Dim dr As OleDb.OleDbDataReader = comm.ExecuteReader
            ' If no row matches, the boxes stay empty. If several rows share the name, only the
            ' first is read.
            If dr.HasRows Then
                dr.Read()

                ' Null columns are skipped, so the box keeps its markup default instead of failing
                ' on the DBNull conversion.
                If Not IsDBNull(dr("FirstName")) Then
                    tb_userFirstName.Text = dr("FirstName")
                End If

                If Not IsDBNull(dr("LastName")) Then
                    tb_userLastName.Text = dr("LastName")
                End If

                If Not IsDBNull(dr("Description")) Then
                    tb_userDescription.Text = dr("Description")
                End If

            End If
            dr.Close()
            conn.Close()
            
        End If
    End Sub

    Protected Sub btn_userProfileSubmit_Click(sender As Object, e As EventArgs) Handles btn_userProfileSubmit.Click
        Dim strFileName As String = ""

        If fu_userProfilePicture.HasFile Then
            ' A new GUID file name keeps uploads from overwriting each other.
            Dim guid As Guid = Guid.NewGuid
            strFileName = guid.ToString() & ".jpg"
            ' MapPath resolves Images relative to the current page, which matches the relative
            ' path stored in the row.
            Dim filelocation As String = Request.MapPath("Images") & "/" & strFileName
            fu_userProfilePicture.SaveAs(filelocation)
        End If

        ' http://msdn.microsoft.com/en-us/library/system.data.oledb(v=vs.71).aspx

        Dim conn As New OleDb.OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        Dim sql As String
        ' Without an upload the Picture column is left out, so any existing picture stays.
        If fu_userProfilePicture.HasFile Then
            sql = "UPDATE UserProfiles SET FirstName = @f1, LastName = @f2, Description = @f3, Picture = @f4 WHERE UserName = @f5"
        Else
            sql = "UPDATE UserProfiles SET FirstName = @f1, LastName = @f2, Description = @f3 WHERE UserName = @f5"
        End If
        
        Dim comm As New OleDb.OleDbCommand(sql, conn)


        ' OleDb binds parameters by position, so they must be added in the order the placeholders
        ' appear. @f4 is added only when the SQL contains it.
        comm.Parameters.AddWithValue("@f1", tb_userFirstName.Text)
        comm.Parameters.AddWithValue("@f2", tb_userLastName.Text)
        comm.Parameters.AddWithValue("@f3", tb_userDescription.Text)
        If fu_userProfilePicture.HasFile Then
            comm.Parameters.AddWithValue("@f4", "Images/" & strFileName)
        End If
        comm.Parameters.AddWithValue("@f5", User.Identity.Name)

        conn.Open()

        ' The Finally block closes the connection even if the update throws, so the redirect runs
        ' only after a successful update.
        Try
            comm.ExecuteNonQuery()
        Finally
            comm.Dispose()
            conn.Close()
            conn.Dispose()
        End Try

        Response.Redirect("Profiles.aspx?UserName=" & Server.UrlEncode(User.Identity.Name))
    End Sub
End Class
