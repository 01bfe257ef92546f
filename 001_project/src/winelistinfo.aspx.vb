''' <summary>
''' Page code-behind with an empty Load handler and no other members.
''' </summary>
Public Class winelistinfo
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
