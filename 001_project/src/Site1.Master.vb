''' <summary>
''' Master page code-behind whose empty Load handler adds no server-side behavior.
''' </summary>
Public Class Site1
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
