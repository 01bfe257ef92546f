''' <summary>
''' Shows the edit button only when the Name query value equals the signed-in user's name. It checks
''' that match again on click before redirecting to the edit page, and hides the button otherwise.
''' </summary>
Public Class Profile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Button1.Visible = (Request.Params("Name") = User.Identity.Name)
    End Sub

    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (Request.Params("Name") = User.Identity.Name) Then
            Button1.Visible = True
            Response.Redirect("~/Account/EditProfile.aspx?Name=" & Server.UrlEncode(User.Identity.Name))

        Else
            Button1.Visible = False
        End If

    End Sub
End Class
