<%@ Page Title="Log In" Language="vb" MasterPageFile="~/Site.Master" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <asp:Login ID="LoginUser" runat="server" CreateUserText="Register" CreateUserUrl="~/Account/Register.aspx" />
</asp:Content>
