<%@ Page Title="Chinese Spirits" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="WebApplication1._Default" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <h2>Newest spirits</h2>
    <asp:DataList ID="DataList1" runat="server" DataSourceID="SqlDataSource2" RepeatDirection="Horizontal">
        <ItemTemplate>
            <asp:Image runat="server" ImageUrl='<%# Eval("picture", "~/{0}") %>' Width="120" /><br />
            <asp:HyperLink runat="server" NavigateUrl='<%# Eval("ID", "~/nonLoginDetails.aspx?ID={0}") %>' Text='<%# Eval("spiritName") %>' />
        </ItemTemplate>
    </asp:DataList>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT ID, spiritName, picture FROM SpiritList ORDER BY uploadDate DESC LIMIT 5" />
    <asp:HyperLink ID="HyperLink2" runat="server" NavigateUrl="~/rss.aspx">
        <asp:Image ID="Image2" runat="server" ImageUrl="~/Images/placeholder.png" AlternateText="RSS feed" />
    </asp:HyperLink>
    <h2>All spirits</h2>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False">
        <Columns>
            <asp:HyperLinkField DataTextField="spiritName" HeaderText="Name" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="~/nonLoginDetails.aspx?ID={0}" />
            <asp:BoundField DataField="spiritPrice" HeaderText="Price" />
            <asp:BoundField DataField="percentageAlochol" HeaderText="Alcohol %" />
            <asp:HyperLinkField DataTextField="producedIn" HeaderText="Produced in" DataNavigateUrlFields="producedIn" DataNavigateUrlFormatString="~/SpiritListByTag.aspx?tag={0}" />
            <asp:BoundField DataField="manufacturer" HeaderText="Manufacturer" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT ID, spiritName, spiritPrice, percentageAlochol, producedIn, manufacturer FROM SpiritList" />
</asp:Content>
