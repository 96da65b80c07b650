<%@ Page Title="All Spirits" Language="vb" MasterPageFile="~/Site.Master" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <h2>All spirits</h2>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False">
        <Columns>
            <asp:HyperLinkField DataTextField="spiritName" HeaderText="Name" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="~/nonLoginDetails.aspx?ID={0}" />
            <asp:BoundField DataField="spiritPrice" HeaderText="Price" />
            <asp:HyperLinkField DataTextField="producedIn" HeaderText="Produced in" DataNavigateUrlFields="producedIn" DataNavigateUrlFormatString="~/SpiritListByTag.aspx?tag={0}" />
            <asp:BoundField DataField="uploadDate" HeaderText="Uploaded" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT ID, spiritName, spiritPrice, producedIn, uploadDate FROM SpiritList" />
</asp:Content>
