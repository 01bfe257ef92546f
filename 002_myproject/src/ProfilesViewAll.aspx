<%@ Page Title="Members" Language="vb" AutoEventWireup="false" CodeBehind="ProfilesViewAll.aspx.vb" Inherits="myproject.ProfilesViewAll" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Members</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Members</h2>
        <asp:ListView ID="lv_profilesViewAll" runat="server" DataSourceID="PorilesViewAllDataSource">
            <LayoutTemplate><ul><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></ul></LayoutTemplate>
            <ItemTemplate>
                <li><a href='Profiles.aspx?UserName=<%# HttpUtility.UrlEncode(Eval("UserName", "{0}")) %>'><%# Server.HtmlEncode(Eval("UserName", "{0}")) %></a>
                    <%# Server.HtmlEncode(Eval("FirstName", "{0} ") & Eval("LastName", "{0}")) %></li>
            </ItemTemplate>
        </asp:ListView>
        <asp:SqlDataSource ID="PorilesViewAllDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
            SelectCommand="SELECT UserName, FirstName, LastName FROM UserProfiles ORDER BY UserName" />
    </form>
</body>
</html>
