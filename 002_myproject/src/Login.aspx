<%@ Page Title="Log in" Language="vb" AutoEventWireup="false" CodeBehind="Login.aspx.vb" Inherits="myproject.Login" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Log in</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Log in</h2>
        <p><asp:HyperLink ID="RegisterHyperLink" runat="server" EnableViewState="false">Register</asp:HyperLink> if you have no account.</p>
        <asp:Login ID="LoginUser" runat="server" EnableViewState="false" />
    </form>
</body>
</html>
