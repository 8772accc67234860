Imports System.Globalization
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>
    ''' The attendance of employees, calculated day by day from their punches (devicelogs), their
    ''' shift (shiftschedule, else the default shift; shifttypes, else the company's work times),
    ''' weekly offs, holidays and their approved leaves, out-duties and comp-offs.
    ''' </summary>
    Partial Public Class AttendanceManagement

        ''' <summary>
        ''' The columns dtEmployees must have even when its query fails; GetAttendanceDataSet adds
        ''' any missing ones after the Try so callers reading these names still find them.
        ''' AttendanceLocation is the base location's Code, AttendanceLocationId its Id.
        ''' </summary>
        Private Const EmployeeColumns As String = "EmployeeId,EmployeeCode,EmployeeName,AttendanceLocation,AttendanceLocationId,Department,Designation,DefaultShiftCode,WeeklyOff1,WeeklyOff2,WeeklyOffDays,AllPunchConsideration,OverTimeApplicable"

        ''' <summary>The columns CalculateAttendance fills; minutes and day fractions as text.</summary>
        Private Const AttendanceColumns As String = "EmployeeCode,EmployeeName,Department,Designation,Shift,ShiftCode,InTime,OutTime,Duration,OverTime,LateBy,EarlyBy,OutDuty," &
            "ApprovedDuration,ApprovedOverTime,Status,Punches,Present,Absent,WeeklyOff,Holiday,Leave,LeaveTypeCode,CompOff,WeeklyOffPresent,HolidayPresent"

        ''' <summary>
        ''' Fills Company from the stored settings and adds to ds: dtEmployees (the employees with base
        ''' location LocationId ("0" = all) within UserLocation, EmployeeCodes a comma list, "" = all),
        ''' the punches, shift types, shift schedule, holidays and approved leaves, out-duties and
        ''' comp-offs around FromDate..ToDate ("yyyy-MM-dd"), and an empty dtAttendance for
        ''' CalculateAttendance's rows.
        ''' </summary>
        Public Shared Sub GetAttendanceDataSet(Company As Company, ds As DataSet, LocationId As String, UserLocation As String, UserId As String, EmployeeCodes As String,
                                               FromDate As String, ToDate As String, ByRef err As ErrorObj, SortOrder As String)
            Dim dtEmployees As New DataTable("dtEmployees")
            Dim dtAttendance As New DataTable("dtAttendance")
            ' AttendanceDate is the only typed column; EnsureColumns adds the rest as text, so
            ' CalculateAttendance stores minutes and day fractions as strings.
            dtAttendance.Columns.Add("AttendanceDate", GetType(Date))
            EnsureColumns(dtAttendance, AttendanceColumns)
            Try
                ' Loaded first because CalculateAttendance falls back on the company's work times,
                ' full-day duration, punch windows and DuplicatePunchSeconds wherever a shift type
                ' gives none.
                CompanyManagement.GetCompanyDetails(Company, err)
                ' The FROM..WHERE clause is kept as text so FillPunches can reuse it as a
                ' subquery, limiting punches to exactly these employees. EmployeeFilter(0) binds
                ' @p0 and @p1; FIND_IN_SET matches @p2 item by item, so "E1,E2" selects those two
                ' codes and "" selects all.
                Dim employees As String = "FROM employees e LEFT JOIN locations l ON l.Id = e.AttendanceLocationId WHERE " & EmployeeFilter(0) &
                    " AND (@p2 = '' OR FIND_IN_SET(e.EmployeeCode, @p2))"
                ' One value array serves every query of this call: @p0..@p2 for the employee
                ' filter and @p3, @p4 for the widened date range; each query uses only the
                ' parameters it names.
                Dim values As Object() = EmployeeValues(LocationId, UserLocation, EmployeeCodes, FromDate, ToDate)
                DatabaseConnection.Fill(dtEmployees, "SELECT CAST(e.EmployeeId AS CHAR) AS EmployeeId, e.EmployeeCode, e.EmployeeName, IFNULL(l.Code, '') AS AttendanceLocation, " &
                    "e.AttendanceLocationId, e.Department, e.Designation, e.DefaultShiftCode, e.WeeklyOff1, e.WeeklyOff2, e.WeeklyOffDays, e.AllPunchConsideration, " &
                    "e.OverTimeApplicable " & employees & " ORDER BY e.EmployeeCode" & SortDirection(SortOrder), values)
                FillDayData(ds, employees, values)
            Catch ex As Exception
                ' The error is only recorded; the method goes on so the caller still gets both
                ' tables.
                err.Message = ex.Message
            End Try
            ' Runs even after an error, so dtEmployees and dtAttendance are added with their
            ' columns, empty or partly filled when a query failed.
            EnsureColumns(dtEmployees, EmployeeColumns)
            ds.Tables.Add(dtEmployees)
            ds.Tables.Add(dtAttendance)
        End Sub

        ''' <summary>
        ''' Fills dr (a dtAttendance row) for the employee on AttendanceDate from the data that
        ''' GetAttendanceDataSet put in ds. FromDate and ToDate are not needed: ds holds the range.
        ''' </summary>
        Public Shared Sub CalculateAttendance(dr As DataRow, AttendanceDate As Date, Company As Company, Employee As Employee, ds As DataSet, FromDate As String, ToDate As String)
            ' The time of day is dropped so every comparison below is against midnight of the
            ' attendance day.
            Dim day As Date = AttendanceDate.Date
            dr("AttendanceDate") = day
            dr("EmployeeCode") = Employee.EmployeeCode
            dr("EmployeeName") = Employee.EmployeeName
            dr("Department") = Employee.Department
            dr("Designation") = Employee.Designation

            ' The shift: the schedule's code for the day, else the employee's default shift.
            Dim shiftCode As String = If(Employee.DefaultShiftCode, "")
            ' Every matching schedule row overwrites shiftCode, so when an employee has several
            ' rows for one day the last one read wins. EmployeeId is compared as text, which is
            ' why the query casts it to CHAR.
            For Each row As DataRow In ds.Tables("dtShiftSchedule").Rows
                If row("EmployeeId").ToString() = Employee.EmployeeId AndAlso CDate(row("ShiftDate")).Date = day Then shiftCode = row("ShiftCode").ToString()
            Next
            ' Company settings first, each falling back to a fixed value when not "HH:mm": begin
            ' 09:00, end 18:00, full day 8 hours, punches from 2 hours before begin to 4 hours
            ' after end.
            Dim begin As TimeSpan = Minutes(Company.WorkBeginTime, 9 * 60), finish As TimeSpan = Minutes(Company.WorkEndTime, 18 * 60)
            Dim fullDay As TimeSpan = Minutes(Company.FullDayDuration, 8 * 60)
            Dim before As TimeSpan = Minutes(Company.PunchBeginBefore, 2 * 60), after As TimeSpan = Minutes(Company.PunchEndAfter, 4 * 60)
            ' A shift type whose Code matches (ignoring case) replaces each value it holds as
            ' "HH:mm" and keeps the earlier one otherwise. On the weekday named in PartialDay (an
            ' English day name such as "Saturday"; "None" never matches) the partial begin, end
            ' and duration apply. No match, or an empty code, leaves the company's times.
            For Each row As DataRow In ds.Tables("dtShiftTypes").Rows
                If String.Equals(row("Code").ToString(), shiftCode, StringComparison.OrdinalIgnoreCase) Then
                    Dim isPartial As Boolean = String.Equals(row("PartialDay").ToString(), day.DayOfWeek.ToString(), StringComparison.OrdinalIgnoreCase)
                    begin = Minutes(row(If(isPartial, "PartialDayBeginTime", "BeginTime")).ToString(), begin.TotalMinutes)
                    finish = Minutes(row(If(isPartial, "PartialDayEndTime", "EndTime")).ToString(), finish.TotalMinutes)
                    fullDay = Minutes(row(If(isPartial, "PartialDayDuration", "FullDayDuration")).ToString(), fullDay.TotalMinutes)
                    before = Minutes(row("PunchBeginBefore").ToString(), before.TotalMinutes)
                    after = Minutes(row("PunchEndAfter").ToString(), after.TotalMinutes)
                End If
            Next
            ' An end not after the begin means a night shift ending next morning. Example: begin
            ' 22:00, end 06:00, before 2 hours, after 4 hours gives a punch window from 20:00 on
            ' the day to 10:00 the next day.
            Dim shiftStart As Date = day + begin, shiftEnd As Date = day + finish
            If shiftEnd <= shiftStart Then shiftEnd = shiftEnd.AddDays(1)
            ' Both columns receive the code, even when no shift type has it.
            dr("Shift") = shiftCode
            dr("ShiftCode") = shiftCode

            ' The punches between the shift's begin less PunchBeginBefore and its end plus
            ' PunchEndAfter; a punch within DuplicatePunchSeconds of the one kept before counts once.
            Dim duplicate As Integer
            ' Text that is not a whole number leaves 0, and then no punch is dropped as a
            ' duplicate.
            Integer.TryParse(Company.DuplicatePunchSeconds, duplicate)
            Dim punches As New List(Of Date)
            For Each row As DataRow In ds.Tables("dtPunches").Rows
                Dim at As Date = CDate(row("LogDate"))
                ' Depends on dtPunches being in time order per employee (FillPunches sorts it),
                ' since each punch is compared with the last one kept. Example with 60 seconds:
                ' 09:00:10, 09:00:50 and 09:05:00 keep the first and third; the second is within
                ' 60 seconds of the first.
                If row("EmployeeCode").ToString() = Employee.EmployeeCode AndAlso at >= shiftStart - before AndAlso at <= shiftEnd + after Then
                    If punches.Count = 0 OrElse (at - punches(punches.Count - 1)).TotalSeconds >= duplicate Then punches.Add(at)
                End If
            Next
            Dim duration, late, early, overtime As Integer
            If punches.Count >= 2 Then
                ' With AllPunchConsideration "Yes" punches pair up as in/out (first-second,
                ' third-fourth, ...) and an odd last punch is left out; otherwise the span from
                ' first to last counts. Example 09:00, 13:00, 14:00, 18:00: pairs give 240 + 240 =
                ' 480 minutes, the span 540. Each part is floored to whole minutes.
                If Employee.AllPunchConsideration = "Yes" Then
                    For i As Integer = 0 To punches.Count - 2 Step 2
                        duration += CInt(Math.Floor((punches(i + 1) - punches(i)).TotalMinutes))
                    Next
                Else
                    duration = CInt(Math.Floor((punches(punches.Count - 1) - punches(0)).TotalMinutes))
                End If
                ' Early leaving needs an out punch; a last punch after the shift end gives 0, not
                ' a negative value.
                early = Math.Max(0, CInt(Math.Floor((shiftEnd - punches(punches.Count - 1)).TotalMinutes)))
            End If
            ' A single punch still sets lateness; punching in before the shift begin gives 0.
            If punches.Count >= 1 Then late = Math.Max(0, CInt(Math.Floor((punches(0) - shiftStart).TotalMinutes)))
            ' Overtime is worked minutes beyond the full day, e.g. 540 worked against 480 gives
            ' 60; with fewer than two punches duration is 0, so overtime is 0.
            If Employee.OverTimeApplicable = "Yes" Then overtime = Math.Max(0, duration - CInt(fullDay.TotalMinutes))
            ' Only the clock time is shown, so an out punch after midnight on a night shift
            ' appears without its next-day date.
            dr("InTime") = If(punches.Count >= 1, punches(0).ToString("HH:mm"), "")
            dr("OutTime") = If(punches.Count >= 2, punches(punches.Count - 1).ToString("HH:mm"), "")
            dr("Punches") = String.Join(", ", punches.Select(Function(p) p.ToString("HH:mm")))
            dr("Duration") = CStr(duration)
            dr("LateBy") = CStr(late)
            dr("EarlyBy") = CStr(early)
            dr("OverTime") = CStr(overtime)
            ' No approved values are worked out here; the columns are left empty.
            dr("ApprovedDuration") = ""
            dr("ApprovedOverTime") = ""

            ' The kind of day.
            Dim weekday As String = day.DayOfWeek.ToString()
            ' Week of the month by day number: days 1-7 are week 1, 8-14 week 2, up to days 29-31
            ' as week 5; the 15th gives (14 \ 7) + 1 = 3.
            Dim weekOfMonth As String = CStr((day.Day - 1) \ 7 + 1)
            ' WeeklyOff1 is off every week; WeeklyOff2 only in the weeks listed in WeeklyOffDays,
            ' or every week when that list is blank or only commas. Example: WeeklyOff2 "Saturday"
            ' with WeeklyOffDays "2,4" makes the Saturday on the 10th (week 2) off and the one on
            ' the 17th (week 3) a working day.
            Dim weeklyOff As Boolean = String.Equals(Employee.WeeklyOff1, weekday, StringComparison.OrdinalIgnoreCase) OrElse
                (String.Equals(Employee.WeeklyOff2, weekday, StringComparison.OrdinalIgnoreCase) AndAlso
                 (If(Employee.WeeklyOffDays, "").Trim(","c, " "c) = "" OrElse Employee.WeeklyOffDays.Split(","c).Any(Function(w) w.Trim() = weekOfMonth)))
            ' A holiday with LocationId 0 applies to every employee, otherwise only to employees
            ' whose base location Id matches.
            Dim holiday As Boolean = ds.Tables("dtHolidays").Rows.Cast(Of DataRow)().Any(Function(h) CDate(h("Date")).Date = day AndAlso
                (CInt(h("LocationId")) = 0 OrElse CInt(h("LocationId")) = Employee.AttendanceLocationId))
            Dim leave As Double = 0, leaveType As String = ""
            For Each row As DataRow In ds.Tables("dtLeaves").Rows
                ' Only the first approved leave covering the day counts (the leave = 0 test);
                ' leaves come ordered by FromDate, so with overlapping leaves the
                ' earliest-starting one gives the type. A Duration containing "Half" is half a
                ' day, anything else a full day.
                If row("EmployeeCode").ToString() = Employee.EmployeeCode AndAlso CDate(row("FromDate")).Date <= day AndAlso CDate(row("ToDate")).Date >= day AndAlso leave = 0 Then
                    leave = If(row("Duration").ToString().Contains("Half"), 0.5, 1)
                    leaveType = row("LeaveTypeCode").ToString()
                End If
            Next
            Dim compOff As Double = 0, outDuty As Integer = 0, onOutDuty As Boolean = False
            For Each row As DataRow In ds.Tables("dtCompOffs").Rows
                ' Unlike leaves, a later comp-off row for the same day overwrites an earlier one.
                If row("EmployeeCode").ToString() = Employee.EmployeeCode AndAlso CDate(row("Date")).Date = day Then compOff = If(row("Duration").ToString().Contains("Half"), 0.5, 1)
            Next
            For Each row As DataRow In ds.Tables("dtOutDuties").Rows
                If row("EmployeeCode").ToString() = Employee.EmployeeCode AndAlso CDate(row("Date")).Date = day Then
                    onOutDuty = True
                    ' The minutes are measured against the full day of the shift found above,
                    ' which OutDutyMinutes uses for "Half" and "Full" durations.
                    outDuty = OutDutyMinutes(row("Duration").ToString(), CInt(fullDay.TotalMinutes))
                End If
            Next
            ' OutDuty is reported on holidays and weekly offs too; only the working-day branch
            ' uses it in the status.
            dr("OutDuty") = CStr(outDuty)
            dr("LeaveTypeCode") = leaveType

            Dim present, absent, weeklyOffDay, holidayDay, weeklyOffPresent, holidayPresent As Double
            Dim status As String
            ' A holiday outranks a weekly off, and on either kind of day leave and comp-off are
            ' cleared so they are not counted. Punching in turns H into HP and WO into WOP.
            If holiday Then
                holidayDay = 1
                holidayPresent = If(punches.Count > 0, 1, 0)
                status = If(punches.Count > 0, "HP", "H")
                leave = 0 : compOff = 0 : leaveType = ""
            ElseIf weeklyOff Then
                weeklyOffDay = 1
                weeklyOffPresent = If(punches.Count > 0, 1, 0)
                status = If(punches.Count > 0, "WOP", "WO")
                leave = 0 : compOff = 0 : leaveType = ""
            Else
                ' A working day: leave first, then comp-off, then the time worked (a full day, half
                ' of it, or an out-duty), and what is left is absence (none on days still to come).
                Dim rest As Double = 1
                ' The day is one unit shared out in this order, each share capped by what remains.
                ' Example: a half-day leave and 300 minutes worked on a 480-minute day: leave 0.5,
                ' rest 0.5; 300 reaches half of 480, so worked and present are 0.5; absent 0;
                ' status "½P½L".
                leave = Math.Min(leave, rest) : rest -= leave
                compOff = Math.Min(compOff, rest) : rest -= compOff
                ' An approved out-duty counts as a whole day worked whatever the punches; without
                ' one, the full duration is a whole day and at least half of it is half a day.
                Dim worked As Double = If(onOutDuty OrElse duration >= fullDay.TotalMinutes, 1, If(duration >= fullDay.TotalMinutes / 2, 0.5, 0))
                present = Math.Min(worked, rest) : rest -= present
                ' Days after today are never absent, so a future day with no leave, comp-off or
                ' out-duty ends with every share 0 and an empty Status; today itself can be
                ' absent.
                absent = If(day > Date.Today, 0, rest)
                ' Half present and half absent reads "½P" alone rather than "½P½A".
                If present = 0.5 AndAlso absent = 0.5 AndAlso leave = 0 AndAlso compOff = 0 Then
                    status = "½P"
                Else
                    ' Codes join as present (OD when an out-duty covered a short day), leave,
                    ' comp-off, absent; e.g. 0.5 leave and 0.5 absent give "½L½A", and a past day
                    ' with nothing gives "A".
                    status = Part(present, If(onOutDuty AndAlso duration < fullDay.TotalMinutes, "OD", "P")) & Part(leave, "L") & Part(compOff, "CO") & Part(absent, "A")
                End If
            End If
            ' Written again because the holiday and weekly-off branches clear the leave type set
            ' above.
            dr("LeaveTypeCode") = leaveType
            dr("Status") = status
            ' Fractions use the invariant culture, so half a day is written "0.5" whatever the
            ' server culture.
            dr("Present") = Fraction(present)
            dr("Absent") = Fraction(absent)
            dr("WeeklyOff") = Fraction(weeklyOffDay)
            dr("Holiday") = Fraction(holidayDay)
            dr("Leave") = Fraction(leave)
            dr("CompOff") = Fraction(compOff)
            dr("WeeklyOffPresent") = Fraction(weeklyOffPresent)
            dr("HolidayPresent") = Fraction(holidayPresent)
        End Sub

        ''' <summary>
        ''' Adds to ds dtEmployees (EmployeeId, EmployeeCode, EmployeeName, Department, Designation of
        ''' the employees with base location LocationId, "0" = all, and EmployeeCodes, a comma list,
        ''' "" = all), their punches around FromDate..ToDate and an empty dtAttendance for
        ''' CalculatePeriodwiseAttendance's rows.
        ''' </summary>
        Public Shared Sub GetPeriodAttendanceDataSet(ds As DataSet, LocationId As String, EmployeeCodes As String, FromDate As String, ToDate As String, ByRef err As ErrorObj, SortOrder As String)
            Dim dtEmployees As New DataTable("dtEmployees")
            Dim dtAttendance As New DataTable("dtAttendance")
            dtAttendance.Columns.Add("EmployeeCode")
            dtAttendance.Columns.Add("AttendanceDate", GetType(Date))
            ' Each of the three periods gets its own four text columns, P1InTime through P3Status,
            ' which CalculatePeriodwiseAttendance fills.
            For k As Integer = 1 To 3
                EnsureColumns(dtAttendance, "P" & k & "InTime,P" & k & "OutTime,P" & k & "Duration,P" & k & "Status")
            Next
            Try
                Dim employees As String = "FROM employees e LEFT JOIN locations l ON l.Id = e.AttendanceLocationId WHERE " & EmployeeFilter(0) &
                    " AND (@p2 = '' OR FIND_IN_SET(e.EmployeeCode, @p2))"
                ' UserLocation is passed as "", so this report applies no user-location
                ' restriction; only LocationId and EmployeeCodes filter the employees.
                Dim values As Object() = EmployeeValues(LocationId, "", EmployeeCodes, FromDate, ToDate)
                DatabaseConnection.Fill(dtEmployees, "SELECT CAST(e.EmployeeId AS CHAR) AS EmployeeId, e.EmployeeCode, e.EmployeeName, e.Department, e.Designation " &
                    employees & " ORDER BY e.EmployeeCode" & SortDirection(SortOrder), values)
                ' Only punches are loaded: the period report uses no shifts, holidays or leaves.
                FillPunches(ds, employees, values)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dtEmployees, "EmployeeId,EmployeeCode,EmployeeName,Department,Designation")
            ds.Tables.Add(dtEmployees)
            ds.Tables.Add(dtAttendance)
        End Sub

        ''' <summary>
        ''' Fills dr for the employee on AttendanceDate, period by period: the first and last punch
        ''' within the period's begin and end time, the minutes between them, and Status "1" when they
        ''' reach the period's duration (else its length), "0.5" at half of it, else "0". A period not
        ''' enabled gets Status "0" and no times.
        ''' </summary>
        Public Shared Sub CalculatePeriodwiseAttendance(dr As DataRow, AttendanceDate As Date, PeriodSettings As PeriodSettings, Employee As Employee, ds As DataSet, FromDate As String, ToDate As String)
            Dim day As Date = AttendanceDate.Date
            dr("EmployeeCode") = Employee.EmployeeCode
            dr("AttendanceDate") = day
            For k As Integer = 1 To 3
                Dim p As String = "P" & k
                ' Reads the period's settings by property name, Period1BeginTime and so on;
                ' renaming a PeriodSettings property breaks this lookup at run time.
                Dim setting As Func(Of String, String) = Function(field) CStr(GetType(PeriodSettings).GetProperty("Period" & k & field).GetValue(PeriodSettings))
                ' Cleared before the enabled check, so a disabled period or one without punches
                ' still shows Duration and Status "0".
                dr(p & "InTime") = "" : dr(p & "OutTime") = "" : dr(p & "Duration") = "0" : dr(p & "Status") = "0"
                If setting("Status") <> "1" Then Continue For
                ' A begin or end that is not "HH:mm" counts as midnight (0 minutes).
                Dim periodStart As Date = day + Minutes(setting("BeginTime"), 0), periodEnd As Date = day + Minutes(setting("EndTime"), 0)
                ' An end not after the begin wraps to the next day, e.g. 22:00 to 02:00 covers
                ' four hours across midnight.
                If periodEnd <= periodStart Then periodEnd = periodEnd.AddDays(1)
                ' Punches are filtered and sorted here, without the duplicate filtering
                ' CalculateAttendance does; each period looks at all punches, so overlapping
                ' periods can share one.
                Dim punches As List(Of Date) = ds.Tables("dtPunches").Rows.Cast(Of DataRow)().Where(Function(r) r("EmployeeCode").ToString() = Employee.EmployeeCode).
                    Select(Function(r) CDate(r("LogDate"))).Where(Function(t) t >= periodStart AndAlso t <= periodEnd).OrderBy(Function(t) t).ToList()
                If punches.Count = 0 Then Continue For
                dr(p & "InTime") = punches(0).ToString("HH:mm")
                ' A lone punch sets only InTime; Duration and Status stay "0".
                If punches.Count < 2 Then Continue For
                dr(p & "OutTime") = punches(punches.Count - 1).ToString("HH:mm")
                Dim duration As Integer = CInt(Math.Floor((punches(punches.Count - 1) - punches(0)).TotalMinutes))
                ' Without a valid Duration setting the period's own length is the full mark.
                ' Example: 09:00 to 13:00 gives 240; 130 minutes worked reaches 120, half of it,
                ' so Status is "0.5".
                Dim full As Double = Minutes(setting("Duration"), (periodEnd - periodStart).TotalMinutes).TotalMinutes
                dr(p & "Duration") = CStr(duration)
                dr(p & "Status") = If(duration >= full, "1", If(duration >= full / 2, "0.5", "0"))
            Next
        End Sub

        ''' <summary>@p0 LocationId, @p1 UserLocation, @p2 EmployeeCodes, @p3 and @p4 the dates around FromDate..ToDate.</summary>
        Private Shared Function EmployeeValues(LocationId As String, UserLocation As String, EmployeeCodes As String, FromDate As String, ToDate As String) As Object()
            Dim first, last As Date
            ' Text not in "yyyy-MM-dd" form goes through CDate with the current culture, which
            ' throws on unreadable text; both callers catch that into err.
            If Not TryDate(FromDate, first) Then first = CDate(FromDate)
            If Not TryDate(ToDate, last) Then last = CDate(ToDate)
            ' A day before and two after, so that night shifts and their punch windows are covered.
            Return {If(LocationId, "0"), If(UserLocation, ""), If(EmployeeCodes, "").Trim(","c), first.AddDays(-1), last.AddDays(2)}
        End Function

        Private Shared Sub FillPunches(ds As DataSet, employees As String, values As Object())
            Dim dt As New DataTable("dtPunches")
            ' A log whose device is absent from devices or has no IsAttendanceDevice value counts
            ' as attendance; only devices marked other than '1' are left out. The ORDER BY
            ' matters: CalculateAttendance relies on each employee's punches in time order.
            DatabaseConnection.Fill(dt, "SELECT d.EmployeeCode, d.LogDate FROM devicelogs d LEFT JOIN devices v ON v.DeviceId = d.DeviceId " &
                "WHERE d.LogDate >= @p3 AND d.LogDate < @p4 AND IFNULL(v.IsAttendanceDevice, '1') = '1' AND d.EmployeeCode IN (SELECT e.EmployeeCode " & employees & ") " &
                "ORDER BY d.EmployeeCode, d.LogDate", values)
            ds.Tables.Add(dt)
        End Sub

        Private Shared Sub FillDayData(ds As DataSet, employees As String, values As Object())
            FillPunches(ds, employees, values)
            ' Each key is the table name CalculateAttendance looks up, so renaming one breaks it.
            ' Leaves use an overlap test so one starting before or ending after the widened range
            ' is still found, and ORDER BY FromDate decides which of overlapping leaves is taken.
            ' Shift types are read in full.
            Dim queries As New Dictionary(Of String, String) From {
                {"dtShiftTypes", "SELECT Code, BeginTime, EndTime, PartialDayBeginTime, PartialDayEndTime, PartialDay, FullDayDuration, PartialDayDuration, PunchBeginBefore, PunchEndAfter FROM shifttypes"},
                {"dtShiftSchedule", "SELECT CAST(EmployeeId AS CHAR) AS EmployeeId, ShiftDate, ShiftCode FROM shiftschedule WHERE ShiftDate BETWEEN @p3 AND @p4"},
                {"dtHolidays", "SELECT Name, LocationId, `Date` FROM holidays WHERE `Date` BETWEEN @p3 AND @p4"},
                {"dtLeaves", "SELECT r.EmployeeCode, r.FromDate, r.ToDate, r.Duration, IFNULL(t.Code, '') AS LeaveTypeCode FROM leaves r LEFT JOIN leavetypes t ON t.Id = r.LeaveTypeId " &
                    "WHERE r.Status = 'Approved' AND r.FromDate <= @p4 AND r.ToDate >= @p3 ORDER BY r.FromDate"},
                {"dtOutDuties", "SELECT EmployeeCode, `Date`, Duration FROM outduties WHERE Status = 'Approved' AND `Date` BETWEEN @p3 AND @p4"},
                {"dtCompOffs", "SELECT EmployeeCode, `Date`, Duration FROM compoffs WHERE Status = 'Approved' AND `Date` BETWEEN @p3 AND @p4"}}
            For Each query In queries
                Dim dt As New DataTable(query.Key)
                DatabaseConnection.Fill(dt, query.Value, values)
                ds.Tables.Add(dt)
            Next
        End Sub

        ''' <summary>"HH:mm" as a span; otherwise the given minutes.</summary>
        Private Shared Function Minutes(text As String, otherwise As Double) As TimeSpan
            ' IsTime accepts "H:mm" or "HH:mm" from 00:00 to 23:59, so "24:00" or "8" fall back.
            ' Example: "7:30" is 7 * 60 + 30 = 450 minutes.
            If IsTime(text) Then
                Dim parts As String() = text.Trim().Split(":"c)
                Return TimeSpan.FromMinutes(CInt(parts(0)) * 60 + CInt(parts(1)))
            End If
            Return TimeSpan.FromMinutes(otherwise)
        End Function

        ''' <summary>An out-duty's Duration in minutes: "HH:mm", a number of minutes, or a full or half day.</summary>
        Friend Shared Function OutDutyMinutes(text As String, fullDay As Integer) As Integer
            Dim value As Integer
            ' Checked in this order: "04:00" is 240 minutes, a plain number such as "90" is that
            ' many minutes, text containing "Half" is half the full day by integer division (485
            ' gives 242), "Full" the whole day, anything else 0.
            If IsTime(text) Then Return CInt(Minutes(text, 0).TotalMinutes)
            If Integer.TryParse(If(text, "").Trim(), value) Then Return value
            If If(text, "").Contains("Half") Then Return fullDay \ 2
            If If(text, "").Contains("Full") Then Return fullDay
            Return 0
        End Function

        Private Shared Function Fraction(value As Double) As String
            Return value.ToString(CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The status code for a whole day, "½" and the code for half a day, "" for none.</summary>
        Private Shared Function Part(value As Double, code As String) As String
            ' Example: 1 gives "P", 0.5 gives "½P", 0 gives "", so zero shares drop out of the
            ' joined status.
            Return If(value >= 1, code, If(value > 0, "½" & code, ""))
        End Function
    End Class
End Namespace
