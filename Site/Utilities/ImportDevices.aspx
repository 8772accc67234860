<%@ Page Language="C#" AutoEventWireup="false" Inherits="Utilities_ImportDevices" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Import Devices</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="Header1" runat="server" />
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="wnd_AddUpdate" runat="server" Title="Import Devices" VisibleOnLoad="true">
            <p>The file is read in the format Export Devices writes.</p>
            <table>
                <tr><td>CSV File</td><td><asp:FileUpload ID="fleup_Employee" runat="server" accept=".csv" /></td></tr>
                <tr><td></td><td><asp:Button ID="btn_OK" runat="server" Text="Import" /></td></tr>
                <tr><td colspan="2"><asp:Label ID="lblSuccess" runat="server" ForeColor="Blue" /><asp:Literal ID="ltlMessage" runat="server" /></td></tr>
            </table>
        </owd:Window>
    </form>
</body>
</html>
