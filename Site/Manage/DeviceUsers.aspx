<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_DeviceUsers" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head>
    <title>Device Employees</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Employees in the Device</h3>
        <a href="DeviceList.aspx">Devices</a>
        <obout:Grid ID="Dg_Employees" runat="server" PageSize="50" OnRebind="RebindGrid">
            <Columns>
                <obout:Column ID="Column1" DataField="EmployeeId" HeaderText="Id" Width="60" />
                <obout:Column ID="Column2" DataField="EmployeeCode" HeaderText="Employee Code" Width="120" />
                <obout:Column ID="Column3" DataField="EmployeeName" HeaderText="Employee Name" Width="200" />
                <obout:Column ID="Column4" DataField="Role" HeaderText="Role" Width="100" />
                <obout:Column ID="Column5" DataField="Card" HeaderText="Card" Width="100" />
                <obout:Column ID="Column6" DataField="GroupId" HeaderText="Group" Width="60" />
                <obout:Column ID="Column7" DataField="UpdatedDate" HeaderText="Uploaded" Width="150" />
            </Columns>
        </obout:Grid>
    </form>
</body>
</html>
