Imports System.Globalization
Imports System.Text.RegularExpressions
Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Manage
Imports Xunit

''' <summary>
''' Employee self-service (ess/): each test makes a manager (code prefix & "M", password "mpass")
''' and an employee reporting to it (prefix & "E", "epass") and uses the site as they would.
''' </summary>
<Collection("Site")>
Public Class SelfServiceTests
    ''' <summary>
    ''' The one site started by the "Site" collection fixture. Every test shares its database, so
    ''' each test works under its own code prefix (SSA, SSB, ...) to keep its employees and rows
    ''' apart from the others'.
    ''' </summary>
    Private ReadOnly Site As SiteFixture
    ''' <summary>
    ''' Read once, when the class is first used. Dates such as Y &amp; "-10-13" then fall in the
    ''' year the pages list by default.
    ''' </summary>
    Private Shared ReadOnly Y As Integer = Now.Year
    ''' <summary>
    ''' ISO form in the invariant culture, so the SQL date literals built from it read the same on
    ''' any machine. The punches are dated today because the dashboard and the punches page show
    ''' today.
    ''' </summary>
    Private Shared ReadOnly Today As String = Now.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)

    Public Sub New(site As SiteFixture)
        Me.Site = site
    End Sub

    ''' <summary>The manager and its employee, on a 09:00-18:00 shift at location SSLOC; returns the location's Id.</summary>
    Private Shared Function Team(prefix As String) As Integer
        ' INSERT IGNORE keeps setup repeatable: the first test to run creates the shared location
        ' and the SSDAY shift, and later tests leave the existing rows as they are.
        DatabaseConnection.Execute("INSERT IGNORE INTO locations (Code, Description) VALUES ('SSLOC', 'Self service')")
        DatabaseConnection.Execute("INSERT IGNORE INTO shifttypes (Code, BeginTime, EndTime, FullDayDuration, PunchBeginBefore, PunchEndAfter) VALUES ('SSDAY', '09:00', '18:00', '08:00', '02:00', '04:00')")
        ' The Id is looked up by code because the insert above may have added nothing.
        Dim loc As Integer = CInt(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = 'SSLOC'"))
        ' Each row holds the code suffix, the name suffix, the password and the reporting-to code.
        ' The manager comes first, with no manager of its own, so it already exists when the
        ' employee names it. For prefix "SSA" this gives SSAM "SSA Manager" and SSAE "SSA
        ' Employee", who reports to SSAM.
        For Each p In {New String() {"M", "Manager", "mpass", ""}, New String() {"E", "Employee", "epass", prefix & "M"}}
            Dim err As New ErrorObj()
            EmployeeManagement.AddUpdateEmployeeForAttendance(New Employee With {.EmployeeCode = prefix & p(0), .EmployeeName = prefix & " " & p(1), .AttendanceLocationId = loc,
                .DefaultShiftCode = "SSDAY", .WeeklyOff1 = "None", .ReportingTo = p(3), .Password = p(2)}, False, "", "1", err, False)
            ' An empty message is how the library reports success. Checking after each employee
            ' makes a setup failure fail the test at once.
            Assert.Equal("", err.Message)
        Next
        Return loc
    End Function

    ''' <summary>Punches of the employee today at 09:00 (in) and 17:00 (out) at device SSDEV: on time, an hour early out.</summary>
    Private Shared Sub Punches(code As String, loc As Integer)
        ' The device belongs to the team's location. Every test passes SSLOC here, so the row kept
        ' by INSERT IGNORE always carries that location.
        DatabaseConnection.Execute("INSERT IGNORE INTO devices (DeviceName, SerialNumber, LocationId) VALUES ('SSDEV', 'SS-SN-1', @p0)", loc)
        ' The times are appended to Today, giving "yyyy-MM-dd 09:00:00". An out at 17:00 is an
        ' hour before the shift's 18:00 end.
        For Each p In {New String() {" 09:00:00", "IN"}, New String() {" 17:00:00", "OUT"}}
            ' The device is resolved by its serial inside the statement. Verification type 1 is
            ' what the punches page is expected to show as Fingerprint.
            DatabaseConnection.Execute("INSERT IGNORE INTO devicelogs (DeviceId, EmployeeCode, LogDate, DownloadDate, Direction, VerificationType) " &
                "VALUES ((SELECT DeviceId FROM devices WHERE SerialNumber = 'SS-SN-1'), @p0, @p1, NOW(), @p2, 1)", code, Today & p(0), p(1))
        Next
    End Sub

    ''' <summary>
    ''' A new Browser has its own cookie container and therefore its own session. This lets a
    ''' manager and an employee be signed in at the same time. The returned browser sits on the page
    ''' the login led to: the dashboard on success, Default.aspx on failure.
    ''' </summary>
    Private Function SignIn(code As String, password As String) As Browser
        Dim b As New Browser(Site)
        ' The GET comes first because Browser.Post builds its request from the inputs of the
        ' current page.
        b.Get("ess/Default.aspx")
        b.Post("btnLogin", New Dictionary(Of String, String) From {{"txtEmployeeCode", code}, {"txtPassword", password}})
        Return b
    End Function

    ''' <summary>The full form name of the control with this ID inside the loaded section.</summary>
    Private Shared Function Field(b As Browser, id As String) As String
        ' Nested Web Forms controls render names joined with "$". The pattern takes the name
        ' attribute that ends in "$" & id. The id goes into the pattern unescaped, so it must be a
        ' plain word. When nothing matches, the result is an empty string.
        Return Regex.Match(b.Current.Html, "name=""([^""]*\$" & id & ")""").Groups(1).Value
    End Function

    ''' <summary>The text of the element whose client id ends with this ID.</summary>
    Private Shared Function Inner(b As Browser, id As String) As String
        ' Client ids join the same parts with "_". The first id ending in "_" & id is found, and
        ' its text is read through WebPage.Text.
        Return b.Current.Text(Regex.Match(b.Current.Html, "id=""([^""]*_" & id & ")""").Groups(1).Value)
    End Function

    ''' <summary>Posts the section's form with its button and the values of its controls (ID, value, ...).</summary>
    Private Shared Function Click(b As Browser, button As String, ParamArray values() As String) As WebPage
        ' The values come in pairs: a control ID at even indexes and its value at the following
        ' odd index. An odd count would make values(i + 1) run past the end.
        Dim fields As New Dictionary(Of String, String)
        For i As Integer = 0 To values.Length - 1 Step 2
            fields(Field(b, values(i))) = values(i + 1)
        Next
        ' Browser.Post starts from every input shown on the page, adds the button, then applies
        ' these fields over them. Controls that are not named here keep their shown values.
        Return b.Post(Field(b, button), fields)
    End Function

    ''' <summary>Opens the first link of the list to this section.</summary>
    Private Shared Function Open(b As Browser, section As String) As WebPage
        ' The links are single-quoted, relative "?Page=section&..." queries. Only the first match
        ' is used, so when a list has several entries the test depends on their order.
        Dim href As String = Regex.Match(b.Current.Html, "href='(\?Page=" & section & "&[^']*)'").Groups(1).Value
        ' An empty match means no such link. Failing here avoids opening the bare Main.aspx.
        Assert.NotEqual("", href)
        Return b.Get("ess/Main.aspx" & href)
    End Function

    <Fact>
    Public Sub SignInRejectsAWrongPasswordThenSignsInAndOut()
        Team("SSA")
        Dim b As Browser = SignIn("SSAE", "wrong")
        Assert.EndsWith("/ess/Default.aspx", b.Current.Url.AbsolutePath)
        Assert.Contains("Invalid Employee Code or Password.", b.Current.Text("divError"))
        ' The browser is still on Default.aspx after the failed login, so this post reuses that
        ' page's form with the right password.
        b.Post("btnLogin", New Dictionary(Of String, String) From {{"txtEmployeeCode", "SSAE"}, {"txtPassword", "epass"}})
        Assert.EndsWith("/ess/Main.aspx?Page=Dashboard", b.Current.Url.PathAndQuery)
        Assert.Equal("SSA Employee", b.Current.Text("essName"))
        ' Loading Default.aspx again ends the session. The next request proves it: a protected
        ' page sends the browser back to Default.aspx.
        b.Get("ess/Default.aspx")
        Assert.EndsWith("/ess/Default.aspx", b.Get("ess/Main.aspx?Page=Leaves").Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub DashboardCountsLeavingEarlyAsLateOrEarly()
        Punches("SSBE", Team("SSB"))
        Dim b As Browser = SignIn("SSBE", "epass")
        ' The expected row reads: shift SSDAY, punches 09:00 to 17:00, and 480 minutes, which is
        ' 17:00 − 09:00 = 8 h × 60.
        Assert.Contains("<td>SSDAY</td><td>09:00&minus;17:00</td><td>480&nbsp;MIns</td>", b.Current.Html)
        ' The in punch at 09:00 is on time, but the out punch at 17:00 is an hour before the 18:00
        ' end. The day therefore counts once under late or early.
        Assert.Equal("1", b.Current.Text("essLate"))
    End Sub

    <Fact>
    Public Sub TeamAttendanceShowsTheTeamsDayAndRejectsAnImpossibleDate()
        Punches("SSCE", Team("SSC"))
        Dim b As Browser = SignIn("SSCM", "mpass")
        b.Get("ess/Main.aspx?Page=Attendance")
        ' The two spaces inside the style attribute match the page's markup exactly. The ".*"
        ' spans the worked-time cells that come before the Late/Early status.
        Assert.Matches("<td  style='text-align:left;'>SSCE</td><td>SSC&nbsp;Employee</td><td>SSDAY</td><td>09:00&minus;17:00</td><td>.*Late/Early", b.Current.Html)
        ' The 31st of February never exists, whatever year is shown, so the page must reject the
        ' date.
        Click(b, "BtnGo", "ddlDays", "31", "ddlMonths", "02")
        Assert.Equal("Invalid Date", Inner(b, "lblError"))
        ' With the date rejected, no attendance grid is rendered, so the employee's code is
        ' absent.
        Assert.DoesNotContain("SSCE", b.Current.Html)
    End Sub

    <Fact>
    Public Sub OwnPunchesOfTheDayAreListed()
        Punches("SSDE", Team("SSD"))
        Dim b As Browser = SignIn("SSDE", "epass")
        b.Get("ess/Main.aspx?Page=Punches")
        ' The page shows dates as "dd MMM yyyy" with non-breaking spaces, for example
        ' "05&nbsp;Mar&nbsp;" followed by the year.
        Dim day As String = Now.ToString("dd MMM yyyy", CultureInfo.InvariantCulture).Replace(" ", "&nbsp;")
        Assert.Contains("<td>" & day & "&nbsp;09:00:00</td><td>SSDEV</td><td>SSLOC</td><td>Fingerprint</td><td>IN</td>", b.Current.Html)
        Assert.Contains("<td>" & day & "&nbsp;17:00:00</td><td>SSDEV</td><td>SSLOC</td><td>Fingerprint</td><td>OUT</td>", b.Current.Html)
    End Sub

    <Fact>
    Public Sub HolidaysOfTheOwnLocationAndOfEveryLocationAreListed()
        Dim loc As Integer = Team("SSE")
        DatabaseConnection.Execute("INSERT IGNORE INTO locations (Code, Description) VALUES ('SSOTHER', 'Elsewhere')")
        Dim other As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = 'SSOTHER'"))
        ' Each entry holds a name, a location id as text, and a date. The three holidays are at
        ' the employee's own location, at location "0", and at SSOTHER, on consecutive October
        ' days.
        For Each h In {New String() {"SS Own Day", CStr(loc), Y & "-10-13"}, New String() {"SS Every Day", "0", Y & "-10-14"}, New String() {"SS Other Day", other, Y & "-10-15"}}
            Dim err As New ErrorObj()
            HolidayManagement.AddUpdateHoliday(New Holiday With {.Name = h(0), .LocationId = h(1), .HolidayDate = h(2)}, err)
            Assert.Equal("", err.Message)
        Next
        Dim b As Browser = SignIn("SSEE", "epass")
        b.Get("ess/Main.aspx?Page=Holidays")
        ' The own-location holiday and the location-0 holiday are expected as adjacent rows in
        ' date order. The SSOTHER holiday on 15 Oct must not appear.
        Assert.Contains("<tr><td>13&nbsp;Oct&nbsp;" & Y & "</td><td>SS&nbsp;Own&nbsp;Day</td></tr><tr><td>14&nbsp;Oct&nbsp;" & Y & "</td><td>SS&nbsp;Every&nbsp;Day</td></tr>", b.Current.Html)
        Assert.DoesNotContain("SS&nbsp;Other&nbsp;Day", b.Current.Html)
    End Sub

    <Fact>
    Public Sub LeaveIsAppliedListedViewedAndDeletedWhilePending()
        Team("SSF")
        Dim b As Browser = SignIn("SSFE", "epass")
        b.Get("ess/Main.aspx?Page=Leaves")
        ' The Apply button on the list navigates to the ApplyLeave page, which the next check
        ' confirms.
        Click(b, "btnApply")
        Assert.Contains("Page=ApplyLeave", b.Current.Url.Query)
        ' Leave type CL is only looked up, never created, so the database must already hold it.
        Dim lt As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM leavetypes WHERE Code = 'CL'"))
        ' The ID/value pairs start with From 20 Mar and To 18 Mar, so the first post must fail on
        ' the order of the dates. The value of ddlToDays sits at index 7.
        Dim form As String() = {"ddlFromDays", "20", "ddlFromMonths", "03", "ddlFromYears", CStr(Y), "ddlToDays", "18", "ddlToMonths", "03", "ddlToYears", CStr(Y), "drpLeaveType", lt, "drpDuration", "Half Day", "txt_Remarks", "trip"}
        Click(b, "btnApply", form)
        Assert.Equal("To Date must not be before From Date.", Inner(b, "lblError"))
        ' Changing To to 22 Mar makes a valid three-day range, 20 to 22 March.
        form(7) = "22"
        Click(b, "btnApply", form)
        Assert.Equal("Leave applied successfully.", Inner(b, "lblSuccess"))
        Click(b, "btnBack")
        ' The Days cell shows 3, counted inclusively from 20 to 22 March, even though the duration
        ' is Half Day, which appears as "½ CL".
        Assert.Contains("<td style='text-align:left;'>20&nbsp;Mar&nbsp;" & Y & "</td><td>3</td><td>½&nbsp;CL</td><td><span class='badge bg-secondary'>Pending</span></td>", b.Current.Html)
        Open(b, "ViewLeave")
        Assert.Equal("22 Mar " & Y, b.Current.Text("essToDate"))
        Assert.Equal("trip", b.Current.Text("essRemarks"))
        ' Approved by the manager while the page was open, it is no longer deleted.
        DatabaseConnection.Execute("UPDATE leaves SET Status = 'Approved' WHERE EmployeeCode = 'SSFE'")
        Click(b, "btnDelete")
        Assert.Equal("Only a pending leave can be deleted.", Inner(b, "lblError"))
        ' Set back to Pending, the same leave can now be deleted from the page that is still open.
        DatabaseConnection.Execute("UPDATE leaves SET Status = 'Pending' WHERE EmployeeCode = 'SSFE'")
        Click(b, "btnDelete")
        Assert.Equal("Leave Deleted Successfully.", Inner(b, "lblSuccess"))
        Assert.Equal(0, CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM leaves WHERE EmployeeCode = 'SSFE'")))
        ' Reloading the same view address, with the deleted leave's query, must report the leave
        ' as not found.
        b.Get("ess/Main.aspx" & b.Current.Url.Query)
        Assert.Equal("Leave not found.", Inner(b, "lblError"))
    End Sub

    <Fact>
    Public Sub ManagerApprovesAndRejectsTeamLeaves()
        Team("SSG")
        For Each d As String In {"05", "06"}
            Dim err As New ErrorObj()
            ' An empty Id creates a new leave. These two leaves are added through the library
            ' directly, without going through the site.
            LeaveManagement.AddUpdateLeave(New Leave With {.Id = "", .EmployeeCode = "SSGE", .FromDate = Y & "-04-" & d, .ToDate = Y & "-04-" & d, .Status = "Pending",
                .LeaveTypeId = CStr(DatabaseConnection.Scalar("SELECT Id FROM leavetypes WHERE Code = 'CL'")), .Duration = "Full Day", .ApprovedDate = Today}, "", "", err)
            Assert.Equal("", err.Message)
        Next
        ' The employee has nobody reporting to it, so its own TeamLeaves page lists none of its
        ' leaves.
        Assert.DoesNotContain("SSGE", SignIn("SSGE", "epass").Get("ess/Main.aspx?Page=TeamLeaves").Html)
        Dim b As Browser = SignIn("SSGM", "mpass")
        ' The manager's dashboard counts the team's two pending leaves.
        Assert.Equal("2", b.Current.Text("essLeaves"))
        b.Get("ess/Main.aspx?Page=TeamLeaves")
        Assert.Contains("<td >SSGE</td><td >SSG Employee</td><td>1</td><td>CL</td><td><span class='badge bg-secondary'>Pending</span>", b.Current.Html)
        Open(b, "EditLeave")
        ' The first EditLeave link leads to the 05 Apr leave, as the employee's list below shows.
        ' It is approved with the remark "enjoy".
        Click(b, "btnApprove", "txt_Remarks", "enjoy")
        Assert.Equal("Leave Approved Successfully.", Inner(b, "lblSuccess"))
        Click(b, "btnBack")
        ' Opening the first EditLeave link again reaches the other leave, 06 Apr, which is then
        ' rejected without a remark.
        Open(b, "EditLeave")
        Click(b, "btnReject")
        Assert.Equal("Leave Rejected Successfully.", Inner(b, "lblSuccess"))
        Dim e As Browser = SignIn("SSGE", "epass")
        e.Get("ess/Main.aspx?Page=Leaves")
        Assert.Contains("05&nbsp;Apr&nbsp;" & Y & "</td><td>1</td><td>CL</td><td><span class='badge bg-primary'>Approved</span>", e.Current.Html)
        Assert.Contains("06&nbsp;Apr&nbsp;" & Y & "</td><td>1</td><td>CL</td><td><span class='badge bg-danger'>Rejected</span>", e.Current.Html)
        ' The first ViewLeave link opens the approved 05 Apr leave. That is why the approver and
        ' the "enjoy" remark are expected.
        Open(e, "ViewLeave")
        Assert.Equal("SSG Manager", e.Current.Text("essApprovedBy"))
        Assert.Equal("enjoy", e.Current.Text("essRemarks"))
    End Sub

    <Fact>
    Public Sub CompOffIsAppliedDeletedAndApprovedByTheManager()
        Team("SSH")
        Dim b As Browser = SignIn("SSHE", "epass")
        b.Get("ess/Main.aspx?Page=CompOffs")
        Click(b, "btnApply")
        ' The error message includes the composed ISO date, for example Y & "-02-31".
        Click(b, "btnApply", "ddlFromDays", "31", "ddlFromMonths", "02", "ddlFromYears", CStr(Y))
        Assert.Equal("Invalid Date " & Y & "-02-31.", Inner(b, "lblError"))
        For Each d As String In {"07", "08"}
            ' After a successful apply, the browser stays on the apply page. Each application
            ' therefore starts again from the list and its Apply button.
            b.Get("ess/Main.aspx?Page=CompOffs")
            Click(b, "btnApply")
            Click(b, "btnApply", "ddlFromDays", d, "ddlFromMonths", "05", "ddlFromYears", CStr(Y), "drpDuration", "Half Day")
            Assert.Equal("Comp Off applied successfully.", Inner(b, "lblSuccess"))
        Next
        Click(b, "btnBack")
        Assert.Contains("<td>07&nbsp;May&nbsp;" & Y & "</td><td>Half&nbsp;Day</td><td><span class='badge bg-secondary'>Pending</span>", b.Current.Html)
        Open(b, "ViewCompOff")
        ' This deletes the first listed comp off, 07 May. That is why the manager sees only the 08
        ' May entry.
        Click(b, "btnDelete")
        Assert.Equal("Comp Off Deleted Successfully.", Inner(b, "lblSuccess"))
        Dim m As Browser = SignIn("SSHM", "mpass")
        m.Get("ess/Main.aspx?Page=TeamCompOffs")
        Assert.DoesNotContain("07&nbsp;May", m.Current.Html)
        Assert.Contains("<td >SSHE</td><td >SSH Employee</td><td>Half&nbsp;Day</td><td><span class='badge bg-secondary'>Pending</span>", m.Current.Html)
        Open(m, "EditCompOff")
        Click(m, "btnApprove")
        Assert.Equal("Comp Off Approved Successfully.", Inner(m, "lblSuccess"))
        b.Get("ess/Main.aspx?Page=CompOffs")
        ' The first ViewCompOff link now leads to the 08 May comp off, which the manager has just
        ' approved.
        Open(b, "ViewCompOff")
        Assert.Equal("Approved", b.Current.Text("essStatus"))
        Assert.Equal("SSH Manager", b.Current.Text("essApprovedBy"))
    End Sub

    <Fact>
    Public Sub OutDutyIsAppliedDeletedAndRejectedByTheManager()
        Team("SSI")
        Dim b As Browser = SignIn("SSIE", "epass")
        b.Get("ess/Main.aspx?Page=OutDuties")
        Click(b, "btnApply")
        ' An empty duration must be refused before anything is stored.
        Click(b, "btnApply", "ddlFromDays", "09", "ddlFromMonths", "06", "ddlFromYears", CStr(Y), "txtDuration", "")
        Assert.Equal("Please enter the Duration.", Inner(b, "lblError"))
        For Each d As String In {"09", "10"}
            b.Get("ess/Main.aspx?Page=OutDuties")
            Click(b, "btnApply")
            Click(b, "btnApply", "ddlFromDays", d, "ddlFromMonths", "06", "ddlFromYears", CStr(Y), "txtDuration", "04:00")
            Assert.Equal("Out Duty applied successfully.", Inner(b, "lblSuccess"))
        Next
        Click(b, "btnBack")
        Assert.Contains("<td>09&nbsp;Jun&nbsp;" & Y & "</td><td>04:00</td><td><span class='badge bg-secondary'>Pending</span>", b.Current.Html)
        Open(b, "ViewOutDuty")
        ' This deletes the 09 Jun out duty, which leaves one pending entry for the manager's
        ' dashboard count.
        Click(b, "btnDelete")
        Assert.Equal("Out Duty Deleted Successfully.", Inner(b, "lblSuccess"))
        Dim m As Browser = SignIn("SSIM", "mpass")
        Assert.Equal("1", m.Current.Text("essOutDuties"))
        m.Get("ess/Main.aspx?Page=TeamOutDuties")
        Assert.Contains("<td >SSIE</td><td >SSI Employee</td><td>04:00</td><td><span class='badge bg-secondary'>Pending</span>", m.Current.Html)
        Open(m, "EditOutDuty")
        Click(m, "btnReject", "txt_Remarks", "not needed")
        Assert.Equal("Out Duty Rejected Successfully.", Inner(m, "lblSuccess"))
        b.Get("ess/Main.aspx?Page=OutDuties")
        ' The employee's list shows the remaining 10 Jun entry with the manager's rejection.
        Assert.Contains("<td>10&nbsp;Jun&nbsp;" & Y & "</td><td>04:00</td><td><span class='badge bg-danger'>Rejected</span>", b.Current.Html)
    End Sub

    <Fact>
    Public Sub OwnAndTeamMembersLeaveBalanceAreShown()
        Team("SSJ")
        DatabaseConnection.Execute("INSERT IGNORE INTO leavetypes (Code, Description) VALUES ('SSLT', 'Self service leave')")
        Dim company As New Company()
        CompanyManagement.GetCompanyDetails(company, New ErrorObj())
        ' The first day of the company's AttendanceMonth in year Y. The leave below covers two
        ' full days, two months after it. For example, month 4 gives 1 and 2 June.
        Dim start As New Date(Y, CInt(company.AttendanceMonth), 1)
        Dim err As New ErrorObj()
        ' The employee's allotment as Utilities/ImportLeaveLimits.aspx stores it; the manager has none.
        EmployeeManagement.UpdateEmployeeLeaveLimit(New EmployeeLeaveLimit With {.EmployeeId = EmployeeManagement.GetEmployeeIdByCode("SSJE", err),
            .LeaveTypeId = CStr(DatabaseConnection.Scalar("SELECT Id FROM leavetypes WHERE Code = 'SSLT'")), .Year = CStr(Y), .AllowedLimit = "10"}, err)
        LeaveManagement.AddUpdateLeave(New Leave With {.Id = "", .EmployeeCode = "SSJE", .FromDate = start.AddMonths(2).ToString("yyyy-MM-dd"), .ToDate = start.AddMonths(2).AddDays(1).ToString("yyyy-MM-dd"),
            .Status = "Approved", .ApprovedByCode = "SSJM", .ApprovedDate = Today, .LeaveTypeId = CStr(DatabaseConnection.Scalar("SELECT Id FROM leavetypes WHERE Code = 'SSLT'")), .Duration = "Full Day"}, "", "", err)
        Assert.Equal("", err.Message)
        ' The columns are type, allotment, used and balance: 10 allowed, 2 days taken, and 10 − 2
        ' = 8 left.
        Dim row As String = "<tr><td>SSLT</td><td>10</td><td>2</td><td>8</td></tr>"
        Assert.Contains(row, SignIn("SSJE", "epass").Get("ess/Main.aspx?Page=LeaveSummary").Html)
        Dim m As Browser = SignIn("SSJM", "mpass")
        ' The manager has no allotment and no leaves, yet the new type is still listed, with
        ' zeros.
        Assert.Contains("<tr><td>SSLT</td><td>0</td><td>0</td><td>0</td></tr>", m.Get("ess/Main.aspx?Page=LeaveSummary").Html)
        m.Get("ess/Main.aspx?Page=TeamLeaveSummary")
        ' The team summary shows no balances until an employee is chosen.
        Assert.DoesNotContain("SSLT", m.Current.Html)
        Click(m, "BtnGo", "ddlEmployees", "SSJE")
        Assert.Contains(row, m.Current.Html)
    End Sub

    <Fact>
    Public Sub PayslipsAreListedWithTheirDetails()
        Team("SSK")
        Dim err As New ErrorObj()
        PayComponentManagement.AddUpdatePayComponents(New PayComponent With {.Name = "SS Basic", .Type = "Addition", .SortOrder = "1"}, err)
        PayComponentManagement.AddUpdatePayComponents(New PayComponent With {.Name = "SS Tax", .Type = "Deduction", .SortOrder = "2"}, err)
        ' The structure takes effect on 1 January of Y, before the February pay cycle.
        SalaryStructureManagement.AddUpdateSalaryStructure(New SalaryStructure With {.EmployeeCode = "SSKE", .EffectiveDate = Y & "-01-01"}, "", "1", err)
        Assert.Equal("", err.Message)
        ' The structure's id is found through the employee's code, because the structure stores
        ' the employee's internal id.
        Dim sid As String = CStr(DatabaseConnection.Scalar("SELECT s.Id FROM salarystructures s JOIN employees e ON e.EmployeeId = s.EmployeeId WHERE e.EmployeeCode = 'SSKE'"))
        SalaryStructureManagement.UpdateSalaryStructureComponent(sid, CStr(DatabaseConnection.Scalar("SELECT Id FROM paycomponents WHERE Name = 'SS Basic'")), "5000", err)
        SalaryStructureManagement.UpdateSalaryStructureComponent(sid, CStr(DatabaseConnection.Scalar("SELECT Id FROM paycomponents WHERE Name = 'SS Tax'")), "300", err)
        ' A February cycle, paid on 1 March, which the employee's payslips page is expected to
        ' list.
        PayCycleManagement.AddUpdatePayCycle(New PayCycle With {.Name = "SS Cycle Feb", .FromDate = Y & "-02-01", .ToDate = Y & "-02-28", .PayDate = Y & "-03-01", .Status = "Open"}, err)
        Assert.Equal("", err.Message)
        Dim b As Browser = SignIn("SSKE", "epass")
        b.Get("ess/Main.aspx?Page=payslips")
        ' Singleline lets ".*?" cross lines from the cycle's name cell. Being lazy, it stops at
        ' the first payslipsdetails link after that cell, which is the link in this cycle's row.
        Dim href As String = Regex.Match(b.Current.Html, "<td>SS&nbsp;Cycle&nbsp;Feb</td>.*?href='(\?Page=payslipsdetails&[^']*)'", RegexOptions.Singleline).Groups(1).Value
        Assert.NotEqual("", href)
        b.Get("ess/Main.aspx" & href)
        ' Text decodes &nbsp; to U+00A0, so that character is turned into a plain space before
        ' comparing.
        Assert.Equal("SS Cycle Feb", b.Current.Text("essPayCycle").Replace(ChrW(160), " "))
        Assert.Contains("<td style='text-align:left;'>SS&nbsp;Basic</td><td>Addition</td><td>5000</td>", b.Current.Html)
        Assert.Contains("<td style='text-align:left;'>SS&nbsp;Tax</td><td>Deduction</td><td>300</td>", b.Current.Html)
        ' The net salary is the additions minus the deductions: 5000 − 300 = 4700.
        Assert.Contains("<tr><td style='text-align:left;'>Net Salary</td><td></td><td>4700</td>", b.Current.Html)
        ' Go keeps the shown year and leads back to the payslips list for Y.
        Click(b, "BtnGo")
        Assert.EndsWith("Page=payslips&Year=" & Y, b.Current.Url.PathAndQuery)
    End Sub

    <Fact>
    Public Sub PasswordIsChangedOnlyWithTheOldOne()
        Team("SSL")
        Dim b As Browser = SignIn("SSLE", "epass")
        b.Get("ess/Main.aspx?Page=ChangePassword")
        ' With a wrong old password the change is refused, and "epass" still works, as the post
        ' after this one shows.
        Click(b, "btnOK", "txtOldPassword", "wrong", "txtNewPassword", "fresh1", "txtConfirmPassword", "fresh1")
        Assert.Equal("Invalid Old Password.", b.Current.Text("essError"))
        Click(b, "btnOK", "txtOldPassword", "epass", "txtNewPassword", "fresh1", "txtConfirmPassword", "fresh1")
        Assert.Equal("Password changed successfully.", b.Current.Text("essSuccess"))
        ' After the change, signing in with the old password stays on Default.aspx, while the new
        ' one reaches the dashboard.
        Assert.EndsWith("/ess/Default.aspx", SignIn("SSLE", "epass").Current.Url.AbsolutePath)
        Assert.EndsWith("Page=Dashboard", SignIn("SSLE", "fresh1").Current.Url.PathAndQuery)
    End Sub
End Class
