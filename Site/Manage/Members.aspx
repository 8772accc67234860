<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_Members" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<%@ Register TagPrefix="eb" Namespace="SiteControls" Assembly="eBioServerWeb" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Members</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        // The biometrics page takes Id = "sessionid=..&EmployeeCode=.." packed as URLEncodeDecode.Encode does.
        function ViewBiometrics(code) {
            var packed = btoa(unescape(encodeURIComponent('sessionid=' + $id('SessionId').value + '&EmployeeCode=' + code))).replace(/\+/g, '-').replace(/\//g, '_').replace(/=/g, '.');
            window.location.href = 'MemberBiometrics.aspx?Id=' + packed;
            return false;
        }
        function SetSelect(id, value) {
            var list = $id(id);
            for (var i = 0; i < list.options.length; i++) if (list.options[i].value == value) { list.selectedIndex = i; return; }
        }
        // The server reads the form fields, not the grid record: fill them, then run the grid's insert/update.
        function AddMember() {
            $id('Hdn_MemberId').value = '0';
            var boxes = ['txt_Membercode', 'txt_MemberName', 'txt_CardNumber', 'txt_EmpDevicePassword'];
            for (var i = 0; i < boxes.length; i++) $id(boxes[i]).value = '';
            if (!$id('txt_Location').disabled) $id('txt_Location').value = '';
            $id('Txt_GroupId').value = '1';
            $id('txt_ExpiryFrom').value = '2000-01-01';
            $id('txt_ExpiryTo').value = '3000-01-01';
            SetSelect('drp_Role', 'Normal User');
            SetSelect('drp_VerificationType', '0');
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function EditMember(link) {
            function v(name) { return link.getAttribute('data-' + name); }
            $id('Hdn_MemberId').value = v('id');
            $id('txt_Membercode').value = v('code');
            $id('txt_MemberName').value = v('name');
            $id('txt_CardNumber').value = v('card');
            if (!$id('txt_Location').disabled) $id('txt_Location').value = v('location');
            $id('txt_EmpDevicePassword').value = '';
            $id('Txt_GroupId').value = v('group');
            $id('txt_ExpiryFrom').value = v('from');
            $id('txt_ExpiryTo').value = v('to');
            SetSelect('drp_Role', v('role'));
            SetSelect('drp_VerificationType', v('verification'));
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function SaveMember() {
            var error = '';
            if ($id('txt_Membercode').value.replace(/\s/g, '') == '') error = 'Please enter the Member Code.';
            else if ($id('txt_MemberName').value.replace(/\s/g, '') == '') error = 'Please enter the Member Name.';
            $id('Lbl_InvalidError').innerHTML = error;
            if (error != '') return false;
            if ($id('Hdn_MemberId').value == '0') window['Dg_Member'].executeInsert({}); else window['Dg_Member'].executeUpdate({});
            return false;
        }
        function DeleteMember(id) {
            if (!confirm('Delete this member?')) return false;
            $id('Hdn_MemberId').value = id;
            window['Dg_Member'].executeDelete({});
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
        <h3>Members</h3>
        <asp:Label ID="lblError" runat="server" />
        <obout:Grid ID="Dg_Member" runat="server" PageSize="50" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnDeleteCommand="DeleteRecord">
            <Columns>
                <obout:Column ID="Id" DataField="MemberId" HeaderText="Id" Width="50" />
                <obout:Column ID="MemberCode" DataField="MemberCode" HeaderText="Code" Width="100" />
                <obout:Column ID="MemberName" DataField="MemberName" HeaderText="Name" Width="180" />
                <obout:Column DataField="Location" HeaderText="Location" Width="110" />
                <obout:Column DataField="MemberRFIDNumber" HeaderText="Card" Width="90" />
                <obout:Column DataField="Role" HeaderText="Role" Width="90" />
                <obout:Column DataField="VerificationTypeName" HeaderText="Verification" Width="110" />
                <obout:Column DataField="ExpiryFrom" HeaderText="Expiry From" Width="90" />
                <obout:Column DataField="ExpiryTo" HeaderText="Expiry To" Width="90" />
                <obout:Column ID="Column3" HeaderText="Biometrics" TemplateId="tplViewMemberBiometricsBtn" Width="70" />
                <obout:Column ID="Column2" HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="50" />
                <obout:Column HeaderText="Delete" TemplateId="tplDeleteBtn" Width="50" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" data-id="<%# Eval("MemberId") %>" data-code="<%# Eval("MemberCode") %>" data-name="<%# Eval("MemberName") %>" data-card="<%# Eval("MemberRFIDNumber") %>" data-location="<%# Eval("Location") %>" data-role="<%# Eval("Role") %>" data-verification="<%# Eval("VerificationType") %>" data-from="<%# Eval("ExpiryFrom") %>" data-to="<%# Eval("ExpiryTo") %>" data-group="<%# Eval("GroupId") %>" onclick="EditMember(this);return false;">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#" onclick="AddMember();return false;">Add</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" onclick="return DeleteMember('<%# Eval("MemberId") %>');">Delete</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplViewMemberBiometricsBtn" runat="server"><Template><a href="#" onclick="return ViewBiometrics('<%# Eval("MemberCode") %>');">View</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server">
            <table>
                <tr><td>Code</td><td><asp:TextBox ID="txt_Membercode" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Name</td><td><asp:TextBox ID="txt_MemberName" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Location</td><td><asp:TextBox ID="txt_Location" runat="server" MaxLength="250" /></td></tr>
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
                    <input type="button" value="Save" onclick="return SaveMember();" />
                    <input type="button" value="Cancel" onclick="window['Flyout1'].Close();" />
                </td></tr>
            </table>
            <asp:HiddenField ID="Hdn_MemberId" runat="server" Value="0" />
        </fly:Flyout>
    </form>
</body>
</html>
