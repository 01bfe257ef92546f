<%@ Page Title="About" Language="vb" AutoEventWireup="false" CodeBehind="About.aspx.vb" Inherits="myproject.About" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>About</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>About</h2>
        <p>A site where researchers share their researches, comment on them, tag and rate them.</p>
    </form>
</body>
</html>
