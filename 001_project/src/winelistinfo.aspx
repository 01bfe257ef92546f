<%@ Page Title="About the wine list" Language="vb" MasterPageFile="~/Site1.Master" AutoEventWireup="false" CodeBehind="winelistinfo.aspx.vb" Inherits="project.winelistinfo" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>About the wine list</h2>
    <p>Each wine on the list has its own page, where members rate it, tag it and comment on it.</p>
</asp:Content>
