Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports Xunit

''' <summary>
''' The Reports pages, run through the site on a week made for them (3-8 March 2025): RPT1 works
''' late into Monday, comes 40 minutes late on Tuesday, is on leave on Wednesday and absent on
''' Friday and Saturday; RPT2 leaves at 13:30 on Monday, is on out-duty on Tuesday and takes half a
''' comp-off on Friday; Thursday is a holiday at their location.
''' </summary>
<Collection("Site")>
Public Class ReportsTests
    ''' <summary>
    ''' The site fixture that the "Site" collection shares. SignedIn uses it to enable attendance
    ''' and to build browsers.
    ''' </summary>
    Private ReadOnly Site As SiteFixture
    ''' <summary>
    ''' Id of the RPTLOC location. It stays Nothing until Arrange runs and is shared by every
    ''' instance.
    ''' </summary>
    Private Shared Location As String

    Public Sub New(site As SiteFixture)
        Me.Site = site
        ' xUnit creates an instance per test, but the shared field makes Arrange run only for the
        ' first one in a process.
        If Location Is Nothing Then Arrange()
    End Sub

    Private Shared Sub Arrange()
        Dim err As New ErrorObj()
        ' The location is added only when it is missing. Its Id is then read back either way.
        If DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = 'RPTLOC'") Is Nothing Then
            LocationManagement.AddUpdateLocation(New Data.Master.Location With {.Code = "RPTLOC"}, err)
        End If
        Location = CStr(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = 'RPTLOC'"))
        ' Shift RPTS runs 09:00 to 18:00 with an 8-hour full day. The report expectations below
        ' are measured against it.
        DatabaseConnection.Execute("INSERT IGNORE INTO shifttypes (Code, BeginTime, EndTime, FullDayDuration, PunchBeginBefore, PunchEndAfter) VALUES ('RPTS', '09:00', '18:00', '08:00', '02:00', '04:00')")
        ' Both employees are deleted and reinserted so their shift, Sunday weekly off and overtime
        ' flag are reset on every run. Only RPT1 has overtime applicable.
        DatabaseConnection.Execute("DELETE FROM employees WHERE EmployeeCode IN ('RPT1', 'RPT2')")
        DatabaseConnection.Execute("INSERT INTO employees (EmployeeCode, EmployeeName, AttendanceLocationId, Location, Department, Designation, DefaultShiftCode, WeeklyOff1, WeeklyOff2, OverTimeApplicable) VALUES " &
            "('RPT1', 'Asha Rao', @p0, 'RPTLOC', 'Sales', 'Manager', 'RPTS', 'Sunday', 'None', 'Yes'), ('RPT2', 'Binu Das', @p0, 'RPTLOC', 'Stores', 'Clerk', 'RPTS', 'Sunday', 'None', 'No')", Location)
        DatabaseConnection.Execute("INSERT IGNORE INTO devices (DeviceName, SerialNumber, LocationId) VALUES ('RPTDEV', 'RPTSN', @p0)", Location)
        Dim device As Object = DatabaseConnection.Scalar("SELECT DeviceId FROM devices WHERE SerialNumber = 'RPTSN'")
        DatabaseConnection.Execute("DELETE FROM devicelogs WHERE EmployeeCode IN ('RPT1', 'RPT2')")
        ' Each entry is "code date time". RPT1 punches 08:55, 12:30, 13:30 and 19:30 on Monday and
        ' 09:40 to 18:00 on Tuesday. RPT2 punches 09:00 to 13:30 on Monday and 08:50 to 18:05 on
        ' Wednesday.
        For Each punch As String In {"RPT1 2025-03-03 08:55", "RPT1 2025-03-03 12:30", "RPT1 2025-03-03 13:30", "RPT1 2025-03-03 19:30", "RPT1 2025-03-04 09:40",
                                     "RPT1 2025-03-04 18:00", "RPT2 2025-03-03 09:00", "RPT2 2025-03-03 13:30", "RPT2 2025-03-05 08:50", "RPT2 2025-03-05 18:05"}
            Dim p As String() = punch.Split(" "c)
            ' Every punch is stored with direction "in" from the one device.
            DatabaseConnection.Execute("INSERT INTO devicelogs (DeviceId, EmployeeCode, LogDate, DownloadDate, Direction) VALUES (@p0, @p1, @p2, NOW(), 'in')", device, p(0), CDate(p(1) & " " & p(2)))
        Next
        ' Clears the location's holidays so that only the Thursday holiday inserted next counts.
        DatabaseConnection.Execute("DELETE FROM holidays WHERE LocationId = @p0", Location)
        DatabaseConnection.Execute("INSERT INTO holidays (Name, LocationId, `Date`) VALUES ('RPT Holiday', @p0, '2025-03-06')", Location)
        ' The table names come from this fixed list. Old requests of both employees are removed
        ' before the approved ones are added.
        For Each table As String In {"leaves", "outduties", "compoffs"}
            DatabaseConnection.Execute("DELETE FROM " & table & " WHERE EmployeeCode IN ('RPT1', 'RPT2')")
        Next
        ' A full-day approved leave for RPT1 on Wednesday. The leave record below shows this leave
        ' type as CL.
        DatabaseConnection.Execute("INSERT INTO leaves (EmployeeCode, LeaveTypeId, FromDate, ToDate, Duration, Status, AppliedDate) VALUES ('RPT1', 1, '2025-03-05', '2025-03-05', 'Full Day', 'Approved', '2025-03-01')")
        DatabaseConnection.Execute("INSERT INTO outduties (EmployeeCode, `Date`, Duration, Status, AppliedDate) VALUES ('RPT2', '2025-03-04', '04:00', 'Approved', '2025-03-01')")
        DatabaseConnection.Execute("INSERT INTO compoffs (EmployeeCode, `Date`, Duration, Status, AppliedDate) VALUES ('RPT2', '2025-03-07', 'Half Day', 'Approved', '2025-03-01')")
    End Sub

    ''' <summary>Signs in behind the licence; on a first run answers the attendance question first.</summary>
    Private Function SignedIn() As Browser
        ' Switches attendance on before every sign-in, so each browser starts past that question.
        Site.EnableAttendance()
        Dim b As New Browser(Site)
        b.SignInBehindLicence()
        Return b
    End Function

    ''' <summary>Opens the page, posts btnOk with the values (Nothing: the form as shown) and polls Timer1 until the report or a message is shown.</summary>
    Private Function Run(page As String, values As Dictionary(Of String, String), Optional b As Browser = Nothing, Optional open As Boolean = True) As WebPage
        ' Reuses the caller's browser when given one, so several reports share one session.
        b = If(b, SignedIn())
        If open Then b.Get("Reports/" & page)
        ' Fills in RPTLOC unless the caller set a location, e.g. "0" to test the missing-location
        ' message. With Nothing, the form is posted as the page shows it.
        If values IsNot Nothing Then values("drpLocation") = If(values.ContainsKey("drpLocation"), values("drpLocation"), Location)
        Dim result As WebPage = b.Post("btnOk", values)
        ' Polls at most 150 times, 200 ms apart, so a report that never finishes gives up after
        ' about 30 seconds and returns the last page.
        For i As Integer = 1 To 150
            ' Stops on a validation message or when Label1 starts with "Report ", which covers
            ' both a finished report and "Report could not be generated.".
            If result.Text("Lbl_InvalidError") <> "" OrElse result.Text("Label1").StartsWith("Report ") Then Exit For
            Threading.Thread.Sleep(200)
            ' Posts back as the page's Timer1 tick does, by naming it as __EVENTTARGET.
            result = b.Post("", New Dictionary(Of String, String) From {{"__EVENTTARGET", "Timer1"}, {"__EVENTARGUMENT", ""}})
        Next
        Return result
    End Function

    ''' <summary>The rows of the report's data source, each a map of column to cell text.</summary>
    Private Shared Function ReportRows(page As WebPage, source As String) As List(Of Dictionary(Of String, String))
        ' Finds the report table by its data-source attribute. A missing table gives an empty
        ' string and so no rows.
        Dim table As String = Regex.Match(page.Html, "<table class=""report-data"" data-source=""" & source & """>(.*?)</table>", RegexOptions.Singleline).Groups(1).Value
        ' Collects every row's th and td cells, strips inner tags and decodes entities, so cells
        ' compare as plain text.
        Dim cells = Regex.Matches(table, "<tr>(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match)().
            Select(Function(r) Regex.Matches(r.Groups(1).Value, "<t[hd]>(.*?)</t[hd]>", RegexOptions.Singleline).Cast(Of Match)().
            Select(Function(c) WebUtility.HtmlDecode(Regex.Replace(c.Groups(1).Value, "<[^>]+>", ""))).ToList()).ToList()
        ' The first row is the header. Each later row becomes a map from header name to cell text.
        Return cells.Skip(1).Select(Function(r) Enumerable.Range(0, r.Count).ToDictionary(Function(i) cells(0)(i), Function(i) r(i))).ToList()
    End Function

    ''' <summary>
    ''' Splits yyyy-MM-dd into the year, month and day dropdowns. An empty prefix gives ddlYears,
    ''' ddlMonths and ddlDays.
    ''' </summary>
    Private Shared Function Day(prefix As String, d As String) As Dictionary(Of String, String)
        Dim p As String() = d.Split("-"c)
        Return New Dictionary(Of String, String) From {{"ddl" & prefix & "Years", p(0)}, {"ddl" & prefix & "Months", p(1)}, {"ddl" & prefix & "Days", p(2)}}
    End Function

    Private Shared Function Range(fromDate As String, toDate As String) As Dictionary(Of String, String)
        ' Range merges the From and To dropdown values into one form.
        Dim values As Dictionary(Of String, String) = Day("From", fromDate)
        For Each pair In Day("To", toDate)
            values(pair.Key) = pair.Value
        Next
        Return values
    End Function

    <Fact>
    Public Sub AttendanceRegisterCalculatesTheDayFromPunchesAndShift()
        Dim rows = ReportRows(Run("AttendanceRegister.aspx", Day("", "2025-03-03")), "Employees")
        Assert.Equal({"RPT1", "RPT2"}, rows.Select(Function(r) r("EmployeeCode")))
        ' RPT1 on Monday: 08:55 to 19:30 gives 10:35, and the break punches are not subtracted.
        ' Overtime is 10:35 - 08:00 = 02:35.
        Assert.Equal({"08:55", "19:30", "10:35", "P", "02:35", "08:55, 12:30, 13:30, 19:30"}, {rows(0)("InTime"), rows(0)("OutTime"), rows(0)("Duration"), rows(0)("Status"), rows(0)("OverTime"), rows(0)("Punches")})
        ' RPT2 on Monday: 09:00 to 13:30 gives 04:30 and a half day. Leaving 04:30 before 18:00 is
        ' EarlyBy. Overtime is empty because RPT2 is not overtime-applicable. The day splits into
        ' 0.5 present and 0.5 absent.
        Assert.Equal({"04:30", "½P", "04:30", "", "0.5", "0.5"}, {rows(1)("Duration"), rows(1)("Status"), rows(1)("EarlyBy"), rows(1)("OverTime"), rows(1)("Present"), rows(1)("Absent")})
    End Sub

    <Fact>
    Public Sub SelectLocationOpensTheRegisterAtTheChosenLocationAndToday()
        Dim b As Browser = SignedIn()
        ' Before a location is chosen, the register opens with the "0" option selected.
        Assert.Contains("<option selected=""selected"" value=""0"">", Regex.Match(b.Get("Reports/AttendanceRegister.aspx").Html, "id=""drpLocation"".*?</select>", RegexOptions.Singleline).Value)
        b.Get("Attendance/SelectLocation.aspx")
        Dim loading As WebPage = b.Post("btn_OK", New Dictionary(Of String, String) From {{"drpLocation", Location}})
        ' SelectLocation answers with a loading page whose script redirects. The test follows the
        ' window.location target itself.
        Dim page As WebPage = b.Get("Attendance/" & Regex.Match(loading.Html, "window.location.href = '([^']*)'").Groups(1).Value)
        ' The register must arrive with the chosen location and today's year, month and day
        ' selected.
        For Each list In {({"drpLocation", Location}), ({"ddlYears", Now.ToString("yyyy")}), ({"ddlMonths", Now.ToString("MM")}), ({"ddlDays", Now.ToString("dd")})}
            Assert.Contains("<option selected=""selected"" value=""" & list(1) & """>", Regex.Match(page.Html, "id=""" & list(0) & """.*?</select>", RegexOptions.Singleline).Value)
        Next
        ' Runs the register as it was opened, with no new values and no reload.
        Assert.Equal({"RPT1", "RPT2"}, ReportRows(Run("", Nothing, b, False), "Employees").Select(Function(r) r("EmployeeCode")))
    End Sub

    <Fact>
    Public Sub DailyAttendanceFiltersAbsentLateAndOvertime()
        Dim b As Browser = SignedIn()
        ' Each report type on Monday, paired with the employee codes it must list.
        For Each f In {({"Absent", "RPT2"}), ({"Late", "RPT2"}), ({"Overtime", "RPT1"}), ({"Basic", "RPT1,RPT2"})}
            Dim values As Dictionary(Of String, String) = Day("", "2025-03-03")
            values("drpReportType") = f(0)
            Dim page As WebPage = Run("DailyAttendance.aspx", values, b)
            Assert.Equal(f(1), String.Join(",", ReportRows(page, "Employees").Select(Function(r) r("EmployeeCode"))))
        Next
        Dim late As Dictionary(Of String, String) = Day("", "2025-03-04")
        late("drpReportType") = "Late"
        Dim lateRow = ReportRows(Run("DailyAttendance.aspx", late, b), "Employees").Single()
        ' On Tuesday only RPT1 is late: 09:40 against the 09:00 start is 00:40.
        Assert.Equal({"RPT1", "00:40"}, {lateRow("EmployeeCode"), lateRow("LateBy")})
    End Sub

    <Fact>
    Public Sub MonthlyAttendanceTotalsTheWeekPerEmployee()
        ' Covers Monday to Saturday. Sunday, the weekly off, is outside the range.
        Dim page As WebPage = Run("Monthly_Attendance.aspx", Range("2025-03-03", "2025-03-08"))
        Dim rows = ReportRows(page, "MonthlyDS")
        Assert.Equal({"P", "P", "L", "H", "A", "A"}, Enumerable.Range(1, 6).Select(Function(n) rows(0)("Status" & n)))
        ' RPT1's totals: duration 10:35 + 08:20 = 18:55, and overtime 02:35 + 00:20 = 02:55.
        Assert.Equal("Present: 2  Absent: 2  Leaves: 1  CompOffs: 0  Weekly Offs: 0  Holidays: 1  WOP: 0  HP: 0  Total Late: 00:40  Total Early: 00:00  Total Duration: 18:55  Total OverTime: 02:55", rows(0)("Summary"))
        ' RPT2: present 0.5 + 1 + 1 = 2.5, absent 0.5 + 0.5 + 1 = 2, and duration 04:30 + 09:15 =
        ' 13:45.
        Assert.Equal({"½P", "OD", "P", "H", "½CO½A", "A"}, Enumerable.Range(1, 6).Select(Function(n) rows(1)("Status" & n)))
        Assert.Equal("Present: 2.5  Absent: 2  Leaves: 0  CompOffs: 0.5  Weekly Offs: 0  Holidays: 1  WOP: 0  HP: 0  Total Late: 00:00  Total Early: 04:30  Total Duration: 13:45  Total OverTime: 00:00", rows(1)("Summary"))
        ' The first column's day of the month, 3.
        Assert.Equal("3", ReportRows(page, "DaysDS")(0)("Day1"))
    End Sub

    <Fact>
    Public Sub PeriodWiseCountsEachEmployeesPeriodsAlone()
        Dim err As New ErrorObj()
        ' Morning runs 08:00 to 13:00 and needs 4 hours. Afternoon runs 13:00 to 20:00 and needs 5
        ' hours.
        PeriodSettingsManagement.SavePeriodSettings(New Data.Master.PeriodSettings With {
            .Period1Name = "Morning", .Period1BeginTime = "08:00", .Period1EndTime = "13:00", .Period1Duration = "04:00", .Period1Status = "1",
            .Period2Name = "Afternoon", .Period2BeginTime = "13:00", .Period2EndTime = "20:00", .Period2Duration = "05:00", .Period2Status = "1"}, err)
        Assert.Equal("", err.Message)
        Dim rows = ReportRows(Run("PeriodWise.aspx", Range("2025-03-03", "2025-03-03")), "PeriodDS")
        ' RPT1's morning 08:55 to 12:30 is 03:35, under 4 hours, so half a day. The afternoon
        ' 13:30 to 19:30 is 06:00, a full day.
        Assert.Equal({"½P", "03:35", "P", "06:00"}, {rows(0)("P1Status1"), rows(0)("P1Duration1"), rows(0)("P2Status1"), rows(0)("P2Duration1")})
        Assert.Equal("Morning (08:00 - 13:00) : 0.5 Days          Afternoon (13:00 - 20:00) : 1 Days          ", rows(0)("Summary"))
        Assert.Equal("Morning (08:00 - 13:00) : 0 Days          Afternoon (13:00 - 20:00) : 0 Days          ", rows(1)("Summary"))
    End Sub

    <Fact>
    Public Sub LeaveOutDutyAndCompOffRecordsListTheApprovedRequests()
        Dim b As Browser = SignedIn()
        ' Each record report over March must hold exactly one request, the one Arrange inserted.
        Dim leave = ReportRows(Run("LeaveRecord.aspx", Range("2025-03-01", "2025-03-31"), b), "Punches").Single()
        Assert.Equal({"RPT1", "05-Mar-2025", "CL", "Full Day", "Approved"}, {leave("EmployeeCode"), leave("FromDate"), leave("Code"), leave("Duration"), leave("Status")})
        Dim outDuty = ReportRows(Run("OutDutyRecord.aspx", Range("2025-03-01", "2025-03-31"), b), "Punches").Single()
        Assert.Equal({"RPT2", "04-Mar-2025", "04:00"}, {outDuty("EmployeeCode"), outDuty("FromDate"), outDuty("Duration")})
        Dim compOff = ReportRows(Run("CompOffRecord.aspx", Range("2025-03-01", "2025-03-31"), b), "Punches").Single()
        Assert.Equal({"RPT2", "07-Mar-2025", "Half Day"}, {compOff("EmployeeCode"), compOff("FromDate"), compOff("Duration")})
    End Sub

    <Fact>
    Public Sub LeaveSummaryGivesAllottedTakenAndBalance()
        Dim company As New Data.Master.Company()
        CompanyManagement.GetCompanyDetails(company, New ErrorObj())
        ' The leave year is 2025 when 5 March falls on or after the first day of the company's
        ' attendance month, e.g. month 1. Otherwise it is 2024, e.g. month 4.
        Dim year As String = If(New Date(2025, 3, 5) >= New Date(2025, CInt(company.AttendanceMonth), 1), "2025", "2024")
        ' The allotments as Utilities/ImportLeaveLimits.aspx stores them: RPT1 CL 12 and SL 2.5, RPT2 CL 7, no SL.
        For Each limit As String() In {New String() {"RPT1", "1", "12"}, New String() {"RPT1", "2", "2.5"}, New String() {"RPT2", "1", "7"}}
            EmployeeManagement.UpdateEmployeeLeaveLimit(New Data.Master.EmployeeLeaveLimit With {.EmployeeId = EmployeeManagement.GetEmployeeIdByCode(limit(0), New ErrorObj()),
                .LeaveTypeId = limit(1), .Year = year, .AllowedLimit = limit(2)}, New ErrorObj())
        Next
        Dim rows = ReportRows(Run("LeaveSummary.aspx", New Dictionary(Of String, String) From {{"ddlYears", year}}), "Leave_Summary")
        ' RPT1's one Wednesday leave is taken from 12, leaving 11. The fields are tab-separated.
        Assert.Contains("Leave Type: CL" & vbTab & "Leaves Alloted: 12" & vbTab & "Leaves Taken: 1" & vbTab & "Leave Balance: 11", rows(0)("Summary"))
        Assert.Contains("Leave Type: SL" & vbTab & "Leaves Alloted: 2.5" & vbTab & "Leaves Taken: 0" & vbTab & "Leave Balance: 2.5", rows(0)("Summary"))
        Assert.Contains("Leave Type: CL" & vbTab & "Leaves Alloted: 7" & vbTab & "Leaves Taken: 0" & vbTab & "Leave Balance: 7", rows(1)("Summary"))
        ' With no SL allotment, RPT2 still gets an SL line of zeros.
        Assert.Contains("Leave Type: SL" & vbTab & "Leaves Alloted: 0" & vbTab & "Leaves Taken: 0" & vbTab & "Leave Balance: 0", rows(1)("Summary"))
    End Sub

    <Fact>
    Public Sub PunchRecordListsPunchesByEmployeeFromAMonthBack()
        Dim b As Browser = SignedIn()
        Dim first As WebPage = b.Get("Reports/PunchRecord.aspx")
        ' The default From date is one month back plus one day.
        Dim from As Date = Now.AddMonths(-1).AddDays(1)
        Assert.Contains("<option selected=""selected"" value=""" & from.ToString("dd") & """>", Regex.Match(first.Html, "id=""ddlFromDays"".*?</select>", RegexOptions.Singleline).Value)
        Assert.Contains("<option selected=""selected"" value=""" & from.ToString("MM") & """>", Regex.Match(first.Html, "id=""ddlFromMonths"".*?</select>", RegexOptions.Singleline).Value)
        Dim values As Dictionary(Of String, String) = Range("2025-03-03", "2025-03-03")
        values("drpReportType") = "Employee"
        values("txt_DeviceName") = "RPTDEV"
        Dim rows = ReportRows(Run("PunchRecord.aspx", values, b), "Punches")
        ' Monday's punches are four for RPT1 and two for RPT2, listed by employee.
        Assert.Equal(6, rows.Count)
        Assert.Equal({"RPT1", "03-Mar-2025 08:55:00", "RPTDEV", "in"}, {rows(0)("EmployeeCode"), rows(0)("FromDate"), rows(0)("Device"), rows(0)("Direction")})
        Assert.Equal("RPT2", rows(5)("EmployeeCode"))
    End Sub

    <Fact>
    Public Sub PayslipsListCyclesOfTheYearSuggestEmployeesAndShowThePay()
        DatabaseConnection.Execute("INSERT IGNORE INTO paycomponents (Name, Type, SortOrder) VALUES ('RPT Basic', 'Addition', 1), ('RPT PF', 'Deduction', 2)")
        If DatabaseConnection.Scalar("SELECT Id FROM paycycles WHERE Name = 'RPT Mar 2025'") Is Nothing Then
            DatabaseConnection.Execute("INSERT INTO paycycles (Name, FromDate, ToDate, PayDate) VALUES ('RPT Mar 2025', '2025-03-01', '2025-03-31', '2025-03-31')")
        End If
        Dim cycle As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM paycycles WHERE Name = 'RPT Mar 2025'"))
        DatabaseConnection.Execute("INSERT IGNORE INTO salarystructures (EmployeeId, EffectiveDate) SELECT EmployeeId, '2025-01-01' FROM employees WHERE EmployeeCode = 'RPT1'")
        ' REPLACE lets reruns overwrite the values. The CROSS JOIN gives one row per "RPT "
        ' component: basic 5000 and PF 600.
        DatabaseConnection.Execute("REPLACE INTO salarystructurecomponents (SalaryStructureId, PayComponentId, Value) SELECT s.Id, k.Id, IF(k.Name = 'RPT Basic', '5000', '600') " &
            "FROM salarystructures s JOIN employees e ON e.EmployeeId = s.EmployeeId CROSS JOIN paycomponents k WHERE e.EmployeeCode = 'RPT1' AND k.Name LIKE 'RPT %'")

        Dim b As Browser = SignedIn()
        b.Get("Reports/Payslips.aspx")
        ' Changing the year posts back with that dropdown as event target, which fills the pay
        ' cycle list.
        Dim page As WebPage = b.Post("", New Dictionary(Of String, String) From {{"__EVENTTARGET", "ddlFromYears"}, {"ddlFromYears", "2025"}})
        Assert.Contains(">RPT Mar 2025</option>", Regex.Match(page.Html, "id=""ddlPayCycle"".*?</select>", RegexOptions.Singleline).Value)

        Using client As New HttpClient()
            Dim request As New HttpRequestMessage(HttpMethod.Post, Site.BaseUrl & "Reports/Payslips.aspx/SearchEmployees") With {
                .Content = New StringContent("{""prefixText"":""RPT"",""count"":10}", Encoding.UTF8, "application/json")}
            ' Only the session cookie is sent here, built as a raw Cookie header.
            request.Headers.Add("Cookie", "ASP.NET_SessionId=" & b.Cookie("ASP.NET_SessionId"))
            Dim json As String = client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
            Assert.Contains("""RPT1:Asha Rao""", json)
        End Using

        ' open is False so the post uses the page already loaded with the 2025 cycles.
        Dim report As WebPage = Run("Payslips.aspx", New Dictionary(Of String, String) From {{"ddlFromYears", "2025"}, {"ddlPayCycle", cycle}, {"txt_EmployeeCode", "RPT1:Asha Rao"}}, b, False)
        Dim slip = ReportRows(report, "PayslipDataSet").Single()
        ' Net is 5000 - 600 = 4400.
        Assert.Equal({"Employee Code: RPT1", "Net Salary: 4400", "5000", "600", "RPT PF"}, {slip("EmployeeCode"), slip("NetSalary"), slip("TotalAdditions"), slip("TotalDeductions"), slip("DeductionsText").Trim()})
        Assert.Contains("Payslip of RPT Mar 2025", report.Html)

        ' A cycle deleted after the page listed it ends the run with a message instead of polling on.
        DatabaseConnection.Execute("INSERT INTO paycycles (Name, FromDate, ToDate, PayDate) VALUES ('RPT Gone', '2025-04-01', '2025-04-30', '2025-04-30')")
        ' MAX(Id) picks the newest "RPT Gone" row if earlier runs left others.
        Dim gone As String = CStr(DatabaseConnection.Scalar("SELECT MAX(Id) FROM paycycles WHERE Name = 'RPT Gone'"))
        b.Get("Reports/Payslips.aspx")
        b.Post("", New Dictionary(Of String, String) From {{"__EVENTTARGET", "ddlFromYears"}, {"ddlFromYears", "2025"}})
        ' The cycle is deleted after the page has listed it, so the posted cycle Id no longer
        ' exists.
        DatabaseConnection.Execute("DELETE FROM paycycles WHERE Id = @p0", gone)
        ' The message starts with "Report ", so Run stops polling and returns it.
        Assert.Equal("Report could not be generated.", Run("Payslips.aspx", New Dictionary(Of String, String) From {{"ddlFromYears", "2025"}, {"ddlPayCycle", gone}}, b, False).Text("Label1"))
    End Sub

    <Fact>
    Public Sub ReportsRefuseAMissingLocationAndToBeforeFrom()
        Dim b As Browser = SignedIn()
        Dim values As Dictionary(Of String, String) = Day("", "2025-03-03")
        ' "0" is the unselected location option that the register shows at first.
        values("drpLocation") = "0"
        Assert.Equal("Please Select Location", Run("AttendanceRegister.aspx", values, b).Text("Lbl_InvalidError"))
        ' A To date before the From date is refused on the leave record.
        Assert.Equal("Invalid To Date", Run("LeaveRecord.aspx", Range("2025-03-10", "2025-03-01"), b).Text("Lbl_InvalidError"))
    End Sub
End Class
