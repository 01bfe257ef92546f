<%@ Page Title="Edit profile" Language="vb" MasterPageFile="~/Site1.Master" AutoEventWireup="false" CodeBehind="EditProfile.aspx.vb" Inherits="project.EditProfile" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Edit profile</h2>
    <p>E-mail: <asp:TextBox ID="tb_email" runat="server" /></p>
    <p>Picture: <asp:FileUpload ID="upload_pic" runat="server" /></p>
    <p>Description: <asp:TextBox ID="tb_Description" runat="server" TextMode="MultiLine" /></p>
    <asp:Button ID="Button1" runat="server" Text="Save" />
</asp:Content>
