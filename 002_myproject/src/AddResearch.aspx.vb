' Adds a research entry when the form is submitted. Any uploaded picture is first saved under
' Images with a fresh GUID file name. One Researches row is then inserted through OLE DB from the
' form fields and the signed-in user's name. Finally the browser is sent to AddSucceeded.aspx.
Imports System.Data.OleDb
Imports System.Configuration

Public Class AddResearch
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub btn_addSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_addSubmit.Click
        ' A new GUID on each submit keeps saved pictures from overwriting each other; the name
        ' always ends in .jpg, whatever was uploaded.
        Dim guid As System.Guid = System.Guid.NewGuid
        Dim researchImage As String = guid.ToString + ".jpg"
        ' Without an upload no picture is stored.
        Dim picture As Object = DBNull.Value
        If fu_picture.HasFile = True Then
            Dim pathToSave As String = Request.MapPath("Images") + "/" + researchImage
            Me.fu_picture.SaveAs(pathToSave)
            ' The file goes to the physical path from MapPath, but the column stores the
            ' site-relative path.
            picture = "Images/" + researchImage

        End If


        Dim oleDbConnection As OleDbConnection = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim insertSql As String = "INSERT INTO Researches (Title,AddedBy,FieldOfStudy,University,FirstPagePicture,Contact,Description) VALUES (@f1,@f2,@f3,@f4,@f5,@f6,@f7)"
        Dim oleDbCommand As OleDbCommand = New OleDbCommand(insertSql, oleDbConnection)
        oleDbCommand.Parameters.AddWithValue("@f1", tb_title.Text)
        oleDbCommand.Parameters.AddWithValue("@f2", User.Identity.Name)
        oleDbCommand.Parameters.AddWithValue("@f3", tb_category.Text)
        oleDbCommand.Parameters.AddWithValue("@f4", tb_university.Text)
        ' OLE DB binds parameters by position, so these calls must follow the VALUES order.
        oleDbCommand.Parameters.AddWithValue("@f5", picture)
        oleDbCommand.Parameters.AddWithValue("@f6", tb_emailAddress.Text)
        oleDbCommand.Parameters.AddWithValue("@f7", tb_note.Text)

        oleDbConnection.Open()

        Try
            oleDbCommand.ExecuteNonQuery()
        Finally
            oleDbConnection.Close()
        End Try

        Response.Redirect("AddSucceeded.aspx")

    End Sub
End Class
