<%@ Page Language="C#" AutoEventWireup="false" Inherits="Reports_LeaveSummary" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Leave Summary</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="ScriptManager1" runat="server" />
        <uc:header ID="Header1" runat="server" />
        <asp:UpdatePanel ID="UpdatePanel3" runat="server">
            <ContentTemplate>
                <owd:Window ID="WndCommand0" runat="server" Title="Leave Summary">
                    <table>
                    <tr><td>Year</td><td><asp:DropDownList ID="ddlYears" runat="server" /></td></tr>
                    <tr><td>Location</td><td><asp:DropDownList ID="drpLocation" runat="server" /></td></tr>
                    <tr><td>Employee Code(s)</td><td><asp:TextBox ID="txt_Employeecode" runat="server" /> (comma-separated; empty for all)</td></tr>
                    <tr><td>Group By</td><td><asp:DropDownList ID="drpGroupBy" runat="server"><asp:ListItem Value="Department">Department</asp:ListItem><asp:ListItem Value="Designation">Designation</asp:ListItem></asp:DropDownList></td></tr>
                    <tr><td></td><td><asp:Button ID="btnOk" runat="server" Text="Generate Report" />
                        <asp:Label ID="Label1" runat="server" />
                        <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" />
                        <asp:Label ID="hiddenThreadId" runat="server" style="display:none" /></td></tr>
                    </table>
                </owd:Window>
                <asp:Timer ID="Timer1" runat="server" Interval="200" Enabled="false" />
                <table id="tblReport" runat="server" width="100%">
                    <tr id="trHeader" runat="server"><td><rsweb:ReportViewer ID="ReportViewer1" runat="server" Width="100%" /></td></tr>
                </table>
            </ContentTemplate>
        </asp:UpdatePanel>
    </form>
</body>
</html>
