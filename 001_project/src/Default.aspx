<%@ Page Title="Wine club" Language="vb" MasterPageFile="~/Site1.Master" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="project._Default" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Welcome to the wine club</h2>
    <asp:Image ID="Image1" runat="server" ImageUrl="~/pictures/blank.png" AlternateText="Wine" />
    <asp:Image ID="Image2" runat="server" ImageUrl="~/pictures/blank.png" AlternateText="Wine" />
    <p><asp:Button ID="Button1" runat="server" Text="My profile" /></p>
</asp:Content>
