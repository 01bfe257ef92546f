''' <summary>
''' Code-behind for the password-change confirmation page; its load handler is empty.
''' </summary>
Public Class ChangePasswordSuccess
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
