<%@ Page Title="Researches" Language="vb" AutoEventWireup="false" CodeBehind="ResearchList.aspx.vb" Inherits="myproject.ResearchList" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Researches</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Researches</h2>
        <asp:GridView ID="GridView1" runat="server" DataSourceID="ResearchListDataSource" AutoGenerateColumns="false">
            <Columns>
                <asp:HyperLinkField DataTextField="Title" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="~/ResearchListDetails.aspx?ID={0}" HeaderText="Title" />
                <asp:BoundField DataField="FieldOfStudy" HeaderText="Field of study" />
                <asp:BoundField DataField="University" HeaderText="University" />
                <asp:TemplateField HeaderText="Rating"><ItemTemplate><%# doRating(Eval("Rating")) %></ItemTemplate></asp:TemplateField>
            </Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="ResearchListDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
            SelectCommand="SELECT r.ID, r.Title, r.FieldOfStudy, r.University, (SELECT COUNT(*) FROM ResearchesAlsoViewed v WHERE v.Research_fkID = r.ID) AS Rating FROM Researches r ORDER BY r.ID DESC" />
        <h3>Tags</h3>
        <asp:GridView ID="GridView2" runat="server" DataSourceID="TagsDataSource" AutoGenerateColumns="false" ShowHeader="false">
            <Columns><asp:BoundField DataField="Tag" /></Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="TagsDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite" SelectCommand="SELECT DISTINCT Tag FROM Tags ORDER BY Tag" />
    </form>
</body>
</html>
