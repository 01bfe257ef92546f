Public Class Profiles
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub btn_userProfileEdit_Click(sender As Object, e As EventArgs) Handles btn_userProfileEdit.Click, Me.Load
        ' On each load, keeps the button visible only when the UserName request value equals the
        ' signed-in user's name, otherwise hides it.
        If Request.Params.Item("UserName") = User.Identity.Name Then
            btn_userProfileEdit.Visible = True
        Else
            btn_userProfileEdit.Visible = False

        End If


    End Sub

End Class
