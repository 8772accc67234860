<%@ Page Language="C#" AutoEventWireup="false" Inherits="Admin_Users2" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<%@ Register TagPrefix="eb" Namespace="SiteControls" Assembly="eBioServerWeb" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>System Users</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        function b64(s) { return btoa(unescape(encodeURIComponent(s))); }
        // The edit page takes "Id=..&sessionid=.." packed as URLEncodeDecode.Encode does.
        function EditUser(id) {
            var packed = b64('Id=' + id + '&sessionid=' + $id('SessionId').value).replace(/\+/g, '-').replace(/\//g, '_').replace(/=/g, '.');
            window.location.href = '../Manage/EditUserPermissions.aspx?Id=' + packed;
        }
        function CheckedPermissions() {
            var names = [];
            var boxes = $id('div_tree').querySelectorAll('input[type=checkbox]');
            for (var i = 0; i < boxes.length; i++) if (boxes[i].checked && boxes[i].name) names.push(boxes[i].name);
            return names.join(',');
        }
        function SelectAllPermissions(on) {
            var boxes = $id('div_tree').querySelectorAll('input[type=checkbox]');
            for (var i = 0; i < boxes.length; i++) boxes[i].checked = on;
        }
        function SelectAllLocations(on) {
            var list = $id('lst_Locations');
            for (var i = 0; i < list.options.length; i++) list.options[i].selected = on;
        }
        // Ids comma-joined; names each followed by the separator the server cuts off.
        function FillLocations() {
            var list = $id('lst_Locations'), ids = [], names = '';
            for (var i = 0; i < list.options.length; i++) if (list.options[i].selected) { ids.push(list.options[i].value); names += list.options[i].text + ','; }
            $id('Hdn_LocationsId').value = ids.join(',');
            $id('Hdn_LocationsName').value = names;
        }
        // The server strips Session("rnumb") from the front and base64-decodes the rest.
        function AddUser() {
            var box = $id('txt_Password');
            $id('Hdn_UserId').value = '0';
            $id('Hdn_Password').value = box.value == '' ? '' : $id('rnumb').value + b64(box.value);
            box.value = '';
            $id('Hdn_PermissionsId').value = CheckedPermissions();
            FillLocations();
            window['grid_SystemUsers'].executeInsert({});
            return false;
        }
        // The grid's Delete link posts the row; the server reads the user from Hdn_UserId.
        window.addEventListener('load', function () {
            var post = window.__doPostBack;
            window.__doPostBack = function (target, arg) {
                if (target == 'grid_SystemUsers' && arg && arg.indexOf('delete:') == 0 && window.event) {
                    var row = window.event.target.closest('tr');
                    if (row) $id('Hdn_UserId').value = row.querySelector('.userid').textContent;
                }
                return post(target, arg);
            };
        });
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="Header1" runat="server" />
        <eb:SessionValueField ID="rnumb" runat="server" Key="rnumb" />
        <eb:SessionValueField ID="SessionId" runat="server" Key="SessionID" />
        <h3>System Users</h3>
        <obout:Grid ID="grid_SystemUsers" runat="server" EnableViewState="false" OnInsertCommand="InsertRecord" OnDeleteCommand="DeleteRecord" OnRebind="RebindGrid">
            <Columns>
                <obout:Column ID="Column0" DataField="UserId" HeaderText="Id" TemplateId="tplUserId" Width="50" />
                <obout:Column ID="Column1" DataField="LoginName" HeaderText="Login Name" Width="150" />
                <obout:Column ID="Column2" DataField="RoleName" HeaderText="Role" Width="150" />
                <obout:Column ID="Column3" DataField="Locations" HeaderText="Locations" Width="200" />
                <obout:Column ID="Column4" HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
                <obout:Column ID="Column6" HeaderText="Delete" AllowDelete="true" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplUserId" runat="server"><Template><span class="userid"><%# Eval("UserId") %></span></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" onclick="EditUser('<%# Eval("UserId") %>');return false;">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template>Delete</Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#AddUserForm">Add</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>

        <a name="AddUserForm"></a>
        <h3>Add User</h3>
        <table>
            <tr><td>Login Name</td><td><asp:TextBox ID="txt_Login" runat="server" MaxLength="100" /></td></tr>
            <tr><td>Password</td><td><asp:TextBox ID="txt_Password" runat="server" TextMode="Password" autocomplete="off" /></td></tr>
            <tr><td>Role</td><td><asp:TextBox ID="txt_RoleName" runat="server" MaxLength="100" /></td></tr>
            <tr><td>Locations</td><td>
                <asp:DropDownList ID="drpAllLocations" runat="server">
                    <asp:ListItem Value="1">All Locations</asp:ListItem>
                    <asp:ListItem Value="0" Selected="True">Selected Locations</asp:ListItem>
                </asp:DropDownList><br />
                <asp:ListBox ID="lst_Locations" runat="server" SelectionMode="Multiple" Rows="5" Width="200px" /><br />
                <asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="javascript:SelectAllLocations(true);" Text="Select All" />
                <asp:HyperLink ID="HyperLink2" runat="server" NavigateUrl="javascript:SelectAllLocations(false);" Text="Clear" />
            </td></tr>
            <tr><td>Permissions</td><td>
                <div id="div_tree" runat="server"><asp:Literal ID="TreeView" runat="server" /></div>
                <select id="lst_Permissions" runat="server" style="display:none"></select>
                <asp:HyperLink ID="lnk_PermissionsSelectAll" runat="server" NavigateUrl="javascript:SelectAllPermissions(true);" Text="Select All" />
                <asp:HyperLink ID="lnk_PermissionsDeSelectAll" runat="server" NavigateUrl="javascript:SelectAllPermissions(false);" Text="Deselect All" />
            </td></tr>
            <tr><td></td><td><asp:CheckBox ID="chkStrongPassword" runat="server" Text="Strong Password" />
                <span id="StrongPasswordHelp">(?)</span></td></tr>
            <tr><td></td><td><asp:CheckBox ID="chkBlockInvalidLogin" runat="server" Text="Block on invalid login" /></td></tr>
            <tr><td></td><td><input type="button" id="btnAddUser" value="Add User" onclick="return AddUser();" /></td></tr>
        </table>
        <fly:Flyout ID="Flyout1" runat="server" AttachTo="StrongPasswordHelp">
            At least 8 characters with an upper case letter, a lower case letter, a digit and a special character, not containing the login name.
        </fly:Flyout>
        <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" />
        <asp:HiddenField ID="Hdn_UserId" runat="server" Value="0" />
        <asp:HiddenField ID="Hdn_Password" runat="server" />
        <asp:HiddenField ID="Hdn_LoginUserId" runat="server" />
        <asp:HiddenField ID="Hdn_PermissionsId" runat="server" />
        <asp:HiddenField ID="Hdn_LocationsId" runat="server" />
        <asp:HiddenField ID="Hdn_LocationsName" runat="server" />
    </form>
</body>
</html>
