<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_DeviceTimePeriods" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Device Time Periods</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        var Days = ['Sunday', 'Monday', 'Tuesday', 'Wednesday', 'Thursday', 'Friday', 'Saturday'];
        // The server reads the form fields, not the grid record: fill them, then run the grid's insert/update.
        function AddTimePeriod() {
            $id('Hdn_Id').value = '0';
            $id('txt_TimePeriodId').value = '';
            $id('txt_Name').value = '';
            for (var i = 0; i < Days.length; i++) $id('txt' + Days[i]).value = '00:00-23:59';
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function EditTimePeriod(link) {
            $id('Hdn_Id').value = link.getAttribute('data-id');
            $id('txt_TimePeriodId').value = link.getAttribute('data-tp');
            $id('txt_Name').value = link.getAttribute('data-name');
            for (var i = 0; i < Days.length; i++) $id('txt' + Days[i]).value = link.getAttribute('data-' + Days[i].toLowerCase());
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function SaveTimePeriod() {
            if ($id('Hdn_Id').value == '0') window['Dg_TimePeriods'].executeInsert({}); else window['Dg_TimePeriods'].executeUpdate({});
            return false;
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Time Periods of the Device</h3>
        <a href="DeviceList.aspx">Devices</a>
        <table><tr><td id="Td1" runat="server">
        <obout:Grid ID="Dg_TimePeriods" runat="server" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnRebind="RebindGrid">
            <Columns>
                <obout:Column ID="Column12" DataField="Id" HeaderText="Id" Width="50" />
                <obout:Column ID="Column1" DataField="TimePeriodId" HeaderText="Time Period" Width="80" />
                <obout:Column ID="Column7" DataField="Name" HeaderText="Name" Width="140" />
                <obout:Column ID="Column6" DataField="Sunday" HeaderText="Sunday" Width="90" />
                <obout:Column ID="Column2" DataField="Monday" HeaderText="Monday" Width="90" />
                <obout:Column ID="Column5" DataField="Tuesday" HeaderText="Tuesday" Width="90" />
                <obout:Column ID="Column8" DataField="Wednesday" HeaderText="Wednesday" Width="90" />
                <obout:Column ID="Column9" DataField="Thursday" HeaderText="Thursday" Width="90" />
                <obout:Column ID="Column10" DataField="Friday" HeaderText="Friday" Width="90" />
                <obout:Column ID="Column11" DataField="Saturday" HeaderText="Saturday" Width="90" />
                <obout:Column ID="Column3" HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" data-id='<%# Eval("Id") %>' data-tp='<%# Eval("TimePeriodId") %>' data-name='<%# Eval("Name") %>' data-sunday='<%# Eval("Sunday") %>' data-monday='<%# Eval("Monday") %>' data-tuesday='<%# Eval("Tuesday") %>' data-wednesday='<%# Eval("Wednesday") %>' data-thursday='<%# Eval("Thursday") %>' data-friday='<%# Eval("Friday") %>' data-saturday='<%# Eval("Saturday") %>' onclick="EditTimePeriod(this);return false;">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#" id="lnkAdd" onclick="AddTimePeriod();return false;">Add</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        </td></tr></table>
        <fly:Flyout ID="Flyout1" runat="server">
            <table>
                <tr><td>Time Period (1-50)</td><td><asp:TextBox ID="txt_TimePeriodId" runat="server" MaxLength="2" /></td></tr>
                <tr><td>Name</td><td><asp:TextBox ID="txt_Name" runat="server" MaxLength="49" /></td></tr>
                <tr><td>Sunday</td><td><asp:TextBox ID="txtSunday" runat="server" MaxLength="11" /> HH:mm-HH:mm</td></tr>
                <tr><td>Monday</td><td><asp:TextBox ID="txtMonday" runat="server" MaxLength="11" /></td></tr>
                <tr><td>Tuesday</td><td><asp:TextBox ID="txtTuesday" runat="server" MaxLength="11" /></td></tr>
                <tr><td>Wednesday</td><td><asp:TextBox ID="txtWednesday" runat="server" MaxLength="11" /></td></tr>
                <tr><td>Thursday</td><td><asp:TextBox ID="txtThursday" runat="server" MaxLength="11" /></td></tr>
                <tr><td>Friday</td><td><asp:TextBox ID="txtFriday" runat="server" MaxLength="11" /></td></tr>
                <tr><td>Saturday</td><td><asp:TextBox ID="txtSaturday" runat="server" MaxLength="11" /></td></tr>
                <tr><td colspan="2"><asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
                <tr><td colspan="2">
                    <input type="button" value="Save" onclick="return SaveTimePeriod();" />
                    <input type="button" value="Cancel" onclick="window['Flyout1'].Close();" />
                </td></tr>
            </table>
            <asp:HiddenField ID="Hdn_Id" runat="server" Value="0" />
            <asp:HiddenField ID="Hdn_DeviceId" runat="server" />
        </fly:Flyout>
    </form>
</body>
</html>
