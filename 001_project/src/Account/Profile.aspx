<%@ Page Title="Profile" Language="vb" MasterPageFile="~/Site1.Master" AutoEventWireup="false" CodeBehind="Profile.aspx.vb" Inherits="project.Profile" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Profile</h2>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
        SelectCommand="SELECT Name, Email, Description, Picture FROM Profiles WHERE Name = @Name">
        <SelectParameters>
            <asp:QueryStringParameter Name="Name" QueryStringField="Name" />
        </SelectParameters>
    </asp:SqlDataSource>
    <asp:DetailsView ID="DLV1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateRows="false">
        <Fields>
            <asp:BoundField DataField="Name" HeaderText="Name" />
            <asp:BoundField DataField="Email" HeaderText="E-mail" />
            <asp:BoundField DataField="Description" HeaderText="Description" />
            <asp:ImageField DataImageUrlField="Picture" HeaderText="Picture" />
        </Fields>
    </asp:DetailsView>
    <asp:Button ID="Button1" runat="server" Text="Edit profile" />
</asp:Content>
