<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_DeviceGroups" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Device Access Groups</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        function SetSelect(id, value) {
            var list = $id(id);
            for (var i = 0; i < list.options.length; i++) if (list.options[i].value == value) { list.selectedIndex = i; return; }
        }
        // The server reads the form fields, not the grid record: fill them, then run the grid's insert/update.
        function AddGroup() {
            $id('Hdn_Id').value = '0';
            $id('txt_GroupId').value = '';
            $id('txt_Name').value = '';
            $id('txt_TimePeriod1').value = '1';
            $id('txt_TimePeriod2').value = '0';
            $id('txt_TimePeriod3').value = '0';
            SetSelect('drp_VerificationType', '0');
            SetSelect('drp_IsHolidayApplicable', '0');
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function EditGroup(link) {
            function v(name) { return link.getAttribute('data-' + name); }
            $id('Hdn_Id').value = v('id');
            $id('txt_GroupId').value = v('group');
            $id('txt_Name').value = v('name');
            $id('txt_TimePeriod1').value = v('tp1');
            $id('txt_TimePeriod2').value = v('tp2');
            $id('txt_TimePeriod3').value = v('tp3');
            SetSelect('drp_VerificationType', v('verification'));
            SetSelect('drp_IsHolidayApplicable', v('holiday'));
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function SaveGroup() {
            if ($id('Hdn_Id').value == '0') window['Dg_Groups'].executeInsert({}); else window['Dg_Groups'].executeUpdate({});
            return false;
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Access Groups of the Device</h3>
        <a href="DeviceList.aspx">Devices</a>
        <table><tr><td id="Td1" runat="server">
        <obout:Grid ID="Dg_Groups" runat="server" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnRebind="RebindGrid">
            <Columns>
                <obout:Column ID="Column12" DataField="Id" HeaderText="Id" Width="50" />
                <obout:Column ID="Column1" DataField="GroupId" HeaderText="Group" Width="60" />
                <obout:Column ID="Column7" DataField="Name" HeaderText="Name" Width="160" />
                <obout:Column ID="Column5" DataField="VerificationTypeName" HeaderText="Verification" Width="140" />
                <obout:Column ID="Column2" DataField="IsHolidayApplicable" HeaderText="Holidays" Width="70" />
                <obout:Column ID="Column6" DataField="TimePeriod1" HeaderText="Time Period 1" Width="90" />
                <obout:Column ID="Column8" DataField="TimePeriod2" HeaderText="Time Period 2" Width="90" />
                <obout:Column ID="Column9" DataField="TimePeriod3" HeaderText="Time Period 3" Width="90" />
                <obout:Column ID="Column3" HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" data-id='<%# Eval("Id") %>' data-group='<%# Eval("GroupId") %>' data-name='<%# Eval("Name") %>' data-verification='<%# Eval("VerificationCode") %>' data-holiday='<%# Eval("IsHolidayApplicable") %>' data-tp1='<%# Eval("TimePeriod1") %>' data-tp2='<%# Eval("TimePeriod2") %>' data-tp3='<%# Eval("TimePeriod3") %>' onclick="EditGroup(this);return false;">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#" id="lnkAdd" onclick="AddGroup();return false;">Add</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        </td></tr></table>
        <fly:Flyout ID="Flyout1" runat="server">
            <table>
                <tr><td>Group Id (1-99)</td><td><asp:TextBox ID="txt_GroupId" runat="server" MaxLength="2" /></td></tr>
                <tr><td>Name</td><td><asp:TextBox ID="txt_Name" runat="server" MaxLength="49" /></td></tr>
                <tr><td>Verification</td><td>
                    <asp:DropDownList ID="drp_VerificationType" runat="server">
                        <asp:ListItem Value="0">Any (Device Default)</asp:ListItem>
                        <asp:ListItem Value="1">Fingerprint</asp:ListItem>
                        <asp:ListItem Value="2">User ID</asp:ListItem>
                        <asp:ListItem Value="3">Password</asp:ListItem>
                        <asp:ListItem Value="4">Card</asp:ListItem>
                        <asp:ListItem Value="15">Face</asp:ListItem>
                    </asp:DropDownList></td></tr>
                <tr><td>Holidays apply</td><td>
                    <asp:DropDownList ID="drp_IsHolidayApplicable" runat="server">
                        <asp:ListItem Value="0">No</asp:ListItem>
                        <asp:ListItem Value="1">Yes</asp:ListItem>
                    </asp:DropDownList></td></tr>
                <tr><td>Time Period 1 (0-50)</td><td><asp:TextBox ID="txt_TimePeriod1" runat="server" MaxLength="2" /></td></tr>
                <tr><td>Time Period 2 (0-50)</td><td><asp:TextBox ID="txt_TimePeriod2" runat="server" MaxLength="2" /></td></tr>
                <tr><td>Time Period 3 (0-50)</td><td><asp:TextBox ID="txt_TimePeriod3" runat="server" MaxLength="2" /></td></tr>
                <tr><td colspan="2"><asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
                <tr><td colspan="2">
                    <input type="button" value="Save" onclick="return SaveGroup();" />
                    <input type="button" value="Cancel" onclick="window['Flyout1'].Close();" />
                </td></tr>
            </table>
            <asp:HiddenField ID="Hdn_Id" runat="server" Value="0" />
            <asp:HiddenField ID="Hdn_DeviceId" runat="server" />
        </fly:Flyout>
    </form>
</body>
</html>
