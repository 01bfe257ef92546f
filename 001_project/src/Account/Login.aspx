<%@ Page Title="Log in" Language="vb" MasterPageFile="~/Site1.Master" AutoEventWireup="false" CodeBehind="Login.aspx.vb" Inherits="project.Login" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Log in</h2>
    <p><asp:HyperLink ID="RegisterHyperLink" runat="server" EnableViewState="false">Register</asp:HyperLink> if you have no account.</p>
    <asp:Login ID="LoginUser" runat="server" EnableViewState="false" />
</asp:Content>
