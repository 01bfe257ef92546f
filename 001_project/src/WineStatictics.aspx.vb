''' <summary>
''' Target of the forum's statistics redirect; its empty Load handler adds no server logic.
''' </summary>
Public Class WineStatictics
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
