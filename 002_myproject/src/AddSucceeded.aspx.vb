''' <summary>
''' Page shown after a question insert; its load handler does nothing.
''' </summary>
Public Class AddSucceeded
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
