<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Rss.aspx.vb" Inherits="project.Rss" ContentType="text/xml" %><?xml version="1.0" encoding="utf-8"?>
<rss version="2.0">
<channel>
<title>Wine club forum</title>
<link>http://<%= Request.Url.Authority %>/Forum.aspx</link>
<description>The newest posts of the wine club's forum</description>
<asp:Repeater runat="server" DataSourceID="SqlDataSource1"><ItemTemplate>
<item>
<title><%# FormatForXML(Convert.ToString(Eval("brand"))) %></title>
<author><%# FormatForXML(Convert.ToString(Eval("username"))) %></author>
<description><%# FormatForXML(Convert.ToString(Eval("discuss"))) %></description>
</item>
</ItemTemplate></asp:Repeater>
</channel>
</rss>
<asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
    SelectCommand="SELECT username, brand, discuss FROM forum ORDER BY ID DESC" />
