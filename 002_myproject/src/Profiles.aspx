<%@ Page Title="Profile" Language="vb" AutoEventWireup="false" CodeBehind="Profiles.aspx.vb" Inherits="myproject.Profiles" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Profile</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Profile</h2>
        <asp:GridView ID="GridView1" runat="server" DataSourceID="userProfileDataSource" AutoGenerateColumns="false">
            <Columns>
                <asp:BoundField DataField="UserName" HeaderText="User name" />
                <asp:BoundField DataField="FirstName" HeaderText="First name" />
                <asp:BoundField DataField="LastName" HeaderText="Last name" />
                <asp:BoundField DataField="Description" HeaderText="Description" />
            </Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="userProfileDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
            SelectCommand="SELECT UserName, FirstName, LastName, Description FROM UserProfiles WHERE UserName = @UserName">
            <SelectParameters><asp:QueryStringParameter Name="UserName" QueryStringField="UserName" /></SelectParameters>
        </asp:SqlDataSource>
        <asp:GridView ID="GridView2" runat="server" DataSourceID="userProfileJustPictureDataSource" AutoGenerateColumns="false" ShowHeader="false">
            <Columns><asp:ImageField DataImageUrlField="Picture" /></Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="userProfileJustPictureDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
            SelectCommand="SELECT Picture FROM UserProfiles WHERE UserName = @UserName AND Picture IS NOT NULL">
            <SelectParameters><asp:QueryStringParameter Name="UserName" QueryStringField="UserName" /></SelectParameters>
        </asp:SqlDataSource>
        <asp:Button ID="btn_userProfileEdit" runat="server" Text="Edit profile" PostBackUrl="~/ProfilesEdit.aspx" />
    </form>
</body>
</html>
