' Shows one wine's page, chosen by the ID request value, and records what members do there. Every
' load logs a view and shows the count read back from CountWinePageViews, and the first load also
' shows the rounded average rating. Posting a comment, changing the rating or submitting tags
' writes rows keyed by the same ID. The comment and rating handlers then redirect back with that
' ID, so the figures are read again.
Imports System.Web.UI.WebControls
Imports System.Data.OleDb
Imports System.Configuration

Partial Public Class descriptin
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If IsPostBack = False Then
            Call avgBind() 'רעננו את המידע לפעם הראשונה
        End If

        ' Runs on postbacks as well as first loads, so every request for the page adds a row for
        ' the current user name.
        Dim sql As String = "INSERT INTO WinePageViews (Wineid,Viewer) VALUES (@f1,@f2)"
        Dim cone As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        cone.Open()
        Dim cmd As New OleDb.OleDbCommand(sql, cone)
        cmd.Parameters.AddWithValue("@f1", Request.Params("ID"))
        cmd.Parameters.AddWithValue("@f2", User.Identity.Name)
        cmd.ExecuteNonQuery()

        cone.Close()
        cmd.Dispose()
        cone.Dispose()

        Dim sql1 As String = "SELECT * FROM CountWinePageViews WHERE Wineid=@f20"
        Dim cone1 As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        cone1.Open()
        Dim cmd1 As New OleDb.OleDbCommand(sql1, cone1)
        cmd1.Parameters.AddWithValue("@f20", Request.Params("ID"))

        Dim rdr As OleDbDataReader = cmd1.ExecuteReader
        rdr.Read()
        ' HasRows is true when the query matched a row, whose CountViews is shown; otherwise the
        ' label shows zero.
        If rdr.HasRows Then
            lbl_WineViews.Text = CStr(rdr("CountViews"))
        Else
            lbl_WineViews.Text = 0
        End If
        rdr.Close()
        cone1.Close()

    End Sub

    Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cone As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("connectionString").ConnectionString)
        Dim SqlStr As String = " INSERT INTO Comments (Author,Subject,Message,wined) VALUES (@f1,@f2,@f3,@f4)"
        Dim cmd As New OleDb.OleDbCommand(SqlStr, cone)
        cone.Open()
        cmd.Parameters.AddWithValue("@f1", f1.Text)
        cmd.Parameters.AddWithValue("@f2", f2.Text)
        cmd.Parameters.AddWithValue("@f3", f3.Text)
        cmd.Parameters.AddWithValue("@f4", Request.Params("ID"))
        cmd.ExecuteNonQuery()
        cone.Close()
        ' Redirecting to a fresh GET clears the posted form, so a browser refresh does not repeat
        ' the insert, and it reloads the page for the same ID.
        Response.Redirect("descriptin.aspx?ID=" & Request.Params("ID"))

    End Sub


    Public Sub RatingChanged(ByVal sender As Object, ByVal e As AjaxControlToolkit.RatingEventArgs)
        Dim WineID As String = Request.Params("ID")
        Dim cone As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        ' Deleting this user's earlier rating for the wine before the insert keeps one row per
        ' rater and wine from this handler. A changed rating therefore replaces the old one
        ' instead of adding to the average.
        Dim deleteSql As String = "delete from rate where Rater=@f1 and PhotoFkid=@f2"
        Dim deleteCommand As New OleDb.OleDbCommand(deleteSql, cone)
        cone.Open()
        deleteCommand.Parameters.AddWithValue("@f1", User.Identity.Name)
        deleteCommand.Parameters.AddWithValue("@f2", Request.Params("ID"))
        deleteCommand.ExecuteNonQuery()
        cone.Close()

        Dim insertSql As String = "insert into rate(Rating,PhotoFkid,Rater) values (@f1,@f2,@f3)"
        Dim cmd As New OleDb.OleDbCommand(insertSql, cone)
        cone.Open()
        cmd.Parameters.AddWithValue("@f1", Rating1.CurrentRating)
        cmd.Parameters.AddWithValue("@f2", Request.Params("ID"))
        cmd.Parameters.AddWithValue("@f3", User.Identity.Name)
        cmd.ExecuteNonQuery()
        cone.Close()

        Response.Redirect("descriptin.aspx?ID=" & WineID)

    End Sub


    ''' <summary>
    ''' Reads the wine's average rating into lbRating. Page_Load calls it only on first load, and
    ''' the rating handler's redirect brings about a new first load.
    ''' </summary>
    Private Sub avgBind()
        Dim cone As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim WineID As String = Request.Params("ID")

        Dim AvgLoc As Single = 0
        Dim dt As DataTable = New DataTable()
        cone.Open()
        ' Averages every stored rating for this wine. Grouping by the single filtered PhotoFkid
        ' yields one row, or none when the wine is unrated.
        Dim cmd As New OleDb.OleDbCommand("SELECT rate.PhotoFkid, AVG(Rating) AS AverageRating FROM(rate) WHERE PhotoFkid=@f1  GROUP BY PhotoFkid", cone)
        cmd.Parameters.AddWithValue("@f1", WineID)
        Dim adapter As New OleDb.OleDbDataAdapter(cmd)
        adapter.Fill(dt)
        If dt.Rows.Count <> 0 Then
            ' The average goes through its string form into a Single and is rounded to one
            ' decimal, e.g. 3.6667 becomes 3.7. With no ratings AvgLoc stays 0, so the label shows
            ' 0.
            AvgLoc = Single.Parse(dt.Rows(0)("AverageRating").ToString)
            AvgLoc = Math.Round(AvgLoc, 1)
        Else
            lbRating.Text = 0
        End If
        lbRating.Text = AvgLoc.ToString()
        cone.Close()

    End Sub

    Protected Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim WineID As String = Request.Params("ID")
        Dim conecTag As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("connectionString").ConnectionString)
        conecTag.Open()
        ' יצירת מערך טאגים מתוך ה- TEXTBOX
        Dim myTag As String = txtTag.Text
        ' Splitting on commas gives one tag per entry, e.g. "red,dry" yields "red" and "dry".
        ' Spaces are kept, so " dry" is different tag text.
        Dim tags() As String = myTag.Split(","c)
        Dim CmdInsertTags As OleDb.OleDbCommand
        Dim Rdr As OleDb.OleDbDataReader
        Dim CmdIfExistTagByID As OleDb.OleDbCommand
        Dim Rdr1 As OleDb.OleDbDataReader
        Dim CmdGetID As OleDb.OleDbCommand
        Dim myID
        '-------------------------------עובר על המערך בשביל להוסיף לטבלאת האויונים האלה של המערך------------
        For Each item As String In tags
            CmdIfExistTagByID = New OleDb.OleDbCommand("select * from tags where Tag=@f1", conecTag)
            CmdIfExistTagByID.Parameters.AddWithValue("@f1", item)
            Rdr = CmdIfExistTagByID.ExecuteReader
            '----------------------------------------------- לא נמצא אז לוקחים את ה ID שלו--------------
            If Not Rdr.HasRows Then
                CmdInsertTags = New OleDb.OleDbCommand("insert into tags (Tag) values (@f1)", conecTag)
                CmdInsertTags.Parameters.AddWithValue("@f1", item)
                CmdInsertTags.ExecuteNonQuery()
            End If
            CmdGetID = New OleDb.OleDbCommand("select ID from tags where Tag=@f1", conecTag)
            CmdGetID.Parameters.AddWithValue("@f1", item)
            Rdr1 = CmdGetID.ExecuteReader
            Rdr1.Read()
            myID = Rdr1("ID")
            Dim CmdWineTagJunction As OleDb.OleDbCommand
            ' Links the tag's ID to this wine in the junction table, for new and existing tags
            ' alike.
            CmdWineTagJunction = New OleDb.OleDbCommand("insert into Winetagjunction (TagFkid,WineFkid) values (@f1,@f2)", conecTag)
            CmdWineTagJunction.Parameters.AddWithValue("@f1", myID)
            CmdWineTagJunction.Parameters.AddWithValue("@f2", WineID)
            CmdWineTagJunction.ExecuteNonQuery()
        Next

        ' Each checked item in CheckBoxList1 adds another junction row, using the item's Value
        ' directly as the tag ID, on the same connection before it is closed.
        For Each li As ListItem In (CheckBoxList1.Items)
            ' For each ListItem in the CheckBoxList
            If li.Selected Then
                Dim sqlStr3 As String = "INSERT INTO WinetagJunction(TagFkid,WineFkid) VALUES (@f1,@f2)"
                Dim cmd1 As New OleDbCommand(sqlStr3, conecTag)
                cmd1.Parameters.AddWithValue("@f1", li.Value)
                cmd1.Parameters.AddWithValue("@f2", WineID)
                cmd1.ExecuteNonQuery()
            End If
        Next
        conecTag.Close()
    End Sub

End Class
