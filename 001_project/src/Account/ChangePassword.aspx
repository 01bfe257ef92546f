<%@ Page Title="Change password" Language="vb" MasterPageFile="~/Site1.Master" AutoEventWireup="false" CodeBehind="ChangePassword.aspx.vb" Inherits="project.ChangePassword" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Change password</h2>
    <asp:ChangePassword ID="ChangeUserPassword" runat="server" SuccessPageUrl="~/Account/ChangePasswordSuccess.aspx" ContinueDestinationPageUrl="~/Account/ChangePasswordSuccess.aspx" />
</asp:Content>
