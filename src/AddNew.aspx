<%@ Page Title="Add a Spirit" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="AddNew.aspx.vb" Inherits="WebApplication1.addNew" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <h2>Add a spirit</h2>
    <p>Name: <asp:TextBox ID="tb_sName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="tb_sName" ErrorMessage="Enter the name." /></p>
    <p>Price: <asp:TextBox ID="tb_sPrice" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator2" runat="server" ControlToValidate="tb_sPrice" ErrorMessage="Enter the price." />
        <asp:RangeValidator ID="RangeValidator1" runat="server" ControlToValidate="tb_sPrice" Type="Double" MinimumValue="0" MaximumValue="1000000" ErrorMessage="The price is a number from 0 to 1000000." /></p>
    <p>Alcohol %: <asp:TextBox ID="tb_perAlochol" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="tb_perAlochol" ErrorMessage="Enter the alcohol percentage." /></p>
    <p>Produced in: <asp:TextBox ID="tb_produecdIn" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator4" runat="server" ControlToValidate="tb_produecdIn" ErrorMessage="Enter where it is produced." /></p>
    <p>Manufacturer: <asp:TextBox ID="tb_mName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator5" runat="server" ControlToValidate="tb_mName" ErrorMessage="Enter the manufacturer." /></p>
    <p>Manufacturer's website: <asp:TextBox ID="tb_mURL" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator6" runat="server" ControlToValidate="tb_mURL" ErrorMessage="Enter the website." />
        <asp:RegularExpressionValidator ID="RegularExpressionValidator1" runat="server" ControlToValidate="tb_mURL" ValidationExpression="https?://([\w-]+\.)+[\w-]+(/[\w- ./?%&amp;=]*)?" ErrorMessage="Enter a web address such as http://www.example.com." /></p>
    <p>Picture: <asp:FileUpload ID="fup_picture" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator8" runat="server" ControlToValidate="fup_picture" ErrorMessage="Choose a picture." /></p>
    <p>Details: <asp:TextBox ID="tb_details" runat="server" TextMode="MultiLine" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator9" runat="server" ControlToValidate="tb_details" ErrorMessage="Enter the details." /></p>
    <asp:Button ID="Button1" runat="server" Text="Add" />
</asp:Content>
