<%@ Page Language="C#" AutoEventWireup="false" Inherits="Payroll_Payslips" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Payslips</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Payslips</h3>
        <div class="filter">
            Location <asp:DropDownList ID="drpLocation" runat="server" />
            <asp:Button ID="btlReset" runat="server" Text="Go" />
            <asp:Button ID="btnBack" runat="server" Text="Back" />
        </div>
        <asp:HiddenField ID="hidSourceID" runat="server" />
        <obout:Grid ID="Dg_List" runat="server" PageSize="25">
            <Columns>
                <obout:Column ID="Id" DataField="Id" HeaderText="Id" Visible="false" />
                <obout:Column ID="Column3" DataField="EmployeeCode" HeaderText="Employee Code" Width="120" />
                <obout:Column ID="Column4" DataField="EmployeeName" HeaderText="Employee Name" Width="200" />
                <obout:Column ID="Column5" DataField="AttendanceLocation" HeaderText="Location" Width="120" />
                <obout:Column ID="Column6" DataField="GrossSalary" HeaderText="Gross Salary" Width="100" />
                <obout:Column ID="Column7" DataField="NetSalary" HeaderText="Net Salary" Width="100" />
                <obout:Column HeaderText="Edit" TemplateId="tplComponentsBtn" Width="90" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplComponentsBtn" runat="server"><Template><a href="PayslipComponets.aspx?Id=<%# Eval("ComponentsKey") %>">Components</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
    </form>
</body>
</html>
