''' <summary>
''' FormatForXML escapes ampersands, quotes, apostrophes and angle brackets as XML entities. The
''' ampersand is replaced first so the other entities are not escaped again, and because the
''' argument is ByRef, the caller's string is rewritten too.
''' </summary>
Public Class Rss
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Function FormatForXML(ByRef Data As String) As String
        Data = Data.Replace("&", "&amp;")
        Data = Data.Replace("""", "&quot;")
        Data = Data.Replace("'", "&apos;")
        Data = Data.Replace("<", "&lt;")
        Data = Data.Replace(">", "&gt;")

        Return Data
    End Function
End Class
