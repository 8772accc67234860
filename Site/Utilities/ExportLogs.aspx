<%@ Page Language="C#" AutoEventWireup="false" Inherits="Utilities_ExportLogs" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Export Device Logs</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="Header1" runat="server" />
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="wnd_AddUpdate" runat="server" Title="Export Device Logs" VisibleOnLoad="true">
            <table>
                <tr><td>Location</td><td><asp:DropDownList ID="drpLocation" runat="server" /></td></tr>
                <tr><td>From Date</td><td><asp:TextBox ID="txt_FromDate" runat="server" MaxLength="20" /> (yyyy-MM-dd)</td></tr>
                <tr><td>To Date</td><td><asp:TextBox ID="txt_ToDate" runat="server" MaxLength="20" /> (yyyy-MM-dd)</td></tr>
                <tr><td></td><td><asp:Button ID="btn_OK" runat="server" Text="Export" />
                    <asp:Label ID="lblError" runat="server" ForeColor="Red" /></td></tr>
            </table>
        </owd:Window>
    </form>
</body>
</html>
