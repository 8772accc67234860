<%@ Page Language="C#" AutoEventWireup="false" Inherits="Utilities_ExportLeaveLimits" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Export Leave Limits</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="Header1" runat="server" />
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="wnd_AddUpdate" runat="server" Title="Export Leave Limits" VisibleOnLoad="true">
            <table>
                <tr><td>Year</td><td><asp:DropDownList ID="ddlYears" runat="server" /></td></tr>
                <tr><td>Location</td><td><asp:DropDownList ID="drpLocation" runat="server" /></td></tr>
                <tr><td></td><td><asp:Button ID="btn_OK" runat="server" Text="Export" /></td></tr>
            </table>
        </owd:Window>
    </form>
</body>
</html>
