<%@ Page Title="Home" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Home.aspx.vb" Inherits="WebApplication1.Home" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <asp:Panel ID="Panel3" runat="server">
        <h2>Newest upload</h2>
        <asp:DetailsView ID="DetailsView1" runat="server" DataSourceID="SqlDataSource1" />
        <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
            SelectCommand="SELECT spiritName, spiritPrice, percentageAlochol, producedIn, manufacturer, star FROM SpiritList ORDER BY uploadDate DESC LIMIT 1" />
        <h2>Most stars</h2>
        <asp:DetailsView ID="DetailsView2" runat="server" DataSourceID="SqlDataSource2" />
        <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
            SelectCommand="SELECT spiritName, spiritPrice, percentageAlochol, producedIn, manufacturer, star FROM SpiritList ORDER BY star DESC LIMIT 1" />
        <h2>Lowest price</h2>
        <asp:DetailsView ID="DetailsView3" runat="server" DataSourceID="SqlDataSource3" />
        <asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
            SelectCommand="SELECT spiritName, spiritPrice, percentageAlochol, producedIn, manufacturer, star FROM SpiritList ORDER BY spiritPrice LIMIT 1" />
    </asp:Panel>
</asp:Content>
