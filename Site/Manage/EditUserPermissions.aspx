<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_EditUserPermissions" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Edit User</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        function TreeBoxes() { return $id('div_Edittree').querySelectorAll('input[type=checkbox]'); }
        // Ticks the tree's boxes named in Hdn_EditPermissionsId.
        function SelectPermissions() {
            var names = ',' + $id('Hdn_EditPermissionsId').value + ',', boxes = TreeBoxes();
            for (var i = 0; i < boxes.length; i++) if (boxes[i].name && names.indexOf(',' + boxes[i].name + ',') >= 0) boxes[i].checked = true;
        }
        function SelectAllPermissions(on) {
            var boxes = TreeBoxes();
            for (var i = 0; i < boxes.length; i++) boxes[i].checked = on;
        }
        function SelectAllLocations(on) {
            var list = $id('lst_Locations');
            for (var i = 0; i < list.options.length; i++) list.options[i].selected = on;
        }
        // The server strips Session("rnumb") (Hdn_EditLoginPassword) from the front of the
        // password and base64-decodes the rest; names end with the separator it cuts off.
        function PrepareSave() {
            var box = $id('txt_EditPassword');
            if (box.value != '') box.value = $id('Hdn_EditLoginPassword').value + btoa(unescape(encodeURIComponent(box.value)));
            var names = [], boxes = TreeBoxes();
            for (var i = 0; i < boxes.length; i++) if (boxes[i].checked && boxes[i].name) names.push(boxes[i].name);
            $id('Hdn_EditPermissionsId').value = names.join(',');
            var list = $id('lst_Locations'), ids = [], locs = '';
            for (var j = 0; j < list.options.length; j++) if (list.options[j].selected) { ids.push(list.options[j].value); locs += list.options[j].text + ','; }
            $id('Hdn_LocationsId').value = ids.join(',');
            $id('Hdn_LocationsName').value = locs;
            return true;
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Edit User</h3>
        <table>
            <tr><td>Login Name</td><td><asp:TextBox ID="txt_EditLogin" runat="server" MaxLength="100" /></td></tr>
            <tr><td>Password</td><td><asp:TextBox ID="txt_EditPassword" runat="server" TextMode="Password" /> (leave empty to keep)</td></tr>
            <tr><td>Role</td><td><asp:TextBox ID="txt_EditRoleName" runat="server" MaxLength="100" /></td></tr>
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
                <div id="div_Edittree" runat="server"><asp:Literal ID="EditTreeview" runat="server" /></div>
                <select id="lst_EditPermissions" runat="server" style="display:none"></select>
                <asp:HyperLink ID="lnk_EditPermissionsSelectAll" runat="server" NavigateUrl="javascript:SelectAllPermissions(true);" Text="Select All" />
                <asp:HyperLink ID="lnk_EditPermissionsDeSelectAll" runat="server" NavigateUrl="javascript:SelectAllPermissions(false);" Text="Deselect All" />
            </td></tr>
            <tr><td></td><td><asp:CheckBox ID="chkStrongPassword" runat="server" Text="Strong Password" /></td></tr>
            <tr><td></td><td><asp:CheckBox ID="chkBlockInvalidLogin" runat="server" Text="Block on invalid login" /></td></tr>
            <tr><td></td><td><asp:Button ID="btnSave" runat="server" Text="Save" OnClientClick="return PrepareSave();" />
                <input type="button" value="Back" onclick="window.location.href='../Admin/Users2.aspx';" /></td></tr>
        </table>
        <asp:Label ID="Label1" runat="server" ForeColor="Red" />
        <asp:HiddenField ID="Hdn_EditUserId" runat="server" />
        <asp:HiddenField ID="Hdn_EditLoginUserId" runat="server" />
        <asp:HiddenField ID="Hdn_EditPermissionsId" runat="server" />
        <asp:HiddenField ID="Hdn_EditCompaniesId" runat="server" />
        <asp:HiddenField ID="Hdn_EditLoginPassword" runat="server" />
        <asp:HiddenField ID="Hdn_Password" runat="server" />
        <asp:HiddenField ID="Hdn_LocationsId" runat="server" />
        <asp:HiddenField ID="Hdn_LocationsName" runat="server" />
    </form>
</body>
</html>
