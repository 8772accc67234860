<%@ Page Language="C#" AutoEventWireup="false" Inherits="Attendance_Employees" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Attendance Employees</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript" src="attendance.js"></script>
    <script type="text/javascript">
        var Weeks = ['chkFirst', 'chkSecond', 'chkThird', 'chkFourth', 'chkFifth'];
        function SetWeeks(days) { for (var i = 0; i < Weeks.length; i++) $id(Weeks[i]).checked = (',' + days).indexOf(',' + (i + 1) + ',') >= 0; }
        function AddEmployee() {
            var f = ['txt_Employeecode', 'txt_employeeName', 'txt_Department', 'txt_Designation', 'txt_DefaultShiftCode', 'txt_ReportingTo', 'txt_Password'];
            for (var i = 0; i < f.length; i++) SetValue(f[i], '');
            SetValue('drpBaseLocation', '0'); SetValue('drp_WeeklyOff1', 'Sunday'); SetValue('drp_WeeklyOff2', 'None'); SetValue('drp_AttendancePunch', 'No');
            SetValue('drpStatus', 'Working'); SetValue('drpOTApplicable', 'No'); SetWeeks('');
            return OpenForm('Hdn_EmployeeId', '0');
        }
        function EditEmployee(a, id, locationId, weeklyOffDays) {
            var v = RowValues(a);
            SetValue('txt_Employeecode', v['Employee Code']); SetValue('txt_employeeName', v['Employee Name']); SetValue('drpBaseLocation', locationId);
            SetValue('txt_Department', v['Department']); SetValue('txt_Designation', v['Designation']); SetValue('txt_DefaultShiftCode', v['Default Shift']);
            SetValue('txt_ReportingTo', v['Reporting To']); SetValue('drp_WeeklyOff1', v['Weekly Off 1']); SetValue('drp_WeeklyOff2', v['Weekly Off 2']);
            SetValue('drp_AttendancePunch', v['All Punches']); SetValue('drpStatus', v['Work Status']); SetValue('drpOTApplicable', v['Overtime']);
            SetValue('txt_Password', ''); SetWeeks(weeklyOffDays);
            return OpenForm('Hdn_EmployeeId', id);
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Attendance Employees</h3>
        <div class="filter">
            Location <asp:DropDownList ID="drpLocation" runat="server" />
            Status <asp:DropDownList ID="ddlStatus" runat="server"><asp:ListItem Value="">All</asp:ListItem><asp:ListItem>Working</asp:ListItem><asp:ListItem>Resigned</asp:ListItem></asp:DropDownList>
            <asp:Button ID="btlReset" runat="server" Text="Go" />
        </div>
        <asp:HiddenField ID="hidSourceID" runat="server" />
        <obout:Grid ID="Dg_Employee" runat="server" PageSize="25" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnDeleteCommand="DeleteRecord">
            <Columns>
                <obout:Column ID="Id" DataField="EmployeeId" HeaderText="Id" Visible="false" />
                <obout:Column ID="EmployeeCode" DataField="EmployeeCode" HeaderText="Employee Code" Width="100" />
                <obout:Column ID="EmployeeName" DataField="EmployeeName" HeaderText="Employee Name" Width="150" />
                <obout:Column ID="Column2" DataField="AttendanceLocation" HeaderText="Location" Width="100" />
                <obout:Column ID="Column3" DataField="Department" HeaderText="Department" Width="100" />
                <obout:Column DataField="Designation" HeaderText="Designation" Width="100" />
                <obout:Column DataField="DefaultShiftCode" HeaderText="Default Shift" Width="70" />
                <obout:Column DataField="WeeklyOff1" HeaderText="Weekly Off 1" Width="80" />
                <obout:Column DataField="WeeklyOff2" HeaderText="Weekly Off 2" Width="80" />
                <obout:Column DataField="WeeklyOffDays" HeaderText="Weeks" Width="60" />
                <obout:Column DataField="AllPunchConsideration" HeaderText="All Punches" Width="60" />
                <obout:Column DataField="ReportingTo" HeaderText="Reporting To" Width="80" />
                <obout:Column DataField="WorkStatus" HeaderText="Work Status" Width="70" />
                <obout:Column DataField="OverTimeApplicable" HeaderText="Overtime" Width="60" />
                <obout:Column HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
                <obout:Column HeaderText="Delete" TemplateId="tplDeleteBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" onclick="return EditEmployee(this, '<%# Eval("EmployeeId") %>', '<%# Eval("AttendanceLocationId") %>', '<%# Eval("WeeklyOffDays") %>');">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" onclick="return DeleteRecord('Dg_Employee', 'Hdn_EmployeeId', '<%# Eval("EmployeeId") %>');">Delete</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#" onclick="return AddEmployee();">Add</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server" style="background:#fff;border:1px solid #8aa;padding:8px;">
            <table>
                <tr><td>Employee Code</td><td><asp:TextBox ID="txt_Employeecode" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Employee Name</td><td><asp:TextBox ID="txt_employeeName" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Location</td><td><asp:DropDownList ID="drpBaseLocation" runat="server" /></td></tr>
                <tr><td>Department</td><td><asp:TextBox ID="txt_Department" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Designation</td><td><asp:TextBox ID="txt_Designation" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Default Shift Code</td><td><asp:TextBox ID="txt_DefaultShiftCode" runat="server" MaxLength="50" /></td></tr>
                <tr><td>Weekly Off 1</td><td><asp:DropDownList ID="drp_WeeklyOff1" runat="server"><asp:ListItem>None</asp:ListItem><asp:ListItem>Sunday</asp:ListItem><asp:ListItem>Monday</asp:ListItem><asp:ListItem>Tuesday</asp:ListItem><asp:ListItem>Wednesday</asp:ListItem><asp:ListItem>Thursday</asp:ListItem><asp:ListItem>Friday</asp:ListItem><asp:ListItem>Saturday</asp:ListItem></asp:DropDownList></td></tr>
                <tr><td>Weekly Off 2</td><td><asp:DropDownList ID="drp_WeeklyOff2" runat="server"><asp:ListItem>None</asp:ListItem><asp:ListItem>Sunday</asp:ListItem><asp:ListItem>Monday</asp:ListItem><asp:ListItem>Tuesday</asp:ListItem><asp:ListItem>Wednesday</asp:ListItem><asp:ListItem>Thursday</asp:ListItem><asp:ListItem>Friday</asp:ListItem><asp:ListItem>Saturday</asp:ListItem></asp:DropDownList>
                    on weeks <asp:CheckBox ID="chkFirst" runat="server" Text="1" /><asp:CheckBox ID="chkSecond" runat="server" Text="2" /><asp:CheckBox ID="chkThird" runat="server" Text="3" /><asp:CheckBox ID="chkFourth" runat="server" Text="4" /><asp:CheckBox ID="chkFifth" runat="server" Text="5" /></td></tr>
                <tr><td>Consider All Punches</td><td><asp:DropDownList ID="drp_AttendancePunch" runat="server"><asp:ListItem>No</asp:ListItem><asp:ListItem>Yes</asp:ListItem></asp:DropDownList></td></tr>
                <tr><td>Reporting To (Code)</td><td><asp:TextBox ID="txt_ReportingTo" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Work Status</td><td><asp:DropDownList ID="drpStatus" runat="server"><asp:ListItem>Working</asp:ListItem><asp:ListItem>Resigned</asp:ListItem></asp:DropDownList></td></tr>
                <tr><td>Overtime Applicable</td><td><asp:DropDownList ID="drpOTApplicable" runat="server"><asp:ListItem>No</asp:ListItem><asp:ListItem>Yes</asp:ListItem></asp:DropDownList></td></tr>
                <tr><td>Self-service Password</td><td><asp:TextBox ID="txt_Password" runat="server" TextMode="Password" /> (empty keeps it)</td></tr>
                <tr><td></td><td>
                    <asp:HiddenField ID="Hdn_EmployeeId" runat="server" Value="0" />
                    <input type="button" value="Save" onclick="return SaveRecord('Dg_Employee', 'Hdn_EmployeeId');" />
                    <input type="button" value="Cancel" onclick="return CloseForm();" />
                    <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
            </table>
        </fly:Flyout>
    </form>
</body>
</html>
