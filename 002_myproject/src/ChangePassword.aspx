<%@ Page Title="Change password" Language="vb" AutoEventWireup="false" CodeBehind="ChangePassword.aspx.vb" Inherits="myproject.ChangePassword" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Change password</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Change password</h2>
        <asp:ChangePassword ID="ChangeUserPassword" runat="server" SuccessPageUrl="~/ChangePasswordSuccess.aspx" ContinueDestinationPageUrl="~/ChangePasswordSuccess.aspx" />
    </form>
</body>
</html>
