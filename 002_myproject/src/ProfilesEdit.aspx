<%@ Page Title="Edit profile" Language="vb" AutoEventWireup="false" CodeBehind="ProfilesEdit.aspx.vb" Inherits="myproject.ProfilesEdit" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Edit profile</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Edit profile</h2>
        <p>First name: <asp:TextBox ID="tb_userFirstName" runat="server" /></p>
        <p>Last name: <asp:TextBox ID="tb_userLastName" runat="server" /></p>
        <p>Description: <asp:TextBox ID="tb_userDescription" runat="server" TextMode="MultiLine" /></p>
        <p>Picture: <asp:FileUpload ID="fu_userProfilePicture" runat="server" /></p>
        <asp:Button ID="btn_userProfileSubmit" runat="server" Text="Save" />
    </form>
</body>
</html>
