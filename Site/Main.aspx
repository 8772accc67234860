<%@ Page Language="C#" AutoEventWireup="false" Inherits="Main" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>eBioServer</title>
    <link rel="stylesheet" href="Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <oem:EasyMenu ID="EasymenuMain" runat="server">
            <oem:MenuItem ID="MenuItem4" runat="server" Text="Dashboard" NavigateUrl="Dashboard.aspx" Target="content" />
            <oem:MenuSeparator ID="MenuSeparator4" runat="server" />
            <oem:MenuItem ID="DeviceManagement" runat="server" Text="Access Control" />
            <oem:MenuSeparator ID="MenuSeparatorAttendance1" runat="server" />
            <oem:MenuItem ID="MenuAttendanceManagement" runat="server" Text="Attendance" />
            <oem:MenuSeparator ID="MenuSeparator8" runat="server" />
            <oem:MenuItem ID="MenuPayrollManagement" runat="server" Text="Payroll" />
            <oem:MenuSeparator ID="MenuSeparator7" runat="server" />
            <oem:MenuItem ID="MenuVisitorManagement" runat="server" Text="Visitors" />
            <oem:MenuSeparator ID="MenuSeparatorAttendance2" runat="server" />
            <oem:MenuItem ID="MenuReports" runat="server" Text="Reports" />
            <oem:MenuSeparator ID="MenuSeparator2" runat="server" />
            <oem:MenuItem ID="Utilities" runat="server" Text="Utilities" />
            <oem:MenuSeparator ID="MenuSeparator6" runat="server" />
            <oem:MenuItem ID="MenuAdmin" runat="server" Text="Admin" />
            <oem:MenuSeparator ID="MenuSeparator27" runat="server" />
            <oem:MenuItem ID="Admin_ChangePassword" runat="server" Text="Change Password" NavigateUrl="Admin/ChangePassword.aspx" Target="content" />
            <oem:MenuSeparator ID="MenuSeparator1" runat="server" />
            <oem:MenuItem ID="MenuItem3" runat="server" Text="About" NavigateUrl="AboutUs.aspx" Target="content" />
            <oem:MenuSeparator ID="MenuSeparator5" runat="server" />
            <oem:MenuItem ID="LogOff1" runat="server" Text="Log Off" NavigateUrl="LogOut.aspx" Target="_top" />
            <oem:MenuSeparator ID="MenuSeparator3" runat="server" />
        </oem:EasyMenu>
        <oem:EasyMenu ID="Easymenu4" runat="server" AttachTo="DeviceManagement">
            <oem:MenuItem ID="MenuItem40" runat="server" Text="Locations" NavigateUrl="Manage/Locations.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem2" runat="server" Text="Employees" NavigateUrl="Manage/Employees.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem17" runat="server" Text="Members" NavigateUrl="Manage/Members.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem74" runat="server" Text="Devices" NavigateUrl="Manage/DeviceList.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem19" runat="server" Text="Device Commands" NavigateUrl="Manage/DeviceCommands.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem7" runat="server" Text="Device Logs" NavigateUrl="Manage/DeviceLogs.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem46" runat="server" Text="Illegal Device Logs" NavigateUrl="Manage/DeviceLogsillegal.aspx" Target="content" />
            <oem:MenuItem runat="server" Text="Device Operation Logs" NavigateUrl="Manage/DeviceOPLogs.aspx" Target="content" />
        </oem:EasyMenu>
        <oem:EasyMenu ID="EasymenuAttendance" runat="server" AttachTo="MenuAttendanceManagement">
            <oem:MenuItem ID="MenuItem8" runat="server" Text="Company Settings" NavigateUrl="Attendance/Company.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem18" runat="server" Text="Employees" NavigateUrl="Attendance/Employees.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem10" runat="server" Text="Holidays" NavigateUrl="Attendance/Holidays.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem11" runat="server" Text="Shift Types" NavigateUrl="Attendance/Shifts.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem12" runat="server" Text="Shift Schedule" NavigateUrl="Attendance/ShiftSchedule.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem13" runat="server" Text="Period Settings" NavigateUrl="Attendance/PeriodSettings.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem38" runat="server" Text="Leaves" NavigateUrl="Attendance/Leaves.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem14" runat="server" Text="Out Duties" NavigateUrl="Attendance/ODs.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem15" runat="server" Text="Comp Offs" NavigateUrl="Attendance/CompOffs.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem27" runat="server" Text="Select Location" NavigateUrl="Attendance/SelectLocation.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem9" runat="server" Text="Attendance Register" NavigateUrl="Attendance/../Reports/AttendanceRegister.aspx" Target="content" />
        </oem:EasyMenu>
        <oem:EasyMenu ID="Easymenu3" runat="server" AttachTo="MenuPayrollManagement">
            <oem:MenuItem ID="MenuItem47" runat="server" Text="Pay Components" NavigateUrl="Payroll/PayComponents.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem52" runat="server" Text="Salary Structures" NavigateUrl="Payroll/SalaryStructures.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem48" runat="server" Text="Pay Cycles" NavigateUrl="Payroll/PayCycles.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem50" runat="server" Text="Export Salary Structures" NavigateUrl="Payroll/ExportSalaryStructures.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem51" runat="server" Text="Export Payslips" NavigateUrl="Payroll/ExportPayslips.aspx" Target="content" />
        </oem:EasyMenu>
        <oem:EasyMenu ID="Easymenu1" runat="server" AttachTo="MenuVisitorManagement">
            <oem:MenuItem ID="MenuItem42" runat="server" Text="Visitor Logs" NavigateUrl="Visitor/VisitorLogs.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem43" runat="server" Text="Visitor Cards" NavigateUrl="Visitor/VisitorCards.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem44" runat="server" Text="Visitor Desks" NavigateUrl="Visitor/VisitorDesks.aspx" Target="content" />
        </oem:EasyMenu>
        <oem:EasyMenu ID="EasymenuReports" runat="server" AttachTo="MenuReports">
            <oem:MenuItem ID="MenuItem16" runat="server" Text="Daily Attendance" NavigateUrl="Reports/DailyAttendance.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem21" runat="server" Text="Monthly Attendance" NavigateUrl="Reports/Monthly_Attendance.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem23" runat="server" Text="Period Wise" NavigateUrl="Reports/PeriodWise.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem24" runat="server" Text="Attendance Register" NavigateUrl="Reports/AttendanceRegister.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem28" runat="server" Text="Punch Record" NavigateUrl="Reports/PunchRecord.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem29" runat="server" Text="Leave Record" NavigateUrl="Reports/LeaveRecord.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem30" runat="server" Text="Leave Summary" NavigateUrl="Reports/LeaveSummary.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem39" runat="server" Text="Out Duty Record" NavigateUrl="Reports/OutDutyRecord.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem31" runat="server" Text="Comp Off Record" NavigateUrl="Reports/CompOffRecord.aspx" Target="content" />
            <oem:MenuItem runat="server" Text="Payslips" NavigateUrl="Reports/Payslips.aspx" Target="content" />
        </oem:EasyMenu>
        <oem:EasyMenu ID="Easymenu5" runat="server" AttachTo="Utilities">
            <oem:MenuItem ID="MenuItem20" runat="server" Text="Import Employees" NavigateUrl="Utilities/ImportEmployees.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem22" runat="server" Text="Export Employees" NavigateUrl="Utilities/ExportEmployees.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem32" runat="server" Text="Import Attendance Employees" NavigateUrl="Utilities/ImportAttendanceEmployees.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem33" runat="server" Text="Export Attendance Employees" NavigateUrl="Utilities/ExportAttendanceEmployees.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem34" runat="server" Text="Import Shift Schedule" NavigateUrl="Utilities/ImportEmployeesShiftSchedule.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem35" runat="server" Text="Import Leave Limits" NavigateUrl="Utilities/ImportLeaveLimits.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem37" runat="server" Text="Export Leave Limits" NavigateUrl="Utilities/ExportLeaveLimits.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem36" runat="server" Text="Import Devices" NavigateUrl="Utilities/ImportDevices.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem25" runat="server" Text="Export Devices" NavigateUrl="Utilities/ExportDevices.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem5" runat="server" Text="Export Logs" NavigateUrl="Utilities/ExportLogs.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem6" runat="server" Text="Parallel Data Export" NavigateUrl="Utilities/ParallelDataExport.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem77" runat="server" Text="Webhook" NavigateUrl="Utilities/Webhook.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem41" runat="server" Text="Employee Self Service" NavigateUrl="Utilities/../ess/Default.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem53" runat="server" Text="Visitor Desk" NavigateUrl="Utilities/../vms/Default.aspx" Target="content" />
        </oem:EasyMenu>
        <oem:EasyMenu ID="Easymenu2" runat="server" AttachTo="MenuAdmin">
            <oem:MenuItem ID="MenuItem1" runat="server" Text="Users" NavigateUrl="Admin/Users2.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem45" runat="server" Text="Database Settings" NavigateUrl="Admin/DatabaseSettings.aspx" Target="content" />
            <oem:MenuItem ID="MenuItem26" runat="server" Text="API Settings" NavigateUrl="Admin/APISettings.aspx" Target="content" />
        </oem:EasyMenu>
        <oem:EasyMenu ID="Easymenu9" runat="server" />
        <owd:Window ID="mySessionTimeOutWindow" runat="server" Title="Session">
            <asp:Label ID="lblSession" runat="server" Text="Your session has timed out. Please log in again." />
        </owd:Window>
        <owd:Window ID="PasswordExpiryEindow" runat="server" Title="Password">
            <asp:Label ID="lblPasswordMsg" runat="server" />
        </owd:Window>
        <iframe name="content" class="content" src="Dashboard.aspx"></iframe>
    </form>
</body>
</html>
