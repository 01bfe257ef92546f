Imports System.Data.OleDb
Imports System.Xml
Imports System.Text
Imports System.Net.Cache
Imports System.Security.Cryptography
Imports System.Configuration
Partial Public Class RSS
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Writes the whole response as an RSS 2.0 document, replacing any page markup.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Clear any current headers and set RSS content-type
        Response.Clear()
        ' Clearing first keeps buffered output from appearing ahead of the XML declaration.
        Response.ContentType = "application/rss+xml"

        ' Create XmlTextWriter for writing to Response.OutputStream
        Dim writer As New System.Xml.XmlTextWriter(Response.OutputStream, Encoding.UTF8)

        ' Write start of document
        writer.WriteStartDocument()

        ' Write YOUR root node
        writer.WriteStartElement("rss")
        writer.WriteAttributeString("version", "2.0")
        writer.WriteStartElement("channel")

        ' Retrieve first 10 records and add to RSS feed
        Dim cmd As New OleDbCommand("Select TOP 10 * From Articles ORDER BY ID DESC", New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString))
        cmd.Connection.Open()
        ' Rows must have Title, DateTimeAdded, Category and Article columns; the newest ten by ID
        ' become items.
        Dim sdr As OleDbDataReader = cmd.ExecuteReader()


        ' Write channel elements (*dyanmic channel data and NOT items should go here)
        writer.WriteElementString("title", "Sample Article RSS Feed")
        writer.WriteElementString("link", "http://www.samplefeed.example/")                              'Link is link for the webpage
        writer.WriteElementString("description", "SampleFeed offers simple downloadable, easy to understand tutorials and code examples using Visual Basic.NET, ASP.NET and Visual Studio. Visit often as new Tutorials and VB.NET Examples are added every day!")
        writer.WriteElementString("language", "en-us")                                                 'Aboue 2 letters for language The use the coutry en=
        writer.WriteElementString("ttl", "60")                                                         'Time to live is the about of minites that it
        writer.WriteElementString("image", "http://samplefeed.example/media/logo.gif")                 'should stay in the XMLChannel cache until it
        ' The R format gives the RFC 1123 date pattern that RSS uses for dates.
        writer.WriteElementString("lastBuildDate", String.Format("{0:R}", DateTime.UtcNow))            'should be removed to be refilled

        ' Create and write item
        While sdr.Read
            writer.WriteStartElement("item")
            writer.WriteElementString("title", sdr.Item("Title").ToString)
            writer.WriteElementString("author", "SampleFeed.example")
            writer.WriteElementString("link", "http://www.samplefeed.example/")                             'link for the specific article that is being viewd
            ' isPermaLink true tells readers the guid text is a URL they may open.
            writer.WriteStartElement("guid")                                                            'The guid is a unique id, and is this where the unique id is stored for the rss reader
            writer.WriteAttributeString("isPermaLink", "true")
            writer.WriteString("http://www.samplefeed.example/" & sdr.Item("ID").ToString)
            writer.WriteEndElement()
            writer.WriteElementString("pubDate", String.Format("{0:R}", sdr.Item("DateTimeAdded")))
            writer.WriteStartElement("category")
            writer.WriteString(sdr.Item("Category").ToString)
            writer.WriteEndElement()
            ' Keeps the first 100 characters and adds "..": a 250-character article gives 100 plus
            ' "..", a 40-character one stays whole but still gets "..". Math.Min keeps Substring
            ' in range.
            writer.WriteElementString("description", sdr.Item("Article").ToString.Substring(0, Math.Min(100, sdr.Item("Article").ToString.Length)) + "..")
            writer.WriteEndElement()
        End While
        sdr.Close()
        cmd.Connection.Close()

        ' Close XmlTextWriter
        writer.WriteEndElement()
        writer.WriteEndElement()
        writer.WriteEndDocument()
        ' Flush must come before Response.End, which stops the request so nothing written after it
        ' is sent.
        writer.Flush()
        writer.Close()

        ' Stop Response
        Response.End()

    End Sub

End Class
