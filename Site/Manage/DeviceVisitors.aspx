<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_DeviceVisitors" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Device Visitors</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Visitors in the Device</h3>
        <a href="DeviceList.aspx">Devices</a>
        <table><tr><td id="Td1" runat="server">
        <obout:Grid ID="Dg_Employees" runat="server" PageSize="50" OnRebind="RebindGrid">
            <Columns>
                <obout:Column ID="Column1" DataField="Code" HeaderText="Code" Width="120" />
                <obout:Column ID="Column3" DataField="Name" HeaderText="Name" Width="200" />
                <obout:Column ID="Column4" DataField="Role" HeaderText="Role" Width="100" />
                <obout:Column ID="Column5" DataField="Card" HeaderText="Card" Width="100" />
                <obout:Column ID="Column6" DataField="GroupId" HeaderText="Group" Width="60" />
                <obout:Column ID="Column7" DataField="UpdatedDate" HeaderText="Uploaded" Width="150" />
            </Columns>
        </obout:Grid>
        </td></tr></table>
    </form>
</body>
</html>
