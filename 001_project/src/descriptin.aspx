<%@ Page Title="Wine" Language="vb" MasterPageFile="~/Site1.Master" AutoEventWireup="false" CodeBehind="descriptin.aspx.vb" Inherits="project.descriptin" %>
<%@ Register Assembly="AjaxControlToolkit" Namespace="AjaxControlToolkit" TagPrefix="asp" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
    <asp:GridView ID="GridView1" runat="server" DataSourceID="wineID" />
    <asp:SqlDataSource ID="wineID" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
        SelectCommand="SELECT Name, Winery, Country, Vintage, Description FROM wines WHERE ID = @ID">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
    <p>Views: <asp:Label ID="lbl_WineViews" runat="server" /></p>
    <p>Rating: <asp:Label ID="lbRating" runat="server" />
        <asp:Rating ID="Rating1" runat="server" MaxRating="5" OnChanged="RatingChanged" /></p>
    <h3>Tags</h3>
    <asp:BulletedList ID="BLTag" runat="server" DataSourceID="SqlDataSource3" DataTextField="Tag" EnableViewState="false" />
    <asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
        SelectCommand="SELECT DISTINCT tags.Tag FROM tags JOIN Winetagjunction ON tags.ID = Winetagjunction.TagFkid WHERE Winetagjunction.WineFkid = @ID">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
    <p>New tags, comma-separated: <asp:TextBox ID="txtTag" runat="server" /></p>
    <asp:CheckBoxList ID="CheckBoxList1" runat="server" DataSourceID="SqlDataSource2" DataTextField="Tag" DataValueField="ID" RepeatDirection="Horizontal" />
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite" SelectCommand="SELECT ID, Tag FROM tags ORDER BY Tag" />
    <asp:Button ID="Button2" runat="server" Text="Tag" />
    <h3>Viewers of this wine also viewed</h3>
    <asp:GridView ID="GridView4" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="false" ShowHeader="false">
        <Columns>
            <asp:HyperLinkField DataTextField="Name" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="~/descriptin.aspx?ID={0}" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
        SelectCommand="SELECT DISTINCT wines.ID, wines.Name FROM WinePageViews v JOIN WinePageViews o ON o.Viewer = v.Viewer AND o.Wineid &lt;&gt; v.Wineid JOIN wines ON wines.ID = o.Wineid WHERE v.Wineid = @ID AND v.Viewer &lt;&gt; ''">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
    <h3>Comments</h3>
    <asp:GridView ID="GridView3" runat="server" DataSourceID="commentsdatabase" AutoGenerateColumns="false" EnableViewState="false">
        <Columns>
            <asp:BoundField DataField="Author" HeaderText="Author" />
            <asp:BoundField DataField="Subject" HeaderText="Subject" />
            <asp:BoundField DataField="Message" HeaderText="Message" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="commentsdatabase" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
        SelectCommand="SELECT Author, Subject, Message FROM Comments WHERE wined = @ID ORDER BY ID">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
    <p>Author: <asp:TextBox ID="f1" runat="server" /></p>
    <p>Subject: <asp:TextBox ID="f2" runat="server" /></p>
    <p>Message: <asp:TextBox ID="f3" runat="server" TextMode="MultiLine" /></p>
    <asp:Button ID="Button1" runat="server" Text="Add comment" />
</asp:Content>
