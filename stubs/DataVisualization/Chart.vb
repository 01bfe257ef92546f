' Stand-in for the chart renderer System.Web.DataVisualization, which neither Mono nor any
' registry here has: a Chart binds to its data source and shows each series' points as rows of
' the X value, a bar and the Y value. Only what part 001 uses.
Imports System.Collections.ObjectModel
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace System.Web.UI.DataVisualization.Charting

    Public Class DataPoint
        Public Property XValue As Object
        Public Property YValue As Double
    End Class

    Public Class Series
        Public Property Name As String
        Public Property XValueMember As String
        Public Property YValueMembers As String
        Public ReadOnly Property Points As New List(Of DataPoint)
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
    End Class

    <ParseChildren(True), PersistChildren(False)>
    Public Class Chart
        Inherits DataBoundControl

        <PersistenceMode(PersistenceMode.InnerProperty)>
        Public ReadOnly Property Series As New SeriesCollection

        ''' <summary>
        ''' YValueMembers is read here as a single property name, whereas the real Chart takes a
        ''' comma-separated list of members for multi-value series.
        ''' </summary>
        Protected Overrides Sub PerformDataBinding(ByVal data As IEnumerable)
            For Each s As Series In Series
                s.Points.Clear()
                If data Is Nothing Then Continue For
                For Each row As Object In data
                    s.Points.Add(New DataPoint With {
                        .XValue = DataBinder.GetPropertyValue(row, s.XValueMember),
                        .YValue = Convert.ToDouble(DataBinder.GetPropertyValue(row, s.YValueMembers))})
                Next
            Next
        End Sub

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        ''' <summary>
        ''' This draws each series as an HTML table of bars, with the largest value at 200px,
        ''' whereas the real Chart renders an image.
        ''' </summary>
        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            For Each s As Series In Series
                Dim top As Double = 1
                For Each p As DataPoint In s.Points
                    top = Math.Max(top, p.YValue)
                Next
                writer.RenderBeginTag(HtmlTextWriterTag.Table)
                writer.RenderBeginTag(HtmlTextWriterTag.Caption)
                writer.WriteEncodedText(s.Name)
                writer.RenderEndTag()
                For Each p As DataPoint In s.Points
                    writer.RenderBeginTag(HtmlTextWriterTag.Tr)
                    writer.RenderBeginTag(HtmlTextWriterTag.Th)
                    writer.WriteEncodedText(Convert.ToString(p.XValue))
                    writer.RenderEndTag()
                    writer.RenderBeginTag(HtmlTextWriterTag.Td)
                    writer.AddStyleAttribute(HtmlTextWriterStyle.Width, CInt(200 * p.YValue / top) & "px")
                    writer.AddStyleAttribute(HtmlTextWriterStyle.BackgroundColor, "steelblue")
                    writer.AddStyleAttribute(HtmlTextWriterStyle.Height, "1em")
                    writer.RenderBeginTag(HtmlTextWriterTag.Div)
                    writer.RenderEndTag()
                    writer.RenderEndTag()
                    writer.RenderBeginTag(HtmlTextWriterTag.Td)
                    writer.Write(p.YValue)
                    writer.RenderEndTag()
                    writer.RenderEndTag()
                Next
                writer.RenderEndTag()
            Next
        End Sub
    End Class

End Namespace
