<%@ Page Language="C#" AutoEventWireup="false" Inherits="Reports_Payslips" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Payslips</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="ScriptManager1" runat="server" EnablePageMethods="true" />
        <uc:header ID="Header1" runat="server" />
        <asp:UpdatePanel ID="UpdatePanel3" runat="server">
            <ContentTemplate>
                <owd:Window ID="WndCommand0" runat="server" Title="Payslips">
                    <table>
                    <tr><td>Year</td><td><asp:DropDownList ID="ddlFromYears" runat="server" AutoPostBack="True" /></td></tr>
                    <tr><td>Pay Cycle</td><td><asp:DropDownList ID="ddlPayCycle" runat="server" DataTextField="Name" DataValueField="Id" /></td></tr>
                    <tr><td>Location</td><td><asp:DropDownList ID="drpLocation" runat="server" /></td></tr>
                    <tr><td>Employee</td><td><asp:TextBox ID="txt_EmployeeCode" runat="server" /> (empty for all)
                        <ajaxToolkit:AutoCompleteExtender ID="AutoCompleteExtender1" runat="server" TargetControlID="txt_EmployeeCode" ServiceMethod="SearchEmployees" MinimumPrefixLength="1" CompletionSetCount="10" /></td></tr>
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
