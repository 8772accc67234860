<%@ Page Language="C#" AutoEventWireup="false" Inherits="Utilities_Webhook" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Webhook</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="Header1" runat="server" />
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="Wnd_Webhook" runat="server" Title="Webhook" VisibleOnLoad="true">
            <table>
                <tr><td>Post punches to the webhook</td><td><asp:CheckBox ID="chk_IsWebhookEnabled" runat="server" /></td></tr>
                <tr><td>Type</td><td><asp:DropDownList ID="drpWebhookType" runat="server" AutoPostBack="true">
                    <asp:ListItem>Default</asp:ListItem>
                    <asp:ListItem>Bayzat</asp:ListItem>
                </asp:DropDownList></td></tr>
                <tr><td>URL</td><td><asp:TextBox ID="txt_URL" runat="server" MaxLength="1000" Width="400" /></td></tr>
                <tr id="trResponse" runat="server"><td>Expected Response</td><td><asp:TextBox ID="txtWebhookResponse" runat="server" MaxLength="250" /></td></tr>
                <tr id="trAPIKey" runat="server"><td>API Key</td><td><asp:TextBox ID="txtWebhookAPIKey" runat="server" MaxLength="250" /></td></tr>
                <tr id="trEncryption" runat="server"><td>Encryption</td><td><asp:DropDownList ID="drpEnableEncryption" runat="server">
                    <asp:ListItem Value="0">No</asp:ListItem>
                    <asp:ListItem Value="1">Yes</asp:ListItem>
                </asp:DropDownList>
                    Password <asp:TextBox ID="txt_Password" runat="server" TextMode="Password" MaxLength="250" /></td></tr>
                <tr><td>Batch Size</td><td><asp:TextBox ID="txt_BatchSize" runat="server" MaxLength="5" /></td></tr>
                <tr><td></td><td><asp:Button ID="Btn_Save" runat="server" Text="Save" /></td></tr>
                <tr><td>Last Sync Date</td><td><asp:TextBox ID="txt_LastSyncDate" runat="server" MaxLength="20" />
                    <asp:Button ID="Btn_Reset" runat="server" Text="Reset" /></td></tr>
                <tr><td colspan="2"><asp:Label ID="Lbl_Error" runat="server" ForeColor="Red" /></td></tr>
            </table>
        </owd:Window>
    </form>
</body>
</html>
