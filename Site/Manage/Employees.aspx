<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_Employees" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<%@ Register TagPrefix="eb" Namespace="SiteControls" Assembly="eBioServerWeb" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Employees</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        // The detail pages take Id = "sessionid=..&Key=.." packed as URLEncodeDecode.Encode does.
        function Packed(text) {
            return btoa(unescape(encodeURIComponent('sessionid=' + $id('SessionId').value + '&' + text))).replace(/\+/g, '-').replace(/\//g, '_').replace(/=/g, '.');
        }
        function ViewBiometrics(code) { window.location.href = 'EmployeeBiometrics.aspx?Id=' + Packed('EmployeeCode=' + code); return false; }
        // The time periods page takes Id = "EmployeeId=.." packed, without a session id.
        function ViewTimePeriods(id) { window.location.href = 'EmployeeTimePeriods.aspx?Id=' + btoa('EmployeeId=' + id).replace(/\+/g, '-').replace(/\//g, '_').replace(/=/g, '.'); return false; }
        function ViewQR(card) { window.open('EmployeeQR.aspx?Id=' + Packed('EmployeeRFIDNumber=' + card), 'EmployeeQR', 'width=420,height=460'); return false; }
        // Grid dates come as the server's culture writes them; the form takes yyyy-MM-dd.
        function IsoDate(text) {
            var d = new Date(text);
            if (isNaN(d.getTime())) return text;
            function two(n) { return (n < 10 ? '0' : '') + n; }
            return d.getFullYear() + '-' + two(d.getMonth() + 1) + '-' + two(d.getDate());
        }
        function SetSelect(id, value) {
            var list = $id(id);
            for (var i = 0; i < list.options.length; i++) if (list.options[i].value == value) { list.selectedIndex = i; return; }
        }
        // The server reads the form fields, not the grid record: fill them, then run the grid's insert/update.
        function AddEmployee() {
            $id('Hdn_SaveOption').value = 'Employee';
            $id('Hdn_EmployeeId').value = '0';
            var boxes = ['txt_Employeecode', 'txt_employeeName', 'txt_CardNumber', 'txt_Location', 'txt_EmpDevicePassword'];
            for (var i = 0; i < boxes.length; i++) $id(boxes[i]).value = '';
            $id('Txt_GroupId').value = '1';
            $id('txt_ExpiryFrom').value = '2000-01-01';
            $id('txt_ExpiryTo').value = '3000-01-01';
            SetSelect('drpBaseLocation', '0');
            SetSelect('drp_Role', 'Normal User');
            SetSelect('drp_VerificationType', '0');
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function EditEmployee(link) {
            function v(name) { return link.getAttribute('data-' + name); }
            $id('Hdn_SaveOption').value = 'Employee';
            $id('Hdn_EmployeeId').value = v('id');
            $id('txt_Employeecode').value = v('code');
            $id('txt_employeeName').value = v('name');
            $id('txt_CardNumber').value = v('card');
            $id('txt_Location').value = v('location');
            $id('txt_EmpDevicePassword').value = '';
            $id('Txt_GroupId').value = v('group');
            $id('txt_ExpiryFrom').value = IsoDate(v('from'));
            $id('txt_ExpiryTo').value = IsoDate(v('to'));
            SetSelect('drpBaseLocation', v('base'));
            SetSelect('drp_Role', v('role'));
            SetSelect('drp_VerificationType', v('verification'));
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function SaveEmployee() {
            var error = '';
            if ($id('txt_Employeecode').value.replace(/\s/g, '') == '') error = 'Please enter the Employee Code.';
            else if ($id('txt_employeeName').value.replace(/\s/g, '') == '') error = 'Please enter the Employee Name.';
            $id('Lbl_InvalidError').innerHTML = error;
            if (error != '') return false;
            if ($id('Hdn_EmployeeId').value == '0') window['Dg_Employee'].executeInsert({}); else window['Dg_Employee'].executeUpdate({});
            return false;
        }
        function DeleteEmployee(id) {
            if (!confirm('Delete this employee?')) return false;
            $id('Hdn_EmployeeId').value = id;
            window['Dg_Employee'].executeDelete({});
            return false;
        }
        // Access locations: every location (Hdn_Locations, "code,code,") less the allowed ones is available.
        function FillList(list, codes) {
            list.options.length = 0;
            for (var i = 0; i < codes.length; i++) list.options[list.options.length] = new Option(codes[i], codes[i]);
        }
        function EditLocations(link) {
            var allowed = (link.getAttribute('data-location') || '').split(','), all = $id('Hdn_Locations').value.split(','), available = [], kept = [];
            for (var i = 0; i < allowed.length; i++) if (allowed[i] != '') kept.push(allowed[i]);
            for (var i = 0; i < all.length; i++) if (all[i] != '' && kept.indexOf(all[i]) < 0) available.push(all[i]);
            FillList($id('lst_AvailableLocations'), available);
            FillList($id('lst_AllowedLocations'), kept);
            $id('Hdn_EmployeeId').value = link.getAttribute('data-id');
            $id('lblCode').innerHTML = link.getAttribute('data-code');
            $id('lblName').innerHTML = link.getAttribute('data-name');
            $id('Lbl_InvalidError1').innerHTML = '';
            $id('wnd_LocationsDeatils').style.display = 'block';
            return false;
        }
        function MoveLocations(fromId, toId, all) {
            var from = $id(fromId), to = $id(toId);
            for (var i = 0; i < from.options.length; i++) {
                if (all || from.options[i].selected) { to.options[to.options.length] = new Option(from.options[i].text, from.options[i].value); from.remove(i); i--; }
            }
        }
        // Hdn_SelectedLocations is "code,code,": the server drops the last character.
        function SaveLocations() {
            var allowed = $id('lst_AllowedLocations'), codes = '';
            for (var i = 0; i < allowed.options.length; i++) codes += allowed.options[i].value + ',';
            $id('Hdn_SelectedLocations').value = codes;
            $id('Hdn_SaveOption').value = 'Locations';
            $id('lst_AvailableLocations').selectedIndex = -1;
            allowed.options.length = 0;
            window['Dg_Employee'].executeUpdate({});
            return false;
        }
        // The page binds the grid before it saves: after a save has been reported, load the list afresh.
        window.addEventListener('load', function () { if (document.querySelector('.grid-message')) window.location.replace(window.location.href); });
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <eb:SessionValueField ID="SessionId" runat="server" Key="SessionID" />
        <h3>Employees</h3>
        <asp:Label ID="lblError" runat="server" />
        <div>
            Location <asp:DropDownList ID="drpLocation" runat="server" />
            <asp:Button ID="btnGo" runat="server" Text="Go" />
            <asp:HiddenField ID="hidSourceID" runat="server" />
        </div>
        <obout:Grid ID="Dg_Employee" runat="server" PageSize="50" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnDeleteCommand="DeleteRecord">
            <Columns>
                <obout:Column ID="Id" DataField="EmployeeId" HeaderText="Id" Width="50" />
                <obout:Column ID="EmployeeCode" DataField="EmployeeCode" HeaderText="Code" Width="100" />
                <obout:Column ID="EmployeeName" DataField="EmployeeName" HeaderText="Name" Width="180" />
                <obout:Column DataField="AttendanceLocation" HeaderText="Base Location" Width="110" />
                <obout:Column DataField="Location" HeaderText="Access Locations" Width="150" />
                <obout:Column DataField="EmployeeRFIDNumber" HeaderText="Card" Width="90" />
                <obout:Column DataField="Role" HeaderText="Role" Width="90" />
                <obout:Column DataField="VerificationTypeName" HeaderText="Verification" Width="110" />
                <obout:Column ID="Column2" HeaderText="Locations" TemplateId="tplLocations" Width="70" />
                <obout:Column ID="Column1" HeaderText="Biometrics" TemplateId="tplViewEmployeeBiometricsBtn" Width="70" />
                <obout:Column ID="Column3" HeaderText="QR" TemplateId="tplViewQR" Width="40" />
                <obout:Column HeaderText="Time Periods" TemplateId="tplTimePeriods" Width="70" />
                <obout:Column HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="50" />
                <obout:Column HeaderText="Delete" TemplateId="tplDeleteBtn" Width="50" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" data-id="<%# Eval("EmployeeId") %>" data-code="<%# Eval("EmployeeCode") %>" data-name="<%# Eval("EmployeeName") %>" data-base="<%# Eval("AttendanceLocationId") %>" data-card="<%# Eval("EmployeeRFIDNumber") %>" data-location="<%# Eval("Location") %>" data-role="<%# Eval("Role") %>" data-verification="<%# Eval("VerificationType") %>" data-from="<%# Eval("ExpiryFrom") %>" data-to="<%# Eval("ExpiryTo") %>" data-group="<%# Eval("GroupId") %>" onclick="EditEmployee(this);return false;">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#" onclick="AddEmployee();return false;">Add</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" onclick="return DeleteEmployee('<%# Eval("EmployeeId") %>');">Delete</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplViewEmployeeBiometricsBtn" runat="server"><Template><a href="#" onclick="return ViewBiometrics('<%# Eval("EmployeeCode") %>');">View</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplViewQR" runat="server"><Template><a href="#" onclick="return ViewQR('<%# Eval("EmployeeRFIDNumber") %>');">QR</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplTimePeriods" runat="server"><Template><a href="#" onclick="return ViewTimePeriods('<%# Eval("EmployeeId") %>');">Time Periods</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplLocations" runat="server"><Template><a href="#" data-id="<%# Eval("EmployeeId") %>" data-code="<%# Eval("EmployeeCode") %>" data-name="<%# Eval("EmployeeName") %>" data-location="<%# Eval("Location") %>" onclick="return EditLocations(this);">Locations</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server">
            <table>
                <tr><td>Code</td><td><asp:TextBox ID="txt_Employeecode" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Name</td><td><asp:TextBox ID="txt_employeeName" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Base Location</td><td><asp:DropDownList ID="drpBaseLocation" runat="server" /></td></tr>
                <tr><td>Access Locations</td><td><asp:TextBox ID="txt_Location" runat="server" MaxLength="2000" /> (codes, comma-separated)</td></tr>
                <tr><td>Card Number</td><td><asp:TextBox ID="txt_CardNumber" runat="server" MaxLength="100" /></td></tr>
                <tr><td>Device Password</td><td><asp:TextBox ID="txt_EmpDevicePassword" runat="server" MaxLength="100" /> (blank keeps the stored one)</td></tr>
                <tr><td>Role</td><td>
                    <asp:DropDownList ID="drp_Role" runat="server">
                        <asp:ListItem Value="Normal User">Normal User</asp:ListItem>
                        <asp:ListItem Value="Admin User">Admin User</asp:ListItem>
                    </asp:DropDownList></td></tr>
                <tr><td>Verification</td><td>
                    <asp:DropDownList ID="drp_VerificationType" runat="server">
                        <asp:ListItem Value="0">Any (Device Default)</asp:ListItem>
                        <asp:ListItem Value="-1">Group Verification</asp:ListItem>
                        <asp:ListItem Value="1">Fingerprint</asp:ListItem>
                        <asp:ListItem Value="2">User ID</asp:ListItem>
                        <asp:ListItem Value="3">Password</asp:ListItem>
                        <asp:ListItem Value="4">Card</asp:ListItem>
                        <asp:ListItem Value="15">Face</asp:ListItem>
                    </asp:DropDownList></td></tr>
                <tr><td>Group Id</td><td><asp:TextBox ID="Txt_GroupId" runat="server" MaxLength="25" Text="1" /></td></tr>
                <tr><td>Expiry From</td><td><asp:TextBox ID="txt_ExpiryFrom" runat="server" Text="2000-01-01" /> (yyyy-MM-dd)</td></tr>
                <tr><td>Expiry To</td><td><asp:TextBox ID="txt_ExpiryTo" runat="server" Text="3000-01-01" /> (yyyy-MM-dd)</td></tr>
                <tr><td colspan="2"><asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
                <tr><td colspan="2">
                    <input type="button" value="Save" onclick="return SaveEmployee();" />
                    <input type="button" value="Cancel" onclick="window['Flyout1'].Close();" />
                </td></tr>
            </table>
        </fly:Flyout>
        <owd:Window ID="wnd_LocationsDeatils" runat="server" Title="Access Locations">
            <div><asp:Label ID="lblCode" runat="server" /> &nbsp; <asp:Label ID="lblName" runat="server" /></div>
            <table>
                <tr>
                    <td>Available<br /><select id="lst_AvailableLocations" multiple="multiple" size="8" style="width:150px"></select></td>
                    <td>
                        <input type="button" id="btn_next" runat="server" value="&gt;" onclick="MoveLocations('lst_AvailableLocations', 'lst_AllowedLocations', false);" /><br />
                        <input type="button" id="btn_NextAll" runat="server" value="&gt;&gt;" onclick="MoveLocations('lst_AvailableLocations', 'lst_AllowedLocations', true);" /><br />
                        <input type="button" id="btn_Previous" runat="server" value="&lt;" onclick="MoveLocations('lst_AllowedLocations', 'lst_AvailableLocations', false);" /><br />
                        <input type="button" id="btn_PreviousAll" runat="server" value="&lt;&lt;" onclick="MoveLocations('lst_AllowedLocations', 'lst_AvailableLocations', true);" />
                    </td>
                    <td>Allowed<br /><select id="lst_AllowedLocations" multiple="multiple" size="8" style="width:150px"></select></td>
                </tr>
            </table>
            <asp:Label ID="Lbl_InvalidError1" runat="server" ForeColor="Red" />
            <div>
                <input type="button" value="Save" onclick="return SaveLocations();" />
                <input type="button" value="Cancel" onclick="document.getElementById('wnd_LocationsDeatils').style.display = 'none';" />
            </div>
        </owd:Window>
        <asp:HiddenField ID="Hdn_EmployeeId" runat="server" Value="0" />
        <asp:HiddenField ID="Hdn_SaveOption" runat="server" Value="Employee" />
        <asp:HiddenField ID="Hdn_Locations" runat="server" />
        <asp:HiddenField ID="Hdn_SelectedLocations" runat="server" />
    </form>
</body>
</html>
