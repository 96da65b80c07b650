<%@ Page Title="Edit Profile" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="EditProfile.aspx.vb" Inherits="WebApplication1.EditProfile" %>
<asp:Content runat="server" ContentPlaceHolderID="MainContent">
    <h2>Edit your profile</h2>
    <p>First name: <asp:TextBox ID="tb_firstName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="tb_firstName" ErrorMessage="Enter your first name." /></p>
    <p>Last name: <asp:TextBox ID="tb_lastName" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator2" runat="server" ControlToValidate="tb_lastName" ErrorMessage="Enter your last name." /></p>
    <p>Gender: <asp:DropDownList ID="ddl_gender" runat="server">
            <asp:ListItem>Male</asp:ListItem>
            <asp:ListItem>Female</asp:ListItem>
        </asp:DropDownList></p>
    <p>Nationality: <asp:TextBox ID="tb_nationality" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="tb_nationality" ErrorMessage="Enter your nationality." /></p>
    <p>Portrait: <asp:FileUpload ID="fup_protrait" runat="server" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator5" runat="server" ControlToValidate="fup_protrait" ErrorMessage="Choose a portrait." /></p>
    <p>Date of birth: <asp:DropDownList ID="ddl_year" runat="server" AutoPostBack="True" />
        <asp:DropDownList ID="ddl_month" runat="server" AutoPostBack="True" />
        <asp:DropDownList ID="ddl_day" runat="server" /></p>
    <p>About me: <asp:TextBox ID="tb_myDescription" runat="server" TextMode="MultiLine" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator4" runat="server" ControlToValidate="tb_myDescription" ErrorMessage="Write something about yourself." /></p>
    <asp:Button ID="btn_submit" runat="server" Text="Save" />
</asp:Content>
