<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_DeviceList" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<%@ Register TagPrefix="eb" Namespace="SiteControls" Assembly="eBioServerWeb" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Devices</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        function SetSelect(id, value) {
            var list = $id(id);
            for (var i = 0; i < list.options.length; i++) if (list.options[i].value == value) { list.selectedIndex = i; return; }
        }
        // The grid keeps its cells' view state by position: every template here binds a row (Add stands
        // above the grid, single values sit in a span), so the state a cell gets back after a row is added fits it.
        // The server reads the form fields, not the grid record: fill them, then run the grid's insert/update.
        function AddDevice() {
            $id('Hdn_DeviceId').value = '0';
            var boxes = ['txt_DeviceName', 'txt_SerialNo', 'txt_DeviceActivationCode'];
            for (var i = 0; i < boxes.length; i++) $id(boxes[i]).value = '';
            $id('txt_TimeZone').value = '0';
            SetSelect('drp_DeviceDiretion', 'DEVICE');
            SetSelect('drp_DeviceType', '');
            SetSelect('drpBaseLocation', '0');
            SetSelect('drpIsAttendanceDevice', '1');
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function EditDevice(link) {
            function v(name) { return link.getAttribute('data-' + name); }
            $id('Hdn_DeviceId').value = v('id');
            $id('txt_DeviceName').value = v('name');
            $id('txt_SerialNo').value = v('serial');
            $id('txt_TimeZone').value = v('timezone');
            $id('txt_DeviceActivationCode').value = v('activation');
            SetSelect('drp_DeviceDiretion', v('direction'));
            SetSelect('drp_DeviceType', v('type'));
            SetSelect('drpBaseLocation', v('location'));
            SetSelect('drpIsAttendanceDevice', v('attendance'));
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function SaveDevice() {
            if ($id('Hdn_DeviceId').value == '0') window['grid_Devices'].executeInsert({}); else window['grid_Devices'].executeUpdate({});
            return false;
        }
        function DeleteDevice(id) {
            if (!confirm('Delete this device?')) return false;
            $id('Hdn_DeviceId').value = id;
            window['grid_Devices'].executeDelete({});
            return false;
        }
        // Each command opens the window that asks for what it needs; the server reads hidSelectedCommand.
        var CommandWindows = {
            'Reset Transaction Stamp': 'WndCommand0', 'Reset Operation Stamp': 'WndCommand0', 'Clear Logs from Device': 'WndCommand0',
            'Unlock Door': 'WndCommand0', 'Reboot Device': 'WndCommand0',
            'Block User': 'WndCommand1', 'UnBlock User': 'WndCommand1', 'Enroll User Face': 'WndCommand1',
            'Change Webserver Address': 'WndCommand1', 'Change Webserver Port': 'WndCommand1',
            'Enroll User Fingerprint': 'WndCommand2', 'Get Device Logs By Date Time': 'WndCommand3'
        };
        var CustomLabels = { 'Block User': 'User Id', 'UnBlock User': 'User Id', 'Enroll User Face': 'User Id', 'Change Webserver Address': 'Server URL / IP', 'Change Webserver Port': 'Server Port' };
        function CloseCommandWindows() {
            for (var i = 0; i < 4; i++) $id('WndCommand' + i).style.display = 'none';
        }
        function CommandChanged(list) {
            CloseCommandWindows();
            var cmd = list.value, wnd = CommandWindows[cmd];
            if (!wnd) return;
            $id('hidSelectedCommand').value = cmd;
            $id('HiddenSelectedCommandWindow').value = wnd;
            if (CustomLabels[cmd]) $id('CustomLabel').innerHTML = CustomLabels[cmd];
            var titles = document.querySelectorAll('.command-title');
            for (var i = 0; i < titles.length; i++) titles[i].innerHTML = cmd;
            $id(wnd).style.display = 'block';
        }
        // "Selected devices" and "All devices" exclude each other.
        function OnlyOne(box, other) { if (box.checked) $id(other).checked = false; }
        window.addEventListener('load', function () {
            var seconds = parseInt($id('ddlAutoRefresh').value, 10);
            if (seconds > 0) setTimeout(function () { window.location.replace(window.location.href); }, seconds * 1000);
        });
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Devices</h3>
        <div class="toolbar">
            <a href="#" id="lnkAdd" onclick="AddDevice();return false;">Add Device</a>
            Command
            <asp:DropDownList ID="ddlCommand" runat="server" onchange="CommandChanged(this);">
                <asp:ListItem Value="">-- Select Command --</asp:ListItem>
                <asp:ListItem>Reset Transaction Stamp</asp:ListItem>
                <asp:ListItem>Reset Operation Stamp</asp:ListItem>
                <asp:ListItem>Block User</asp:ListItem>
                <asp:ListItem>UnBlock User</asp:ListItem>
                <asp:ListItem>Get Device Logs By Date Time</asp:ListItem>
                <asp:ListItem>Enroll User Fingerprint</asp:ListItem>
                <asp:ListItem>Enroll User Face</asp:ListItem>
                <asp:ListItem>Clear Logs from Device</asp:ListItem>
                <asp:ListItem>Change Webserver Address</asp:ListItem>
                <asp:ListItem>Change Webserver Port</asp:ListItem>
                <asp:ListItem>Unlock Door</asp:ListItem>
                <asp:ListItem>Reboot Device</asp:ListItem>
            </asp:DropDownList>
            <asp:Button ID="btnClearGridSelection" runat="server" Text="Clear Selection" />
            Page size <asp:TextBox ID="txtPageSize" runat="server" Text="100" Width="40" />
            Auto refresh
            <asp:DropDownList ID="ddlAutoRefresh" runat="server">
                <asp:ListItem Value="0">Off</asp:ListItem>
                <asp:ListItem Value="30">30 seconds</asp:ListItem>
                <asp:ListItem Value="60">1 minute</asp:ListItem>
                <asp:ListItem Value="300">5 minutes</asp:ListItem>
            </asp:DropDownList>
        </div>
        <asp:HiddenField ID="hidSelectedCommand" runat="server" />
        <asp:HiddenField ID="HiddenSelectedCommandWindow" runat="server" />

        <owd:Window ID="WndCommand0" runat="server" Title="Command">
            <p class="command-title"></p>
            <asp:CheckBox ID="chkSelected0" runat="server" Text="Selected devices" onclick="OnlyOne(this, 'chkAll0');" />
            <asp:CheckBox ID="chkAll0" runat="server" Text="All devices" onclick="OnlyOne(this, 'chkSelected0');" />
            <asp:Label ID="Label6" runat="server" />
            <asp:Button ID="btnOk" runat="server" Text="OK" />
            <input type="button" value="Close" onclick="CloseCommandWindows();" />
        </owd:Window>
        <owd:Window ID="WndCommand1" runat="server" Title="Command">
            <p class="command-title"></p>
            <asp:CheckBox ID="chkSelected1" runat="server" Text="Selected devices" onclick="OnlyOne(this, 'chkAll1');" />
            <asp:CheckBox ID="chkAll1" runat="server" Text="All devices" onclick="OnlyOne(this, 'chkSelected1');" />
            <div id="CommandRow1" runat="server">
                <asp:Label ID="CustomLabel" runat="server" Text="User Id" />
                <asp:TextBox ID="CustomTextBox1" runat="server" MaxLength="200" />
            </div>
            <asp:Label ID="Label3" runat="server" />
            <asp:Button ID="btn1" runat="server" Text="OK" />
            <input type="button" value="Close" onclick="CloseCommandWindows();" />
        </owd:Window>
        <owd:Window ID="WndCommand2" runat="server" Title="Command">
            <p class="command-title"></p>
            <asp:CheckBox ID="chkSelected2" runat="server" Text="Selected devices" onclick="OnlyOne(this, 'chkAll2');" />
            <asp:CheckBox ID="chkAll2" runat="server" Text="All devices" onclick="OnlyOne(this, 'chkSelected2');" />
            <div id="CommandRow2" runat="server">
                <asp:Label ID="CommandRow2Label1" runat="server" Text="User Id" />
                <asp:TextBox ID="TextBoxUserId" runat="server" />
                <asp:Label ID="Label4" runat="server" Text="Finger Index (0-9)" />
                <asp:TextBox ID="TextBoxIndex" runat="server" Width="40" />
            </div>
            <asp:Label ID="Label2" runat="server" />
            <asp:Button ID="btn2" runat="server" Text="OK" />
            <input type="button" value="Close" onclick="CloseCommandWindows();" />
        </owd:Window>
        <owd:Window ID="WndCommand3" runat="server" Title="Command">
            <p class="command-title"></p>
            <asp:CheckBox ID="chkSelected3" runat="server" Text="Selected devices" onclick="OnlyOne(this, 'chkAll3');" />
            <asp:CheckBox ID="chkAll3" runat="server" Text="All devices" onclick="OnlyOne(this, 'chkSelected3');" />
            <div id="CommandRow3" runat="server">
                <asp:Label ID="LabelName1" runat="server" Text="From" />
                <asp:TextBox ID="TextBoxFromDate" runat="server" />
                <obc:Calendar ID="Calendar1" runat="server" TextBoxId="TextBoxFromDate" />
                <asp:Label ID="LabelName2" runat="server" Text="To" />
                <asp:TextBox ID="TextBoxToDate" runat="server" />
                <obc:Calendar ID="Calendar2" runat="server" TextBoxId="TextBoxToDate" />
            </div>
            <asp:Label ID="Label5" runat="server" />
            <asp:Button ID="btn3" runat="server" Text="OK" />
            <input type="button" value="Close" onclick="CloseCommandWindows();" />
        </owd:Window>

        <obout:Grid ID="grid_Devices" runat="server" AllowRecordSelection="true" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnDeleteCommand="DeleteRecord" OnRebind="RebindGrid">
            <Columns>
                <obout:Column ID="Column1" DataField="DeviceId" HeaderText="Id" Width="50" />
                <obout:Column ID="Column2" DataField="DeviceName" HeaderText="Device Name" Width="160" />
                <obout:Column ID="Column3" DataField="SerialNumber" HeaderText="Serial Number" Width="140" />
                <obout:Column ID="Column4" DataField="Location" HeaderText="Location" Width="100" />
                <obout:Column ID="Column5" DataField="DeviceDirection" HeaderText="Direction" Width="70" />
                <obout:Column ID="Column6" DataField="DeviceType" HeaderText="Type" Width="50" />
                <obout:Column ID="Column7" DataField="Timezone" HeaderText="Time Zone" Width="60" />
                <obout:Column ID="Column8" DataField="IsAttendanceDevice" HeaderText="Attendance" Width="70" />
                <obout:Column ID="Column9" DataField="LastPing" HeaderText="Last Ping" TemplateId="LastPing_Template" Width="140" />
                <obout:Column ID="Column12" DataField="TransactionStamp" HeaderText="Stamps" TemplateId="LastReset_Template" Width="120" />
                <obout:Column ID="Column13" DataField="ActivationCode" HeaderText="Activation Code" TemplateId="tplValidateActivation" Width="120" />
                <obout:Column ID="Column14" HeaderText="Users" TemplateId="tplViewUsersInDeviceBtn" Width="60" />
                <obout:Column HeaderText="Visitors" TemplateId="tplViewVisitorsInDeviceBtn" Width="60" />
                <obout:Column ID="Column21" HeaderText="Groups" TemplateId="tplViewGroupsInDeviceBtn" Width="60" />
                <obout:Column ID="Column22" HeaderText="Time Periods" TemplateId="tplViewTimePeriodsInDeviceBtn" Width="80" />
                <obout:Column ID="Column44" HeaderText="Edit" TemplateId="tplEditBtn" Width="60" />
                <obout:Column HeaderText="Delete" TemplateId="tplDeleteBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="LastPing_Template" runat="server"><Template><span><%# Eval("LastPing") %></span></Template></obout:GridTemplate>
                <obout:GridTemplate ID="LastReset_Template" runat="server"><Template>Log <%# Eval("TransactionStamp") %> / Op <%# Eval("OPStamp") %></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplValidateActivation" runat="server"><Template><span><%# Eval("ActivationCode") %></span></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplViewUsersInDeviceBtn" runat="server"><Template><eb:EncodedLink runat="server" Address="DeviceUsers.aspx" Fields="DeviceId" Text="Users" /></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplViewVisitorsInDeviceBtn" runat="server"><Template><eb:EncodedLink runat="server" Address="DeviceVisitors.aspx" Fields="DeviceId" Text="Visitors" /></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplViewGroupsInDeviceBtn" runat="server"><Template><eb:EncodedLink runat="server" Address="DeviceGroups.aspx" Fields="DeviceId" Text="Groups" /></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplViewTimePeriodsInDeviceBtn" runat="server"><Template><eb:EncodedLink runat="server" Address="DeviceTimePeriods.aspx" Fields="DeviceId" Text="Time Periods" /></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" data-id='<%# Eval("DeviceId") %>' data-name='<%# Eval("DeviceName") %>' data-serial='<%# Eval("SerialNumber") %>' data-timezone='<%# Eval("Timezone") %>' data-activation='<%# Eval("ActivationCode") %>' data-direction='<%# Eval("DeviceDirection") %>' data-type='<%# Eval("DeviceType") %>' data-location='<%# Eval("LocationId") %>' data-attendance='<%# Eval("IsAttendanceDevice") %>' onclick="EditDevice(this);return false;">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" onclick="return DeleteDevice('<%# Eval("DeviceId") %>');">Delete</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>

        <fly:Flyout ID="Flyout1" runat="server">
            <table>
                <tr><td>Device Name</td><td><asp:TextBox ID="txt_DeviceName" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Serial Number</td><td><asp:TextBox ID="txt_SerialNo" runat="server" MaxLength="100" /></td></tr>
                <tr><td>Direction</td><td>
                    <asp:DropDownList ID="drp_DeviceDiretion" runat="server">
                        <asp:ListItem Value="DEVICE">As the device says</asp:ListItem>
                        <asp:ListItem Value="IN">IN</asp:ListItem>
                        <asp:ListItem Value="OUT">OUT</asp:ListItem>
                        <asp:ListItem Value="INOUT">IN/OUT</asp:ListItem>
                    </asp:DropDownList></td></tr>
                <tr><td>Device Type</td><td>
                    <asp:DropDownList ID="drp_DeviceType" runat="server">
                        <asp:ListItem Value="">Normal</asp:ListItem>
                        <asp:ListItem Value="AI">AI</asp:ListItem>
                    </asp:DropDownList></td></tr>
                <tr><td>Time Zone</td><td><asp:TextBox ID="txt_TimeZone" runat="server" Text="0" MaxLength="10" /></td></tr>
                <tr><td>Activation Code</td><td><asp:TextBox ID="txt_DeviceActivationCode" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Location</td><td><asp:DropDownList ID="drpBaseLocation" runat="server" /></td></tr>
                <tr><td>Attendance Device</td><td>
                    <asp:DropDownList ID="drpIsAttendanceDevice" runat="server">
                        <asp:ListItem Value="1">Yes</asp:ListItem>
                        <asp:ListItem Value="0">No</asp:ListItem>
                    </asp:DropDownList></td></tr>
                <tr><td colspan="2"><asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
                <tr><td colspan="2">
                    <input type="button" value="Save" onclick="return SaveDevice();" />
                    <input type="button" value="Cancel" onclick="window['Flyout1'].Close();" />
                </td></tr>
            </table>
            <asp:HiddenField ID="Hdn_DeviceId" runat="server" Value="0" />
            <asp:HiddenField ID="Hdn_SerialNumber" runat="server" />
            <asp:HiddenField ID="Hdn_DeviceName" runat="server" />
        </fly:Flyout>
    </form>
</body>
</html>
