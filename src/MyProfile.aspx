<%@ Page Title="My Profile" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="MyProfile.aspx.vb" Inherits="WebApplication1.MyProfile" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <h2>My profile</h2>
    <asp:DataList ID="DataList1" runat="server" DataSourceID="SqlDataSource2">
        <ItemTemplate><asp:Image runat="server" ImageUrl='<%# Eval("protrait", "~/{0}") %>' Width="160" /></ItemTemplate>
    </asp:DataList>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT protrait FROM UserProfile WHERE dinerID = @dinerID AND protrait IS NOT NULL">
        <SelectParameters><asp:QueryStringParameter Name="dinerID" QueryStringField="dinerID" /></SelectParameters>
    </asp:SqlDataSource>
    <asp:DetailsView ID="DetailsView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateRows="False">
        <Fields>
            <asp:BoundField DataField="dinerID" HeaderText="User name" />
            <asp:BoundField DataField="firstName" HeaderText="First name" />
            <asp:BoundField DataField="lastName" HeaderText="Last name" />
            <asp:BoundField DataField="gender" HeaderText="Gender" />
            <asp:BoundField DataField="nationality" HeaderText="Nationality" />
            <asp:BoundField DataField="dateOfBirth" HeaderText="Date of birth" DataFormatString="{0:d}" />
        </Fields>
    </asp:DetailsView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT * FROM UserProfile WHERE dinerID = @dinerID">
        <SelectParameters><asp:QueryStringParameter Name="dinerID" QueryStringField="dinerID" /></SelectParameters>
    </asp:SqlDataSource>
    <p>Your role: <asp:Label ID="lb_userRole" runat="server" /></p>
    <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="~/EditProfile.aspx" Text="Edit your profile" />
        | <asp:HyperLink ID="HyperLink2" runat="server" NavigateUrl="~/AddNew.aspx" Text="Add a spirit" />
        | <asp:HyperLink ID="hpl_otherUsers" runat="server" NavigateUrl="~/ViewAllUsers.aspx" Text="Other diners" /></p>
    <h3>About me</h3>
    <asp:DataList ID="DataList2" runat="server" DataSourceID="SqlDataSource3">
        <ItemTemplate><%# Eval("myDescription") %></ItemTemplate>
    </asp:DataList>
    <asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT myDescription FROM UserProfile WHERE dinerID = @dinerID">
        <SelectParameters><asp:QueryStringParameter Name="dinerID" QueryStringField="dinerID" /></SelectParameters>
    </asp:SqlDataSource>
    <h3>My spirits</h3>
    <asp:DataList ID="DataList3" runat="server" DataSourceID="SqlDataSource4">
        <ItemTemplate><asp:HyperLink runat="server" NavigateUrl='<%# Eval("ID", "~/Details.aspx?ID={0}") %>' Text='<%# Eval("spiritName") %>' /></ItemTemplate>
    </asp:DataList>
    <asp:SqlDataSource ID="SqlDataSource4" runat="server" ConnectionString="<%$ ConnectionStrings:SpiritConnString %>" ProviderName="<%$ ConnectionStrings:SpiritConnString.ProviderName %>"
        SelectCommand="SELECT ID, spiritName FROM SpiritList WHERE diner_fkid = @dinerID">
        <SelectParameters><asp:QueryStringParameter Name="dinerID" QueryStringField="dinerID" /></SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
