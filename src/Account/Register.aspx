<%@ Page Title="Register" Language="vb" MasterPageFile="~/Site.Master" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <asp:CreateUserWizard ID="RegisterUser" runat="server" ContinueDestinationPageUrl="~/Default.aspx" />
</asp:Content>
