Imports System.Data.OleDb
Imports System.Configuration

Public Class _Default
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Show the active users' options only to members of that role.

        If User.IsInRole("ActiveUsers") Then
            ph_activeUsers.Visible = True

        Else
            ph_activeUsers.Visible = False


        End If
    End Sub

    Protected Sub btn_ask_Click(sender As Object, e As EventArgs) Handles btn_ask.Click
        ' Bring the connection details from web.config
        Dim con As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        ' put proper sql in command
        ' Note we retrieve the connection string from web.config

        Dim sql As String = "INSERT INTO Questions (QuestionTitle,QuestionDetails) VALUES (@f1,@f2)"

        'Step 1 - create command object
        Dim cmd As New OleDbCommand(sql, con)

        'Step 2 - open connection
        con.Open()

        'Step 3 - execute the command against db.

        cmd.Parameters.AddWithValue("@f1", tb_question.Text)
        ' OLE DB matches parameters by position, not by name, so these must be added in the same
        ' order as the placeholders in the SQL.
        cmd.Parameters.AddWithValue("@f2", tb_questionDetail.Text)
        Try
            cmd.ExecuteNonQuery()
        Finally
            'Step 4 - close connection
            con.Close()
        End Try

        ' Reached only if the insert did not throw, so the confirmation page follows a stored
        ' question.
        Response.Redirect("AddSucceeded.aspx")

    End Sub
End Class
