<%@ Page Title="Change password" Language="vb" AutoEventWireup="false" CodeBehind="ChangePasswordSuccess.aspx.vb" Inherits="myproject.ChangePasswordSuccess" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Change password</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Change password</h2>
        <p>Your password has been changed.</p>
    </form>
</body>
</html>
