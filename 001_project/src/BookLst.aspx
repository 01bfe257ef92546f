<%@ Page Title="Wines" Language="vb" MasterPageFile="~/Site1.Master" AutoEventWireup="false" CodeBehind="BookLst.aspx.vb" Inherits="project.list" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Wines</h2>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="false">
        <Columns>
            <asp:HyperLinkField DataTextField="Name" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="~/descriptin.aspx?ID={0}" HeaderText="Wine" />
            <asp:BoundField DataField="Winery" HeaderText="Winery" />
            <asp:BoundField DataField="Country" HeaderText="Country" />
            <asp:BoundField DataField="Vintage" HeaderText="Vintage" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="Mono.Data.Sqlite"
        SelectCommand="SELECT ID, Name, Winery, Country, Vintage FROM wines ORDER BY Name" />
</asp:Content>
