<%@ Page Title="Statistics" Language="vb" MasterPageFile="~/Site1.Master" AutoEventWireup="false" CodeBehind="WineStatictics.aspx.vb" Inherits="project.WineStatictics" %>
<%@ Register Assembly="System.Web.DataVisualization" Namespace="System.Web.UI.DataVisualization.Charting" TagPrefix="asp" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Statistics</h2>
    <asp:Chart ID="Chart1" runat="server" DataSourceID="SqlDataSource1">
        <Series><asp:Series Name="Forum posts for each brand" XValueMember="brand" YValueMembers="Posts" /></Series>
    </asp:Chart>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
        SelectCommand="SELECT brand, COUNT(*) AS Posts FROM forum GROUP BY brand ORDER BY brand" />
    <asp:Chart ID="Chart2" runat="server" DataSourceID="SqlDataSource2">
        <Series><asp:Series Name="Views of each wine" XValueMember="Name" YValueMembers="CountViews" /></Series>
    </asp:Chart>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
        SelectCommand="SELECT wines.Name, CountWinePageViews.CountViews FROM CountWinePageViews JOIN wines ON wines.ID = CountWinePageViews.Wineid ORDER BY wines.Name" />
</asp:Content>
