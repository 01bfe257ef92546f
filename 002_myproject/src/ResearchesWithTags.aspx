<%@ Page Title="Researches with their tags" Language="vb" AutoEventWireup="false" CodeBehind="ResearchesWithTags.aspx.vb" Inherits="myproject.ResearchesWithTags" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Researches with their tags</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Researches with their tags</h2>
        <asp:GridView ID="GridView1" runat="server" DataSourceID="ResearchesWithViewDataSource" AutoGenerateColumns="false">
            <Columns>
                <asp:HyperLinkField DataTextField="Title" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="~/ResearchListDetails.aspx?ID={0}" HeaderText="Title" />
                <asp:BoundField DataField="Tags" HeaderText="Tags" />
            </Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="ResearchesWithViewDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
            SelectCommand="SELECT r.ID, r.Title, group_concat(DISTINCT t.Tag) AS Tags FROM Researches r LEFT JOIN ResearchTagjunction j ON j.Research_fkID = r.ID LEFT JOIN Tags t ON t.ID = j.Tag_fkID GROUP BY r.ID, r.Title ORDER BY r.ID DESC" />
    </form>
</body>
</html>
