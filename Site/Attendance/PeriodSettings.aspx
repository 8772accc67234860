<%@ Page Language="C#" AutoEventWireup="false" Inherits="Attendance_PeriodSettings" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Period Settings</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="PeriodSettingsDialog" runat="server" Title="Period Settings">
            <table>
                <tr><th></th><th>Name</th><th>Begin Time</th><th>End Time</th><th>Duration</th><th>Enabled</th></tr>
                <tr><td>Period 1</td>
                    <td><asp:TextBox ID="txtPeriod1Name" runat="server" MaxLength="100" /></td>
                    <td><asp:TextBox ID="txtPeriod1BeginTime" runat="server" MaxLength="5" Width="60" /></td>
                    <td><asp:TextBox ID="txtPeriod1EndTime" runat="server" MaxLength="5" Width="60" /></td>
                    <td><asp:TextBox ID="txtPeriod1Duration" runat="server" MaxLength="5" Width="60" /></td>
                    <td><asp:CheckBox ID="chkPeriod1Enabled" runat="server" /></td></tr>
                <tr><td>Period 2</td>
                    <td><asp:TextBox ID="txtPeriod2Name" runat="server" MaxLength="100" /></td>
                    <td><asp:TextBox ID="txtPeriod2BeginTime" runat="server" MaxLength="5" Width="60" /></td>
                    <td><asp:TextBox ID="txtPeriod2EndTime" runat="server" MaxLength="5" Width="60" /></td>
                    <td><asp:TextBox ID="txtPeriod2Duration" runat="server" MaxLength="5" Width="60" /></td>
                    <td><asp:CheckBox ID="chkPeriod2Enabled" runat="server" /></td></tr>
                <tr><td>Period 3</td>
                    <td><asp:TextBox ID="txtPeriod3Name" runat="server" MaxLength="100" /></td>
                    <td><asp:TextBox ID="txtPeriod3BeginTime" runat="server" MaxLength="5" Width="60" /></td>
                    <td><asp:TextBox ID="txtPeriod3EndTime" runat="server" MaxLength="5" Width="60" /></td>
                    <td><asp:TextBox ID="txtPeriod3Duration" runat="server" MaxLength="5" Width="60" /></td>
                    <td><asp:CheckBox ID="chkPeriod3Enabled" runat="server" /></td></tr>
                <tr><td colspan="6">Times and durations as HH:mm.</td></tr>
                <tr><td></td><td colspan="5">
                    <asp:Button ID="Btn_Save" runat="server" Text="Save" />
                    <asp:Label ID="Lbl_Error" runat="server" ForeColor="Red" Visible="false" /></td></tr>
            </table>
        </owd:Window>
    </form>
</body>
</html>
