<%@ Page Title="Add a research" Language="vb" AutoEventWireup="false" CodeBehind="AddResearch.aspx.vb" Inherits="myproject.AddResearch" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Add a research</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Add a research</h2>
        <p>Title: <asp:TextBox ID="tb_title" runat="server" /></p>
        <p>Field of study: <asp:TextBox ID="tb_category" runat="server" /></p>
        <p>University: <asp:TextBox ID="tb_university" runat="server" /></p>
        <p>Contact e-mail: <asp:TextBox ID="tb_emailAddress" runat="server" /></p>
        <p>First page picture: <asp:FileUpload ID="fu_picture" runat="server" /></p>
        <p>Description: <asp:TextBox ID="tb_note" runat="server" TextMode="MultiLine" /></p>
        <asp:Button ID="btn_addSubmit" runat="server" Text="Add" />
    </form>
</body>
</html>
