<%@ Page Title="Forum" Language="vb" MasterPageFile="~/Site1.Master" AutoEventWireup="false" CodeBehind="Forum.aspx.vb" Inherits="project.Forum" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Forum</h2>
    <asp:Button ID="Btn_Statistics" runat="server" Text="Statistics" />
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="false">
        <Columns>
            <asp:BoundField DataField="username" HeaderText="Name" />
            <asp:BoundField DataField="brand" HeaderText="Brand" />
            <asp:BoundField DataField="discuss" HeaderText="Discussion" />
            <asp:ImageField DataImageUrlField="wine_image" HeaderText="Picture" ControlStyle-Width="100px" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
        SelectCommand="SELECT username, brand, discuss, wine_image FROM forum ORDER BY ID DESC" />
    <h3>New post</h3>
    <p>Name: <asp:TextBox ID="Tb_name" runat="server" /></p>
    <p>Brand: <asp:TextBox ID="Tb_bn" runat="server" /></p>
    <p>Discussion: <asp:TextBox ID="Tb_d" runat="server" TextMode="MultiLine" /></p>
    <p>Picture: <asp:FileUpload ID="Flup" runat="server" /></p>
    <asp:Button ID="Button1" runat="server" Text="Post" />
</asp:Content>
