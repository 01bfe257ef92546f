' Stand-in for the AjaxControlToolkit, which no registry here serves: only what part 001 uses.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace AjaxControlToolkit

    Public Class ToolkitScriptManager
        Inherits ScriptManager
    End Class

    ''' <summary>
    ''' The toolkit's RatingEventArgs carries the chosen value, but this one carries nothing, so a
    ''' Changed handler here gets the value only from CurrentRating.
    ''' </summary>
    Public Class RatingEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Shows MaxRating stars, those up to CurrentRating filled; each star is a button that posts
    ''' its number back, which sets CurrentRating and raises Changed.
    ''' </summary>
    Public Class Rating
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Event Changed As EventHandler(Of RatingEventArgs)

        Public Property CurrentRating As Integer
            Get
                Return If(ViewState("CurrentRating"), 0)
            End Get
            Set(ByVal value As Integer)
                ViewState("CurrentRating") = value
            End Set
        End Property

        Public Property MaxRating As Integer
            Get
                Return If(ViewState("MaxRating"), 5)
            End Get
            Set(ByVal value As Integer)
                ViewState("MaxRating") = value
            End Set
        End Property

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Span
            End Get
        End Property

        ''' <summary>
        ''' Stars are plain submit buttons that post the page, whereas the toolkit's Rating draws
        ''' them with client script.
        ''' </summary>
        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            For star As Integer = 1 To MaxRating
                writer.AddAttribute(HtmlTextWriterAttribute.Type, "submit")
                writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
                writer.AddAttribute(HtmlTextWriterAttribute.Value, star.ToString())
                writer.AddAttribute(HtmlTextWriterAttribute.Title, star.ToString())
                writer.RenderBeginTag(HtmlTextWriterTag.Button)
                writer.Write(If(star <= CurrentRating, "&#9733;", "&#9734;"))
                writer.RenderEndTag()
            Next
        End Sub

        Public Function LoadPostData(ByVal postDataKey As String, ByVal postCollection As Specialized.NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim star As Integer
            If Not Integer.TryParse(postCollection(postDataKey), star) OrElse star < 1 OrElse star > MaxRating Then Return False
            CurrentRating = star
            Return True
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
            RaiseEvent Changed(Me, New RatingEventArgs())
        End Sub
    End Class

End Namespace
