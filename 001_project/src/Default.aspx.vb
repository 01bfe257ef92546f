Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security
Imports System.Data.OleDb


Partial Class _Default
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


    Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' The profile is chosen by the signed-in member's name, sent as the Name query value.
        Response.Redirect("~/Account/Profile.aspx?Name=" + Server.UrlEncode(User.Identity.Name))
    End Sub

End Class
