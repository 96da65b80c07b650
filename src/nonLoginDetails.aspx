<%@ Page Title="Spirit" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="nonLoginDetails.aspx.vb" Inherits="WebApplication1.nonLoginDetails" %>
<%@ Register Assembly="Stubs" Namespace="AjaxControlToolkit" TagPrefix="ajaxToolkit" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <ajaxToolkit:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="spiritName" HeaderText="Name" />
            <asp:BoundField DataField="spiritPrice" HeaderText="Price" />
            <asp:BoundField DataField="percentageAlochol" HeaderText="Alcohol %" />
            <asp:HyperLinkField DataTextField="producedIn" HeaderText="Produced in" DataNavigateUrlFields="producedIn" DataNavigateUrlFormatString="~/SpiritListByTag.aspx?tag={0}" />
            <asp:BoundField DataField="manufacturer" HeaderText="Manufacturer" />
            <asp:BoundField DataField="manuWebsite" HeaderText="Website" />
            <asp:BoundField DataField="detail" HeaderText="Detail" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT * FROM SpiritList WHERE ID = @ID">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
    <asp:DataList ID="DataList1" runat="server" DataSourceID="SqlDataSource2">
        <ItemTemplate><asp:Image runat="server" ImageUrl='<%# Eval("picture", "~/{0}") %>' Width="240" /></ItemTemplate>
    </asp:DataList>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT picture FROM SpiritList WHERE ID = @ID">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
    <p>Uploaded by <asp:Label ID="lb_uploadName" runat="server" /> on <asp:Label ID="lb_uploadTime" runat="server" />.
        <asp:HyperLink ID="hpl_uploadUser" runat="server" Text="The uploader's profile" /></p>
    <p>Sign in to see more: <asp:HyperLink ID="HyperLink2" runat="server" NavigateUrl="~/Account/Login.aspx" Text="Log In" />
        or <asp:HyperLink ID="HyperLink3" runat="server" NavigateUrl="~/Account/Register.aspx" Text="Register" /></p>
    <h3>More from this uploader</h3>
    <asp:DataList ID="DataList2" runat="server" DataSourceID="SqlDataSource4">
        <ItemTemplate><asp:HyperLink runat="server" NavigateUrl='<%# Eval("ID", "~/nonLoginDetails.aspx?ID={0}") %>' Text='<%# Eval("spiritName") %>' /></ItemTemplate>
    </asp:DataList>
    <asp:SqlDataSource ID="SqlDataSource4" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT ID, spiritName FROM SpiritList WHERE diner_fkid = (SELECT diner_fkid FROM SpiritList WHERE ID = @ID) AND ID <> @ID">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
