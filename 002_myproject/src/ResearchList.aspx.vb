''' <summary>
''' Page class that builds caret strings for showing ratings.
''' </summary>
Public Class ResearchList
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Returns one caret per point, so 3 gives "^^^" and zero or less gives "".
    ''' </summary>
    Protected Function doRating(rating As Integer)
        Dim hodnoceni As String = ""
        For index As Integer = 1 To rating
            hodnoceni &= "^"
        Next
        Return hodnoceni
    End Function

End Class
