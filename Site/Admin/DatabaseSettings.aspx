<%@ Page Language="C#" AutoEventWireup="false" Inherits="DatabaseSettings" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Database Settings</title><link rel="stylesheet" href="../Styles/site.css" /></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="DatabaseSettingsDialog" runat="server" Title="Database Settings">
            <table>
                <tr><td><asp:Label ID="Lbl_ProviderName" runat="server" Text="Database Type" /></td>
                    <td><asp:DropDownList ID="Drp_SqlDatabaseType" runat="server" AutoPostBack="true">
                        <asp:ListItem Value="MY SQL">MY SQL</asp:ListItem>
                    </asp:DropDownList></td></tr>
                <tr><td><asp:Label ID="lbl_DatabaseServer" runat="server" Text="Database Server" /></td>
                    <td><asp:TextBox ID="Txt_DatabaseServer" runat="server" /></td></tr>
                <tr><td><asp:Label ID="Lbl_DatabaseName" runat="server" Text="Database Name" /></td>
                    <td><asp:TextBox ID="Txt_DatabaseName" runat="server" /></td></tr>
                <tr id="trAuth" runat="server"><td><asp:Label ID="Lbl_AuthenticationType" runat="server" Text="Authentication" /></td>
                    <td><asp:DropDownList ID="Drp_AuthenticationType" runat="server" AutoPostBack="true" /></td></tr>
                <tr id="trPortNumber" runat="server"><td><asp:Label ID="Label7" runat="server" Text="Port Number" /></td>
                    <td><asp:TextBox ID="Txt_PortNumber" runat="server" /></td></tr>
                <tr><td><asp:Label ID="Lbl_DatabaseUserName" runat="server" Text="User Name" /></td>
                    <td><asp:TextBox ID="Txt_DatabaseUserName" runat="server" /></td></tr>
                <tr><td><asp:Label ID="Lbl_DatabaseCode" runat="server" Text="Password" /></td>
                    <td><asp:TextBox ID="Txt_DatabaseCode" runat="server" /></td></tr>
                <tr><td></td><td><asp:Button ID="btn_TestDB" runat="server" Text="Test Connection" />
                    <asp:Button ID="Btn_Save" runat="server" Text="Save" /></td></tr>
            </table>
            <asp:Label ID="Lbl_Error" runat="server" ForeColor="Red" />
        </owd:Window>
    </form>
</body>
</html>
