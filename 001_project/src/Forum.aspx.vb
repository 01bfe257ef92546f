' Posts a forum entry from the page's text boxes. When Button1 is clicked, any uploaded picture is
' saved under a new GUID file name. The name, brand, discussion text and the picture's relative
' path (or a database null) are then inserted into the forum table through OleDb, and the page
' redirects to itself. A second button only redirects to the statistics page.
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web.UI.WebControls
Imports System.Web.UI
Public Class Forum
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim guid As Guid = Guid.NewGuid
        Dim uploadfilename As String = guid.ToString + ".jpg"
        ' A fresh GUID on each click gives every upload its own file name, and that name always
        ' ends in .jpg whatever was uploaded.
        Dim filepath As String = Request.MapPath("pictures/uploads/") + "/" + uploadfilename
        ' The file is saved before the insert, so a failed insert leaves the file behind. Without
        ' an upload no picture is stored.
        Dim picture As Object = DBNull.Value
        If Flup.HasFile Then
            Flup.SaveAs(filepath)
            picture = "pictures/uploads/" + uploadfilename
        End If

        Dim con As OleDbConnection
        con = New OleDbConnection(ConfigurationManager.ConnectionStrings("connectionstring").ConnectionString)
        Dim myinsert As String
        myinsert = "insert into forum (username,brand, discuss,wine_image)values (@f1,@f2,@f3,@f4)"
        con.Open()
        Dim cmd As OleDbCommand = New OleDbCommand(myinsert, con)
        cmd.CommandType = CommandType.Text
        cmd.Parameters.AddWithValue("@f1", Me.Tb_name.Text)
        cmd.Parameters.AddWithValue("@f2", Me.Tb_bn.Text)
        cmd.Parameters.AddWithValue("@f3", Me.Tb_d.Text)
        ' OleDb binds parameters by position, not by name, so these AddWithValue calls must stay
        ' in the same order as @f1 to @f4 in the insert.
        cmd.Parameters.AddWithValue("@f4", picture)

        ' Finally closes the connection even if the insert throws; in that case the exception
        ' propagates and the redirect below never runs.
        Try
            cmd.ExecuteNonQuery()
        Finally
            con.Close()
        End Try
        ' Redirecting back to the page after a successful insert means a browser refresh reloads
        ' it instead of resubmitting the post.
        Response.Redirect("Forum.aspx")

    End Sub


    Protected Sub Btn_Statistics_Click(sender As Object, e As EventArgs) Handles Btn_Statistics.Click
        Response.Redirect("WineStatictics.aspx")
    End Sub
End Class
