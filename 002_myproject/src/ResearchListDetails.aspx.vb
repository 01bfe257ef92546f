Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.OleDb
Imports System.Configuration
Partial Class ResearchListDetails
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' On the first load, binds the comments for the given research entry and records one view row;
    ''' postbacks skip both.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            ' A missing ID gives Nothing, which VB compares equal to "", so both missing and empty
            ' IDs redirect; Redirect ends the response, so nothing below runs.
            If Request.Params("ID") = "" Then
                Response.Redirect("ResearchList.aspx")
            End If

            Dim dbConnection As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            Dim qry As String = "SELECT * FROM Comments WHERE Research_fkID = @f1"
            Dim dbcmdSelect As New OleDbCommand(qry, dbConnection)
            ' OleDb binds parameters by position, not by name, so the order of AddWithValue calls
            ' must follow the order of the placeholders.
            dbcmdSelect.Parameters.AddWithValue("@f1", Request.Params("ID"))
            dbConnection.Open()
            GridView2.DataSource = dbcmdSelect.ExecuteReader
            GridView2.DataBind()


            ' Each first load adds a row, so reloading the page records another view; an anonymous
            ' user's name is an empty string.
            Dim qry2 As String = "INSERT INTO ResearchesAlsoViewed (Addedby, Research_fkID) VALUES (@f1, @f2)"
            Dim dbcmdInsert As New OleDbCommand(qry2, dbConnection)
            dbcmdInsert.CommandType = CommandType.Text
            dbcmdInsert.Parameters.AddWithValue("@f1", User.Identity.Name)
            dbcmdInsert.Parameters.AddWithValue("@f2", Request.Params("ID"))
            dbcmdInsert.ExecuteNonQuery()
            dbConnection.Close()

        End If
    End Sub

    ''' <summary>
    ''' Page_Load binds the grid only on the first load, so after inserting, the grid is rebound
    ''' here to show the new comment.
    ''' </summary>
    Protected Sub btn_submitComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_submitComment.Click
        Dim dbConnection As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim qry As String = "INSERT INTO Comments (Author,Comment,Title, Research_fkID) VALUES (@f1,@f2,@f3,@f4)"
        Dim dbcmdCommentInsert As New OleDbCommand(qry, dbConnection)

        dbcmdCommentInsert.Parameters.AddWithValue("@f1", User.Identity.Name)
        dbcmdCommentInsert.Parameters.AddWithValue("@f2", tb_commentPlaintext.Text)
        dbcmdCommentInsert.Parameters.AddWithValue("@f3", tb_commentTitle.Text)
        dbcmdCommentInsert.Parameters.AddWithValue("@f4", Request.Params("ID"))
        dbConnection.Open()
        dbcmdCommentInsert.ExecuteNonQuery()

        '/////////////////////////////////////////////

        Dim qry2 As String = "SELECT * FROM Comments WHERE Research_fkID = @f1"
        Dim dbcmdSelect As New OleDbCommand(qry2, dbConnection)
        dbcmdSelect.CommandType = CommandType.Text
        dbcmdSelect.Parameters.AddWithValue("@f1", Request.Params("ID"))
        Dim dbDrSelect As OleDbDataReader = dbcmdSelect.ExecuteReader
        GridView2.DataSource = dbDrSelect
        GridView2.DataBind()

        '/////////////////////////////////////////////////

        tb_commentTitle.Text = ""
        tb_commentPlaintext.Text = ""


        dbConnection.Close()
    End Sub

    ''' <summary>
    ''' Links every checked tag to this entry, then creates each comma-separated new tag and links
    ''' it too.
    ''' </summary>
    Protected Sub btn_tagResearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_tagResearch.Click
        Dim dbConnection As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim qryJunction As String = "INSERT INTO ResearchTagjunction (Research_fkID, Tag_fkID) VALUES (@f1,@f2)"
        Dim dbcmdSelect As OleDbCommand

        dbConnection.Open()

        'add the tags that catch the marker "selected"
        For Each SelectItem As ListItem In cbl_Tags.Items
            If SelectItem.Selected = True Then
                dbcmdSelect = New OleDbCommand(qryJunction, dbConnection)
                dbcmdSelect.CommandType = CommandType.Text
                dbcmdSelect.Parameters.AddWithValue("@f1", Request.Params("ID"))
                dbcmdSelect.Parameters.AddWithValue("@f2", SelectItem.Value)
                dbcmdSelect.ExecuteNonQuery()
            End If
        Next

        'if you want to add new tags, you put them in the tb_addNewTags, separate multiple, and use JavaScript or JQuery 
        'to create live adding of new tags in an ASP.NET Textbox before the form submits. below is the code behind this is
        'it should spilt and loop so that two tags can be added in one try.
        
        Dim TextBoxValues() As String
        ' With no new-tag text, only the checked tags are linked.
        If tb_addNewTag.Text = "" Then
            dbConnection.Close()
            Exit Sub
        End If
        ' Parts are not trimmed: "a, b" gives "a" and " b", and "a,,b" gives an empty tag between
        ' them.
        TextBoxValues = tb_addNewTag.Text.Split(","c)

        For Each textboxvalue As String In TextBoxValues
            Dim qryInsertNewTag As String = "INSERT INTO Tags (Tag) VALUES (@f1)"
            Dim dbcmdInsertNewTag As OleDbCommand = New OleDbCommand(qryInsertNewTag, dbConnection)
            dbcmdInsertNewTag.CommandType = CommandType.Text
            dbcmdInsertNewTag.Parameters.AddWithValue("@f1", textboxvalue)
            dbcmdInsertNewTag.ExecuteNonQuery()

            ' The newest tag of this text is the one just inserted; a tag of the same text that
            ' another member adds meanwhile names the same tag.
            Dim sqlnewID As New OleDbCommand("SELECT TOP 1 ID FROM Tags WHERE Tag = @f1 ORDER BY ID DESC", dbConnection) 'Used to currently get the new
            sqlnewID.Parameters.AddWithValue("@f1", textboxvalue)
            Dim drNewTag As OleDbDataReader
            drNewTag = sqlnewID.ExecuteReader                                                             'Tags current ID
            drNewTag.Read()                                                                               'which is AutoNumber field
            Dim NewTagID As Object = drNewTag.GetValue(0)
            drNewTag.Close()

            'at this point i have the newTagID and from the for next i can loop through this.
            Dim dbcmdNewTagJunction As OleDbCommand = New OleDbCommand(qryJunction, dbConnection) 'insert the new Tag into the ResearchTagJunction
            dbcmdNewTagJunction.CommandType = CommandType.Text
            dbcmdNewTagJunction.Parameters.AddWithValue("@f1", Request.Params("ID"))
            dbcmdNewTagJunction.Parameters.AddWithValue("@f2", NewTagID) '<<< uses the @ID saved earlier
            dbcmdNewTagJunction.ExecuteNonQuery()

        Next
        dbConnection.Close()

    End Sub

    ''' <summary>
    ''' Links only the checked tags; unlike btn_tagResearch_Click it ignores tb_addNewTag.
    ''' </summary>
    Protected Sub btn_addTag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_addTag.Click
        Dim dbConnection As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim qryJunction As String = "INSERT INTO ResearchTagjunction (Research_fkID, Tag_fkID) VALUES (@f1,@f2)"
        Dim dbcmdSelect As OleDbCommand

        dbConnection.Open()

        'add the tags that catch the marker "selected"
        For Each SelectItem As ListItem In cbl_Tags.Items
            If SelectItem.Selected = True Then
                dbcmdSelect = New OleDbCommand(qryJunction, dbConnection)
                dbcmdSelect.CommandType = CommandType.Text
                dbcmdSelect.Parameters.AddWithValue("@f1", Request.Params("ID"))
                dbcmdSelect.Parameters.AddWithValue("@f2", SelectItem.Value)
                dbcmdSelect.ExecuteNonQuery()
            End If
        Next
        dbConnection.Close()

    End Sub

End Class
