<%@ Page Title="Ratings" Language="vb" AutoEventWireup="false" CodeBehind="ResearchRating.aspx.vb" Inherits="myproject.ResearchRating" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Ratings</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Ratings</h2>
        <asp:GridView ID="GridView1" runat="server" DataSourceID="ResearchRatingDataSource" AutoGenerateColumns="false">
            <Columns>
                <asp:HyperLinkField DataTextField="Title" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="~/ResearchListDetails.aspx?ID={0}" HeaderText="Title" />
                <asp:BoundField DataField="Rating" HeaderText="Rating" />
            </Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="ResearchRatingDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
            SelectCommand="SELECT r.ID, r.Title, (SELECT COUNT(*) FROM ResearchesAlsoViewed v WHERE v.Research_fkID = r.ID) AS Rating FROM Researches r ORDER BY Rating DESC, r.ID" />
    </form>
</body>
</html>
