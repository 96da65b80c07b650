<%@ Page Title="All Diners" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="ViewAllUsers.aspx.vb" Inherits="WebApplication1.ViewAllUsers" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <h2>All diners</h2>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource1">
        <LayoutTemplate><ul><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></ul></LayoutTemplate>
        <ItemTemplate>
            <li><asp:HyperLink runat="server" NavigateUrl='<%# Eval("dinerID", "~/ViewProfile.aspx?dinerID={0}") %>' Text='<%# Eval("dinerID") %>' />
                <%# Eval("firstName") %> <%# Eval("lastName") %>, <%# Eval("nationality") %></li>
        </ItemTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT dinerID, firstName, lastName, nationality FROM UserProfile" />
</asp:Content>
