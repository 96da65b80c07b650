<%@ Page Title="Spirits by place" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="SpiritListByTag.aspx.vb" Inherits="WebApplication1.SpiritListByTag" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False">
        <Columns>
            <asp:HyperLinkField DataTextField="spiritName" HeaderText="Name" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="~/nonLoginDetails.aspx?ID={0}" />
            <asp:BoundField DataField="spiritPrice" HeaderText="Price" />
            <asp:BoundField DataField="producedIn" HeaderText="Produced in" />
            <asp:TemplateField HeaderText="Stars"><ItemTemplate><%# showStar(Eval("star")) %></ItemTemplate></asp:TemplateField>
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT ID, spiritName, spiritPrice, producedIn, star FROM SpiritList WHERE producedIn = @tag">
        <SelectParameters><asp:QueryStringParameter Name="tag" QueryStringField="tag" /></SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
