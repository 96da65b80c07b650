<%@ Page Title="Spirit" Language="vb" MasterPageFile="~/Site.Master" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <asp:DetailsView ID="DetailsView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateRows="False">
        <Fields>
            <asp:ImageField DataImageUrlField="picture" DataImageUrlFormatString="~/{0}" ControlStyle-Width="240" />
            <asp:BoundField DataField="spiritName" HeaderText="Name" />
            <asp:BoundField DataField="spiritPrice" HeaderText="Price" />
            <asp:BoundField DataField="percentageAlochol" HeaderText="Alcohol %" />
            <asp:HyperLinkField DataTextField="producedIn" HeaderText="Produced in" DataNavigateUrlFields="producedIn" DataNavigateUrlFormatString="~/SpiritListByTag.aspx?tag={0}" />
            <asp:BoundField DataField="manufacturer" HeaderText="Manufacturer" />
            <asp:BoundField DataField="manuWebsite" HeaderText="Website" />
            <asp:BoundField DataField="detail" HeaderText="Detail" />
            <asp:BoundField DataField="uploadDate" HeaderText="Uploaded" />
            <asp:HyperLinkField DataTextField="diner_fkid" HeaderText="Uploaded by" DataNavigateUrlFields="diner_fkid" DataNavigateUrlFormatString="~/ViewProfile.aspx?dinerID={0}" />
        </Fields>
    </asp:DetailsView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT * FROM SpiritList WHERE ID = @ID">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
