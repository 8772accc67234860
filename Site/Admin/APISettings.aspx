<%@ Page Language="C#" AutoEventWireup="false" Inherits="Admin_APISettings" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server"><title>API Settings</title><link rel="stylesheet" href="../Styles/site.css" /></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="APISettingsDialog" runat="server" Title="API Settings">
            <table>
                <tr><td><asp:Label ID="Lbl_DatabaseUserName" runat="server" Text="API User Name" AssociatedControlID="Txt_APIUserName" /></td>
                    <td><asp:TextBox ID="Txt_APIUserName" runat="server" MaxLength="100" /></td></tr>
                <tr><td><asp:Label ID="Lbl_DatabaseCode" runat="server" Text="API Password" AssociatedControlID="Txt_APICode" /></td>
                    <td><asp:TextBox ID="Txt_APICode" runat="server" TextMode="Password" autocomplete="off" /></td></tr>
                <tr><td></td><td><asp:Button ID="Btn_Save" runat="server" Text="Save" /></td></tr>
            </table>
            <asp:Label ID="Lbl_Error" runat="server" ForeColor="Red" Visible="false" />
        </owd:Window>
    </form>
</body>
</html>
