<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_DeviceCommands" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Device Commands</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function DeleteCommand(id) {
            if (!confirm('Delete this command?')) return false;
            document.getElementById('Hdn_DeviceCommandId').value = id;
            window['Dg_DeviceCommands'].executeDelete({});
            return false;
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Device Commands</h3>
        <asp:Button ID="btn_SelectedRecord" runat="server" Text="Delete Selected" OnClientClick="return confirm('Delete the selected commands?');" />
        <asp:HiddenField ID="Hdn_DeviceCommandId" runat="server" Value="0" />
        <obout:Grid ID="Dg_DeviceCommands" runat="server" AllowRecordSelection="true" PageSize="50" OnDeleteCommand="DeleteRecord" OnRebind="RebindGrid">
            <Columns>
                <obout:Column ID="Id" DataField="DeviceCommandId" HeaderText="Id" Width="50" />
                <obout:Column ID="Column2" DataField="DeviceName" HeaderText="Device" Width="140" />
                <obout:Column ID="Column3" DataField="SerialNumber" HeaderText="Serial Number" Width="130" />
                <obout:Column ID="Column4" DataField="Title" HeaderText="Command" Width="200" />
                <obout:Column ID="Column5" DataField="CreatedDate" HeaderText="Created" Width="140" />
                <obout:Column ID="Column6" DataField="SentDate" HeaderText="Sent to Device" Width="140" />
                <obout:Column DataField="ExecutionDate" HeaderText="Executed" TemplateId="ExecutionDate_Template" Width="180" />
                <obout:Column HeaderText="Delete" TemplateId="tplDeleteBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="ExecutionDate_Template" runat="server"><Template><span class="execution" data-return='<%# Eval("ReturnValue") %>'><%# Eval("ExecutionDate") %></span> <%# Eval("ReturnValue") %></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" onclick="return DeleteCommand('<%# Eval("DeviceCommandId") %>');">Delete</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
    </form>
</body>
</html>
