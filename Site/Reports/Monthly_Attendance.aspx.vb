' Builds a monthly attendance report for one location and a date range of at most 31 days,
' computes it on a background thread and shows it in a local ReportViewer. On first load,
' Page_Load checks the auth token and the Reports permission, fills the location list and picks
' default from and to dates. btnOk_Click validates the chosen range, starts CalculateProcess on a
' new thread and turns on a polling timer. CalculateProcess works out daily attendance for each
' employee, folds it into one row per employee with per-day columns and totals, and leaves the
' results in session under keys ending in a random run number. Timer1_Tick shows progress until
' the worker marks completion, then binds the stored tables and parameters to one of four report
' files and removes that run's session entries.
Imports Microsoft.Reporting.WebForms
Imports System.Collections.Generic
Imports System.Threading
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing
Imports eBioServerLibrary

Partial Public Class Reports_MonthlyAttendance
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Because this lock is Shared, one object serves every page instance and every user, so worker
    ''' threads and timer postbacks from different sessions all queue on it whenever they touch
    ''' session state.
    ''' </summary>
    Private Shared ReadOnly ReportSessionLock As New Object

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setup runs only on the first request; the button and timer postbacks rely on the
        ' dropdowns keeping their items and selections in view state.
        If Not IsPostBack Then

            ' The session token must exist and equal the AuthToken cookie's value. A missing
            ' cookie, missing session entry or mismatch sends the user to the logout page.
            If Not (Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing AndAlso Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value)) Then
                Response.Redirect("~/LogOut.aspx")
            End If

            ' Users whose permission list lacks "Reports" are redirected, and the rest of the
            ' setup is skipped.
            If Not CType(Session("LoginUser"), Data.Admin.User).PermissionList.Contains("Reports") Then
                Response.Redirect("~/UserPermissions.aspx")
                Exit Sub
            End If
            Dim err As New Data.Common.ErrorObj
            Dim dtLocation As New DataTable
            Manage.LocationManagement.GetLocationsByUserId(dtLocation, CType(Session("LoginUser"), Data.Admin.User).Location, CType(Session("LoginUser"), Data.Admin.User).UserId, err, " asc")
            ' The placeholder row with Id "0" is appended after the query results, so it is listed
            ' last but selected by default below. btnOk_Click refuses to run while "0" is
            ' selected.
            Dim Row As DataRow = dtLocation.NewRow()
            Row.Item("Id") = "0"
            Row.Item("Code") = "-- Select Location --"
            dtLocation.Rows.Add(Row)
            ' When the location lookup reports an error, the dropdown is left unbound.
            If (err.Message <> "") Then
            Else
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = dtLocation
                drpLocation.DataBind()
            End If
            drpLocation.SelectedValue = "0"
            Dim currYear As Integer = Now.Year
            Dim currMonth As String = Now.Month
            Dim currDay As String = Now.Day
            Dim objcmp As New Data.Master.Company
            Manage.CompanyManagement.GetCompanyDetails(objcmp, err)

            ' The default from-date is the company's AttendanceDay (or the month's last day, if the
            ' month is shorter) in the current month, or in the
            ' previous month if that day has not come yet. For example, on the 10th with
            ' AttendanceDay 21, it is the 21st of last month.
            Dim OCurrentDate As Date = New Date(currYear, CInt(currMonth), Math.Min(CInt(objcmp.AttendanceDay), Date.DaysInMonth(currYear, CInt(currMonth))))
            ' Going back a month starts from day 1 and then adds the clamped day minus one. For
            ' example, on 10 March with AttendanceDay 31, March 31 lies ahead, so the code moves
            ' to 1 February and adds 27 days in a non-leap year, giving 28 February.
            If OCurrentDate > Now Then
                OCurrentDate = New Date(currYear, CInt(currMonth), 1).AddMonths(-1)
                OCurrentDate = OCurrentDate.AddDays(Math.Min(CInt(objcmp.AttendanceDay), Date.DaysInMonth(OCurrentDate.Year, OCurrentDate.Month)) - 1)
            End If
            Dim prevYear As Integer = OCurrentDate.Year
            Dim prevMonth As String = OCurrentDate.Month
            Dim prevDay As String = OCurrentDate.Day

            ' Zero padding makes these strings match two-digit list values such as "03". The month
            ' and day dropdowns must carry values in that form for the SelectedValue assignments
            ' below to find an item.
            If (Now.Month < 10) Then
                currMonth = "0" & currMonth
            End If
            If (Now.Day < 10) Then
                currDay = "0" & currDay
            End If
            If OCurrentDate.Month < 10 Then
                prevMonth = "0" & prevMonth
            End If
            If OCurrentDate.Day < 10 Then
                prevDay = "0" & prevDay
            End If
            ' The from-year list spans three years before to two years after the default
            ' from-year. The integer arguments become the item text and value strings.
            ddlFromYears.Items.Add(New ListItem(prevYear - 3, prevYear - 3))
            ddlFromYears.Items.Add(New ListItem(prevYear - 2, prevYear - 2))
            ddlFromYears.Items.Add(New ListItem(prevYear - 1, prevYear - 1))
            ddlFromYears.Items.Add(New ListItem(prevYear, prevYear))
            ddlFromYears.Items.Add(New ListItem(prevYear + 1, prevYear + 1))
            ddlFromYears.Items.Add(New ListItem(prevYear + 2, prevYear + 2))
            ' The to-year list spans the same six-year window around the current year, so the two
            ' lists can differ when the default from-date falls in the previous year.
            ddlToYears.Items.Add(New ListItem(currYear - 3, currYear - 3))
            ddlToYears.Items.Add(New ListItem(currYear - 2, currYear - 2))
            ddlToYears.Items.Add(New ListItem(currYear - 1, currYear - 1))
            ddlToYears.Items.Add(New ListItem(currYear, currYear))
            ddlToYears.Items.Add(New ListItem(currYear + 1, currYear + 1))
            ddlToYears.Items.Add(New ListItem(currYear + 2, currYear + 2))

            ddlFromYears.SelectedValue = prevYear
            ddlFromMonths.SelectedValue = prevMonth
            ddlFromDays.SelectedValue = prevDay

            ddlToYears.SelectedValue = currYear
            ddlToMonths.SelectedValue = currMonth
            ddlToDays.SelectedValue = currDay
            ' The report table stays hidden until Timer1_Tick finds a finished run without errors.
            WndCommand0.VisibleOnLoad = True
            tblReport.Visible = False
        End If
    End Sub

    Protected Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Label1.Text = ""
        Dim currentDate As Date
        Try
            ' CDate parses the "year-month-day" string built from the dropdowns. An impossible
            ' combination such as 2023-02-30 throws, and the page shows the message and stops.
            currentDate = CDate(ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue)
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid From Date"
            Exit Sub
        End Try
        Dim todate As Date
        Try
            todate = CDate(ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue)
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid To Date"
            Exit Sub
        End Try
        If todate < currentDate Then
            Lbl_InvalidError.Text = "Invalid To Date"
            Exit Sub
        End If
        ' The limit is inclusive of both ends: 1 Jan to 31 Jan differs by 30 days and is allowed,
        ' while 1 Jan to 1 Feb differs by 31 and is rejected. This keeps the per-day columns
        ' filled by CalculateProcess within at most 31 slots.
        If (todate - currentDate).TotalDays > 30 Then
            Lbl_InvalidError.Text = "Maximum 31 days period allowed."
            Exit Sub
        End If
        If drpLocation.SelectedValue = "0" Then
            Lbl_InvalidError.Text = "Please Select Location"
            Exit Sub
        End If
        ' Any earlier report is hidden while the new run is computed.
        tblReport.Visible = False
        ' This random number keys every session entry for one run: the thread itself, and
        ' "Pointer", "dt", "dtDays", "Company" and "Error" each followed by the number. Timer1_Tick reads
        ' them back through this label.
        hiddenThreadId.Text = New Random().Next(1000000)
        ' Polling every 200 ms drives Timer1_Tick, which reads progress and results written by the
        ' worker thread.
        Timer1.Interval = 200
        Timer1.Enabled = True
        ' Only the dates are handed to the thread as strings. CalculateProcess still reads the
        ' employee-code box, the location dropdown and Session directly from this page instance
        ' while it runs.
        Dim strFromDate As String = ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue
        Dim strToDate As String = ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue
        Dim th As New Thread(Sub() CalculateProcess(hiddenThreadId.Text, strFromDate, strToDate))
        th.Start()
        ' The thread object is stored under the bare run number, and Timer1_Tick clears it when
        ' the run finishes.
        SyncLock ReportSessionLock
            Session(hiddenThreadId.Text) = th
        End SyncLock
        ' The button stays disabled until Timer1_Tick completes or fails, so a second click cannot
        ' start another run and overwrite the run number while one is still in progress.
        btnOk.Enabled = False
    End Sub
    ''' <summary>
    ''' Runs in two passes over the employee list. The first adds one computed row per employee per
    ''' day to dtAttendance. The second pivots those rows into one MonthlyReport row per employee
    ''' and then builds a single Days row of day numbers. Results are stored even after an
    ''' exception, because the final block lies outside the Try.
    ''' </summary>
    Private Sub CalculateProcess(ByVal ThreadName As String, ByVal FromDate As String, ByVal ToDate As String)
        Dim dt As New DailyReportDS.MonthlyReportDataTable
        Dim dtDays As New DailyReportDS.DaysDataTable
        Dim ObjCmp As New Data.Master.Company
        Try
            Dim EmpCode As String
            ' Spaces and single quotes are removed from the optional employee-code filter before
            ' it is passed on.
            EmpCode = txt_Employeecode.Text.Replace(" ", "").Replace("'", "")

            Dim err As New Data.Common.ErrorObj
            Dim ds As New DataSet

            ' GetAttendanceDataSet fills ObjCmp and ds, which must contain tables named
            ' dtEmployees and dtAttendance. A non-empty error message is rethrown so that the
            ' Catch below records the failure.
            Manage.AttendanceManagement.GetAttendanceDataSet(ObjCmp, ds, drpLocation.SelectedValue, CType(Session("LoginUser"), Data.Admin.User).Location, CType(Session("LoginUser"), Data.Admin.User).UserId, EmpCode, FromDate, ToDate, err, " asc")
            If err.Message <> "" Then Throw New Exception(err.Message)

            Dim dtEmployees As DataTable = ds.Tables("dtEmployees")
            Dim dtAttendance As DataTable = ds.Tables("dtAttendance")

            ' One Employee object is reused for every row, and its fields are overwritten on each
            ' pass. The second loop resets only the fields it needs for the output.
            Dim objEmployee As New Data.Master.Employee
            For i As Integer = 0 To dtEmployees.Rows.Count - 1 Step 1
                SyncLock ReportSessionLock
                    ' The counter is zero-based, so the first message reads "0 of N".
                    Session("Pointer" & ThreadName) = "Calculating Attendance " & i & " of " & dtEmployees.Rows.Count & " Employees"
                End SyncLock

                objEmployee.EmployeeId = dtEmployees.Rows(i).Item("EmployeeId")
                objEmployee.EmployeeCode = dtEmployees.Rows(i).Item("EmployeeCode")
                objEmployee.EmployeeName = dtEmployees.Rows(i).Item("EmployeeName")
                objEmployee.AttendanceLocation = dtEmployees.Rows(i).Item("AttendanceLocation")
                objEmployee.AttendanceLocationId = dtEmployees.Rows(i).Item("AttendanceLocationId")
                ' IIf evaluates both branches, which is harmless here because reading a DBNull
                ' item does not throw. Null columns become empty strings.
                objEmployee.Department = IIf(IsDBNull(dtEmployees.Rows(i).Item("Department")), "", dtEmployees.Rows(i).Item("Department"))
                objEmployee.Designation = IIf(IsDBNull(dtEmployees.Rows(i).Item("Designation")), "", dtEmployees.Rows(i).Item("Designation"))
                objEmployee.DefaultShiftCode = IIf(IsDBNull(dtEmployees.Rows(i).Item("DefaultShiftCode")), "", dtEmployees.Rows(i).Item("DefaultShiftCode"))
                objEmployee.WeeklyOff1 = IIf(IsDBNull(dtEmployees.Rows(i).Item("WeeklyOff1")), "", dtEmployees.Rows(i).Item("WeeklyOff1"))
                objEmployee.WeeklyOff2 = IIf(IsDBNull(dtEmployees.Rows(i).Item("WeeklyOff2")), "", dtEmployees.Rows(i).Item("WeeklyOff2"))
                objEmployee.WeeklyOffDays = IIf(IsDBNull(dtEmployees.Rows(i).Item("WeeklyOffDays")), "", dtEmployees.Rows(i).Item("WeeklyOffDays"))
                objEmployee.AllPunchConsideration = IIf(IsDBNull(dtEmployees.Rows(i).Item("AllPunchConsideration")), "", dtEmployees.Rows(i).Item("AllPunchConsideration"))
                objEmployee.OverTimeApplicable = IIf(IsDBNull(dtEmployees.Rows(i).Item("OverTimeApplicable")), "", dtEmployees.Rows(i).Item("OverTimeApplicable"))
                Dim currentDate As Date = CDate(FromDate)
                ' One row is calculated for each calendar day from FromDate to ToDate inclusive,
                ' and ToDate is parsed again on each check.
                While currentDate <= CDate(ToDate)
                    Dim NewRow As DataRow = dtAttendance.NewRow()
                    Manage.AttendanceManagement.CalculateAttendance(NewRow, currentDate, ObjCmp, objEmployee, ds, FromDate, FromDate)
                    dtAttendance.Rows.Add(NewRow)
                    currentDate = currentDate.AddDays(1)
                End While
            Next

            Try
                ' Setting the key fails if any EmployeeCode and AttendanceDate pair repeats. That
                ' failure is swallowed, and the Select calls below work with or without a key.
                dtAttendance.PrimaryKey = New DataColumn() {dtAttendance.Columns("EmployeeCode"), dtAttendance.Columns("AttendanceDate")}
            Catch ex As Exception

            End Try
            ' These totals are declared once and reset for each employee inside the loop.
            Dim TotalPresents As Decimal = 0
            Dim TotalLate As Integer = 0
            Dim TotalEarly As Integer = 0
            Dim TotalAbsents As Decimal = 0
            Dim TotalDuration As Integer = 0
            Dim TotalOverTime As Integer = 0
            Dim TotalLeaves As Decimal = 0
            Dim TotalCompOffs As Decimal = 0
            Dim TotalWeeklyOffs As Decimal = 0
            Dim TotalHolidays As Decimal = 0
            Dim TotalWeeklyOffPresents As Decimal = 0
            Dim TotalHolidayPresents As Decimal = 0
            Dim strSummary As String = ""
            For i As Integer = 0 To dtEmployees.Rows.Count - 1 Step 1
                SyncLock ReportSessionLock
                    Session("Pointer" & ThreadName) = "Generating Report " & i & " of " & dtEmployees.Rows.Count & " Employees"
                End SyncLock


                objEmployee.EmployeeId = dtEmployees.Rows(i).Item("EmployeeId")
                objEmployee.EmployeeCode = dtEmployees.Rows(i).Item("EmployeeCode")
                objEmployee.EmployeeName = dtEmployees.Rows(i).Item("EmployeeName")
                objEmployee.Department = IIf(IsDBNull(dtEmployees.Rows(i).Item("Department")), "", dtEmployees.Rows(i).Item("Department"))
                objEmployee.Designation = IIf(IsDBNull(dtEmployees.Rows(i).Item("Designation")), "", dtEmployees.Rows(i).Item("Designation"))

                Dim NewRow As DataRow = dt.NewRow()
                NewRow.Item("EmployeeCode") = objEmployee.EmployeeCode
                NewRow.Item("EmployeeName") = objEmployee.EmployeeName
                NewRow.Item("Department") = objEmployee.Department
                NewRow.Item("Designation") = objEmployee.Designation

                TotalPresents = 0
                TotalAbsents = 0
                TotalLeaves = 0
                TotalWeeklyOffs = 0
                TotalHolidays = 0
                TotalCompOffs = 0
                TotalWeeklyOffPresents = 0
                TotalHolidayPresents = 0
                TotalLate = 0
                TotalEarly = 0
                TotalDuration = 0
                TotalOverTime = 0
                strSummary = ""

                ' cnt is the one-based day slot shared with the Day columns of dtDays. It advances
                ' even when no row is found, so slots stay aligned with dates. For example, from
                ' 21 Jan, slot 1 is 21 Jan and slot 11 is 31 Jan.
                Dim cnt As Integer = 1
                Dim currentDate As Date = CDate(FromDate)
                While currentDate <= CDate(ToDate)
                    ' Dates are formatted as yyyy-MM-dd so that the filter compares AttendanceDate
                    ' against a fixed textual form.
                    Dim dr() As DataRow = dtAttendance.Select("EmployeeCode ='" & objEmployee.EmployeeCode & "' and AttendanceDate='" & currentDate.ToString("yyyy-MM-dd") & "'")
                    If dr.Length > 0 Then
                        ' Approved duration and overtime replace the computed values before they
                        ' are displayed and added to the totals.
                        If (dr(0)("ApprovedDuration") <> "") Then dr(0)("Duration") = dr(0)("ApprovedDuration")
                        If (dr(0)("ApprovedOverTime") <> "") Then dr(0)("OverTime") = dr(0)("ApprovedOverTime")
                        NewRow("Shift" & cnt) = dr(0)("ShiftCode")
                        NewRow("Status" & cnt) = dr(0)("Status")
                        NewRow("InTime" & cnt) = dr(0)("InTime")
                        NewRow("OutTime" & cnt) = dr(0)("OutTime")
                        NewRow("Overtime" & cnt) = convertMinutesToHHMM(dr(0)("OverTime"))
                        NewRow("Duration" & cnt) = convertMinutesToHHMM(dr(0)("Duration"))

                        NewRow("LateBy" & cnt) = convertMinutesToHHMM(dr(0)("LateBy"))
                        NewRow("EarlyBy" & cnt) = convertMinutesToHHMM(dr(0)("EarlyBy"))
                        ' Column values are converted implicitly to the Integer and Decimal
                        ' totals, so LateBy, EarlyBy, Duration and OverTime must hold numeric
                        ' minute counts.
                        TotalLate += dr(0)("LateBy")
                        TotalEarly += dr(0)("EarlyBy")

                        TotalDuration += dr(0)("Duration")
                        TotalOverTime += dr(0)("OverTime")

                        TotalPresents += dr(0)("Present")
                        TotalAbsents += dr(0)("Absent")
                        TotalLeaves += dr(0)("Leave")
                        TotalWeeklyOffs += dr(0)("WeeklyOff")
                        TotalHolidays += dr(0)("Holiday")
                        TotalWeeklyOffPresents += dr(0)("WeeklyOffPresent")
                        TotalHolidayPresents += dr(0)("HolidayPresent")
                        TotalCompOffs += dr(0)("CompOff")

                        ' Removing the matched row means later Select calls scan a smaller table,
                        ' and the same row cannot be counted twice.
                        dtAttendance.Rows.Remove(dr(0))
                    End If
                    currentDate = currentDate.AddDays(1)
                    cnt += 1
                End While

                NewRow("Present") = TotalPresents
                NewRow("Absent") = TotalAbsents
                NewRow("Leave") = TotalLeaves
                NewRow("WeeklyOff") = TotalWeeklyOffs
                NewRow("Holiday") = TotalHolidays
                NewRow("CompOff") = TotalCompOffs
                NewRow("WeeklyOffPresent") = TotalWeeklyOffPresents
                NewRow("HolidayPresent") = TotalHolidayPresents
                ' Totals are formatted with DisplayZero set, so a zero total prints "00:00"
                ' instead of disappearing from the summary.
                strSummary = "Present: " & TotalPresents & "  Absent: " & TotalAbsents & "  Leaves: " & TotalLeaves & "  CompOffs: " & TotalCompOffs & "  Weekly Offs: " & TotalWeeklyOffs & "  Holidays: " & TotalHolidays & "  WOP: " & TotalWeeklyOffPresents & "  HP: " & TotalHolidayPresents & "  Total Late: " & convertMinutesToHHMM(TotalLate, True) & "  Total Early: " & convertMinutesToHHMM(TotalEarly, True) & "  Total Duration: " & convertMinutesToHHMM(TotalDuration, True) & "  Total OverTime: " & convertMinutesToHHMM(TotalOverTime, True) & ""
                NewRow("Summary") = strSummary
                dt.Rows.Add(NewRow)

            Next
            ' The Days row fills Day1 to DayN with day-of-month numbers that line up with the
            ' per-day slots. For example, 30 Jan to 2 Feb gives "30", "31", "1" and "2".
            Dim iDays As Integer = 1
            Dim currentDate1 As Date = CDate(FromDate)
            Dim Days As DataRow = dtDays.NewDaysRow()
            While currentDate1 <= CDate(ToDate)
                Days("Day" & iDays) = CStr(currentDate1.Day)
                currentDate1 = currentDate1.AddDays(1)
                iDays += 1
            End While
            dtDays.Rows.Add(Days)
        Catch Ex As Exception
            SyncLock ReportSessionLock
                Session("Error" & ThreadName) = True
            End SyncLock

        End Try
        ' Pointer becomes empty only here, inside the same lock as the results. A tick that sees
        ' the empty Pointer therefore also finds dt, dtDays and Company in place.
        SyncLock ReportSessionLock
            Session("Company" & ThreadName) = ObjCmp
            Session("dt" & ThreadName) = dt
            Session("dtDays" & ThreadName) = dtDays
            Session("Pointer" & ThreadName) = ""
        End SyncLock
    End Sub
    ''' <summary>
    ''' Takes the minutes as a string and relies on Visual Basic's implicit conversion for the
    ''' comparisons and for FromMinutes. For example, 90 gives "01:30" and 1500 gives "01:01:00" in
    ''' days, hours and minutes. The day part is added from 1440 minutes upward because hh wraps
    ''' within a day. A zero result becomes an empty string unless DisplayZero is set.
    ''' </summary>
    Public Function convertMinutesToHHMM(ByVal minutes As String, Optional ByVal DisplayZero As Boolean = False) As String
        ' An empty value returns "00:00" only when DisplayZero is set.
        If minutes = "" And DisplayZero Then
            Return "00:00"
        End If

        Dim TempStr As String = ""
        If minutes >= 1440 Then
            TempStr = TimeSpan.FromMinutes(minutes).ToString("dd\:hh\:mm")
        Else
            TempStr = TimeSpan.FromMinutes(minutes).ToString("hh\:mm")
        End If
        If TempStr = "00:00" And Not DisplayZero Then
            Return ""
        End If
        Return TempStr
    End Function

    ''' <summary>
    ''' Polls the worker's session entries under the shared lock. A missing Pointer means the worker
    ''' has not yet written anything, and the timer keeps running. A non-empty Pointer is progress
    ''' text to display. An empty Pointer means the run has finished and the report can be bound.
    ''' </summary>
    Protected Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            SyncLock ReportSessionLock

            If Session("Pointer" & hiddenThreadId.Text) Is Nothing Then
                Return
            End If
            If Session("Pointer" & hiddenThreadId.Text).ToString = "" Then
                ' The report table is shown only when no Error flag was stored for this run.
                tblReport.Visible = Session("Error" & hiddenThreadId.Text) Is Nothing
                btnOk.Enabled = True
                Label1.Text = If(Session("Error" & hiddenThreadId.Text) Is Nothing, "Report Generated Successfully.", "Report could not be generated.")
                Dim ObjCmp As Data.Master.Company = CType(Session("Company" & hiddenThreadId.Text), Data.Master.Company)
                Dim companyLogo As String = ""
                Dim dt As DailyReportDS.MonthlyReportDataTable = CType(Session("dt" & hiddenThreadId.Text), DailyReportDS.MonthlyReportDataTable)
                Dim dtDays As DailyReportDS.DaysDataTable = CType(Session("dtDays" & hiddenThreadId.Text), DailyReportDS.DaysDataTable)

                Dim rdsMonthly As New ReportDataSource()
                rdsMonthly.Name = "MonthlyDS"
                rdsMonthly.Value = dt
                Dim rdsDays As New ReportDataSource()
                rdsDays.Name = "DaysDS"
                rdsDays.Value = dtDays

                Me.ReportViewer1.ProcessingMode = ProcessingMode.Local
                Me.ReportViewer1.PageCountMode = PageCountMode.Estimate
                ' The report file is chosen from the two dropdowns: Detailed or Basic by the type
                ' selection, and Department or Designation grouping by whether "Department"
                ' appears in the group-by value.
                If drpReportType.SelectedValue.Contains("Detailed") Then
                    If drpGroupBy.SelectedValue.Contains("Department") Then
                        Me.ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Monthly_Detailed_Attendance_Department.rdlc"
                    Else
                        Me.ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Monthly_Detailed_Attendance_Designation.rdlc"
                    End If
                Else
                    If drpGroupBy.SelectedValue.Contains("Department") Then
                        Me.ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Monthly_Basic_Attendance_Department.rdlc"
                    Else
                        Me.ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Monthly_Basic_Attendance_Designation.rdlc"
                    End If
                End If
                ' This fallback value stays in place when the company's Logo is missing or has no
                ' comma. Otherwise the text after the first comma of Logo is passed to the report.
                companyLogo = "R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw=="
                Try
                    companyLogo = ObjCmp.Logo.Split(",")(1)
                Catch ex As Exception

                End Try
                Dim params As New List(Of ReportParameter)()
                Dim rp1 As New ReportParameter("Logo", companyLogo)
                params.Add(rp1)
                Dim rp2 As New ReportParameter("ReportName", "Monthly Attendance Report")
                params.Add(rp2)
                Dim rp3 As New ReportParameter("CompanyName", ObjCmp.Name + " - " + drpLocation.SelectedItem.Text)
                params.Add(rp3)
                ' The header range is rebuilt from the dropdowns at render time and printed as
                ' dd-MMM-yyyy.
                Dim rp4 As New ReportParameter("AttendanceDate", CDate(ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue).ToString("dd-MMM-yyyy") & " - " & CDate(ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue).ToString("dd-MMM-yyyy"))
                params.Add(rp4)
                Dim rp5 As New ReportParameter("Footer", "Report taken by " & CType(Session("LoginUser"), Data.Admin.User).Login & " on " & Now.ToString("dd-MMM-yyyy HH:mm"))
                params.Add(rp5)
                Me.ReportViewer1.LocalReport.SetParameters(params)

                ' The data sources are cleared before they are added, so MonthlyDS and DaysDS each
                ' appear once. These names must match the dataset names in the chosen report file.
                Me.ReportViewer1.LocalReport.DataSources.Clear()
                Me.ReportViewer1.LocalReport.DataSources.Add(rdsMonthly)
                Me.ReportViewer1.LocalReport.DataSources.Add(rdsDays)
                Me.ReportViewer1.BackColor = Color.White
                ' Polling stops once the report is bound.
                Timer1.Enabled = False

                ' All six session entries for this run are removed so that finished runs do not
                ' pile up in the session.
                Session(hiddenThreadId.Text) = Nothing
                Session("Pointer" & hiddenThreadId.Text) = Nothing
                Session("dt" & hiddenThreadId.Text) = Nothing
                Session("dtDays" & hiddenThreadId.Text) = Nothing
                Session("Company" & hiddenThreadId.Text) = Nothing
                Session("Error" & hiddenThreadId.Text) = Nothing
            Else
                ' Shows the worker's latest progress message, such as "Generating Report 3 of 40
                ' Employees".
                Label1.Text = Session("Pointer" & hiddenThreadId.Text)
            End If
            End SyncLock
        Catch ex As Exception
            ' Any failure while the run is being read or bound stops polling, re-enables the
            ' button and reports failure.
            Timer1.Enabled = False
            btnOk.Enabled = True
            tblReport.Visible = False
            Label1.Text = "Report could not be generated."
        End Try
    End Sub
End Class
