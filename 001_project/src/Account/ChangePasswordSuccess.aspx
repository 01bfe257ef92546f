<%@ Page Title="Change password" Language="vb" MasterPageFile="~/Site1.Master" AutoEventWireup="false" CodeBehind="ChangePasswordSuccess.aspx.vb" Inherits="project.ChangePasswordSuccess" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Change password</h2>
    <p>Your password has been changed.</p>
</asp:Content>
