<%@ Page Title="Added" Language="vb" AutoEventWireup="false" CodeBehind="AddSucceeded.aspx.vb" Inherits="myproject.AddSucceeded" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Added</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Added</h2>
        <p>Your addition has been stored.</p>
        <asp:HyperLink ID="hl_goBack" runat="server" NavigateUrl="~/ResearchList.aspx">Back to the researches</asp:HyperLink>
    </form>
</body>
</html>
