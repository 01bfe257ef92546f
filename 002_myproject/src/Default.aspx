<%@ Page Title="Researches" Language="vb" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="myproject._Default" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Researches</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Researches</h2>
        <p>
            <a href="ResearchList.aspx">Researches</a> |
            <a href="ResearchRating.aspx">Ratings</a> |
            <a href="ResearchesWithTags.aspx">Tags</a> |
            <a href="AddResearch.aspx">Add a research</a> |
            <a href="ProfilesViewAll.aspx">Members</a> |
            <a href="RSS.aspx">RSS</a> |
            <a href="About.aspx">About</a> |
            <a href="Login.aspx">Log in</a> |
            <a href="Register.aspx">Register</a> |
            <a href="ChangePassword.aspx">Change password</a>
        </p>
        <p><asp:TextBox ID="Search" runat="server" /> <asp:Button ID="btn_search" runat="server" Text="Search" /></p>
        <asp:GridView ID="GridView1" runat="server" DataSourceID="NumberOfCommentsDataSource" AutoGenerateColumns="false">
            <Columns>
                <asp:HyperLinkField DataTextField="Title" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="~/ResearchListDetails.aspx?ID={0}" HeaderText="Title" />
                <asp:BoundField DataField="AddedBy" HeaderText="Added by" />
                <asp:BoundField DataField="NumberOfComments" HeaderText="Comments" />
            </Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="NumberOfCommentsDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
            SelectCommand="SELECT r.ID, r.Title, r.AddedBy, (SELECT COUNT(*) FROM Comments c WHERE c.Research_fkID = r.ID) AS NumberOfComments FROM Researches r WHERE r.Title LIKE '%' || @Search || '%' ORDER BY r.ID DESC">
            <SelectParameters><asp:ControlParameter Name="Search" ControlID="Search" PropertyName="Text" ConvertEmptyStringToNull="false" /></SelectParameters>
        </asp:SqlDataSource>
        <asp:Calendar ID="Calendar1" runat="server" />
        <asp:PlaceHolder ID="ph_activeUsers" runat="server">
            <h3>Ask a question</h3>
            <p>Question: <asp:TextBox ID="tb_question" runat="server" /></p>
            <p>Details: <asp:TextBox ID="tb_questionDetail" runat="server" TextMode="MultiLine" /></p>
            <asp:Button ID="btn_ask" runat="server" Text="Ask" />
        </asp:PlaceHolder>
    </form>
</body>
</html>
