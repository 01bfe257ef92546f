<%@ Page Title="Research" Language="vb" AutoEventWireup="false" CodeBehind="ResearchListDetails.aspx.vb" Inherits="myproject.ResearchListDetails" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Research</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Research</h2>
        <asp:GridView ID="GridView1" runat="server" DataSourceID="ResearchListDetailsDataSource" AutoGenerateColumns="false">
            <Columns>
                <asp:BoundField DataField="Title" HeaderText="Title" />
                <asp:BoundField DataField="AddedBy" HeaderText="Added by" />
                <asp:BoundField DataField="FieldOfStudy" HeaderText="Field of study" />
                <asp:BoundField DataField="University" HeaderText="University" />
                <asp:BoundField DataField="Contact" HeaderText="Contact" />
                <asp:BoundField DataField="Description" HeaderText="Description" />
                <asp:ImageField DataImageUrlField="FirstPagePicture" HeaderText="First page" ControlStyle-Width="100px" />
            </Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="ResearchListDetailsDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
            SelectCommand="SELECT * FROM Researches WHERE ID = @ID">
            <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
        </asp:SqlDataSource>
        <h3>Comments</h3>
        <asp:GridView ID="GridView2" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:BoundField DataField="Title" HeaderText="Title" />
                <asp:BoundField DataField="Author" HeaderText="Author" />
                <asp:BoundField DataField="Comment" HeaderText="Comment" />
            </Columns>
        </asp:GridView>
        <p>Title: <asp:TextBox ID="tb_commentTitle" runat="server" /></p>
        <p>Comment: <asp:TextBox ID="tb_commentPlaintext" runat="server" TextMode="MultiLine" /></p>
        <asp:Button ID="btn_submitComment" runat="server" Text="Comment" />
        <h3>Tag this research</h3>
        <asp:CheckBoxList ID="cbl_Tags" runat="server" DataSourceID="TagsDataSource" DataTextField="Tag" DataValueField="ID" RepeatDirection="Horizontal" />
        <asp:SqlDataSource ID="TagsDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite" SelectCommand="SELECT ID, Tag FROM Tags ORDER BY Tag" />
        <asp:Button ID="btn_addTag" runat="server" Text="Tag with the checked tags" />
        <p>New tags, comma-separated: <asp:TextBox ID="tb_addNewTag" runat="server" />
            <asp:Button ID="btn_tagResearch" runat="server" Text="Tag with the checked and the new tags" /></p>
    </form>
</body>
</html>
