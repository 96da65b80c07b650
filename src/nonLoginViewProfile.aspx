<%@ Page Title="Sign in first" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="nonLoginViewProfile.aspx.vb" Inherits="WebApplication1.nonLoginViewProfile" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <p>Please sign in first: <asp:HyperLink ID="HyperLink2" runat="server" NavigateUrl="~/Account/Login.aspx" Text="Log In" />
        or <asp:HyperLink ID="HyperLink3" runat="server" NavigateUrl="~/Account/Register.aspx" Text="Register" /></p>
</asp:Content>
