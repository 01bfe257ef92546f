''' <summary>
''' Page class whose Load handler runs no code on any request.
''' </summary>
Public Class ResearchesWithTags
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
