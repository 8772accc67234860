<%@ Page Language="C#" AutoEventWireup="false" Inherits="Utilities_ParallelDataExport" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Parallel Database Export</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="Header1" runat="server" />
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="Wnd_ParallelDatabaseExport" runat="server" Title="Parallel Database Export" VisibleOnLoad="true">
            <table>
                <tr><td>Export punches to the parallel database</td><td><asp:CheckBox ID="chk_IsParallelDatabaseExport" runat="server" /></td></tr>
                <tr><td>Database Type</td><td><asp:DropDownList ID="drp_DatabaseType" runat="server">
                    <asp:ListItem Value="">-- Select --</asp:ListItem>
                    <asp:ListItem>MS SQL Server</asp:ListItem>
                    <asp:ListItem>MS SQL Server (TLS)</asp:ListItem>
                    <asp:ListItem>Oracle</asp:ListItem>
                    <asp:ListItem>My Sql</asp:ListItem>
                </asp:DropDownList></td></tr>
                <tr><td>Server (IP / host)</td><td><asp:TextBox ID="txt_Ip" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Port</td><td><asp:TextBox ID="txt_Port" runat="server" MaxLength="10" /></td></tr>
                <tr><td>Service Name (Oracle)</td><td><asp:TextBox ID="txt_Service" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Database Name</td><td><asp:TextBox ID="txt_DBName" runat="server" MaxLength="250" /></td></tr>
                <tr><td>User Name</td><td><asp:TextBox ID="txt_UserName" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Password</td><td><asp:TextBox ID="txt_Password" runat="server" TextMode="Password" MaxLength="250" />
                    <asp:TextBox ID="txt_Password1" runat="server" style="display:none" /> (leave empty to keep the saved one)</td></tr>
                <tr><th colspan="2">Target table and columns (an empty column is left out)</th></tr>
                <tr><td>Table Name</td><td><asp:TextBox ID="txt_TableName" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Employee Code</td><td><asp:TextBox ID="txt_EmployeeCode" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Log Date Time</td><td><asp:TextBox ID="txt_LogDateTime" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Log Date</td><td><asp:TextBox ID="txt_LogDate" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Log Time</td><td><asp:TextBox ID="txt_LogTime" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Device Name</td><td><asp:TextBox ID="txt_DeviceName" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Serial Number</td><td><asp:TextBox ID="txt_SerialNumb" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Direction</td><td><asp:TextBox ID="txt_Direction" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Work Code</td><td><asp:TextBox ID="txt_WorkCode" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Verification Type</td><td><asp:TextBox ID="txt_VerificationType" runat="server" MaxLength="250" /></td></tr>
                <tr><td>GPS</td><td><asp:TextBox ID="txt_GPS" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Text for IN</td><td><asp:TextBox ID="txt_PunchIn" runat="server" MaxLength="50" /></td></tr>
                <tr><td>Text for OUT</td><td><asp:TextBox ID="txt_PunchOut" runat="server" MaxLength="50" /></td></tr>
                <tr><td></td><td><asp:Button ID="Btn_Save" runat="server" Text="Save" />
                    <asp:Button ID="btn_TestConnection" runat="server" Text="Test Connection" /></td></tr>
                <tr><td>Last Sync Date</td><td><asp:TextBox ID="txt_LastSyncDate" runat="server" MaxLength="20" />
                    <asp:Button ID="Btn_Reset" runat="server" Text="Reset" /></td></tr>
                <tr><td colspan="2"><asp:Label ID="Lbl_Error" runat="server" ForeColor="Red" /></td></tr>
            </table>
        </owd:Window>
    </form>
</body>
</html>
