<%@ Page Language="C#" AutoEventWireup="false" Inherits="Utilities_ImportEmployeesShiftSchedule" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Import Shift Schedule</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="Header1" runat="server" />
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="wnd_AddUpdate" runat="server" Title="Import Shift Schedule" VisibleOnLoad="true">
            <p>Header line: EmployeeCode,1,2,...,31; each day holds a shift code, or nothing for the default shift.</p>
            <table>
                <tr><td>Month</td><td><asp:DropDownList ID="ddlMonth" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem></asp:DropDownList>
                    <asp:DropDownList ID="ddlYears" runat="server" /></td></tr>
                <tr><td>CSV File</td><td><asp:FileUpload ID="fleup_Employee" runat="server" accept=".csv" /></td></tr>
                <tr><td></td><td><asp:Button ID="btn_OK" runat="server" Text="Import" /></td></tr>
                <tr><td colspan="2"><asp:Label ID="lblSuccess" runat="server" ForeColor="Blue" /><asp:Literal ID="ltlMessage" runat="server" /></td></tr>
            </table>
        </owd:Window>
    </form>
</body>
</html>
