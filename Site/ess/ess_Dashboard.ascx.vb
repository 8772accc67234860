' Builds a one-month view of the signed-in employee's attendance, with one HTML table row per day
' and totals for present, absent, leave or comp-off, and late-or-early days. Page_Load fills the
' year list and preselects the current year and month on first load only, then calls
' DisplayDashBoard. BtnGo_Click calls it again with whatever the user picked. DisplayDashBoard
' loads the company and fetches the month's data set for the session's employee code. It builds
' one Employee from the first employee row and asks AttendanceManagement.CalculateAttendance for
' each day's figures, which become table rows and totals.
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports System.Data
Imports eBioServerLibrary.Data.Transaction
Imports eBioServerLibrary.Manage
Imports System.Web.UI.WebControls

Partial Public Class ess_Dashboard
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This runs only on the first request, so a postback keeps the user's selection and
        ' BtnGo_Click does the reload.
        If Not (IsPostBack) Then
            Dim Year As Integer
            Dim Month As String

            Year = Now.Year
            Month = Now.Month
            ' Months below 10 are padded, so 3 becomes "03", matching the two-digit ddlMonths
            ' values and the "yyyy-MM-01" string built in DisplayDashBoard.
            If Now.Month < 10 Then Month = "0" & Month

            ddlYears.Items.Add(New ListItem(Year - 1, Year - 1))
            ddlYears.Items.Add(New ListItem(Year, Year))
            ddlYears.Items.Add(New ListItem(Year + 1, Year + 1))
            ddlYears.SelectedValue = Year
            ddlMonths.SelectedValue = Month

            DisplayDashBoard()
        End If
    End Sub

    Sub DisplayDashBoard()
        ' The literal is cleared first because rows are appended below; without this a Go click
        ' would add a second month under the first.
        ltlAttendanceSummarry.Text = ""
        Dim dtAttendance As DataTable
        Dim dtEmployees As DataTable
        Dim Company As New Company
        Dim errorInfo As New ErrorObj
        Dim dtFromDate As Date
        Dim dtToDate As Date
        Dim ToDayDate As Date
        Dim dsAttendance As DataSet
        Dim Present As Double = 0
        Dim Absent As Double = 0
        Dim Leave As Double = 0
        Dim Late As Double = 0

        CompanyManagement.GetCompanyDetails(Company, errorInfo)

        ' The range runs from the first of the chosen month up to, but not including, the first of
        ' the next month; for month "04" the loop below yields 30 rows.
        dtFromDate = CDate(ddlYears.SelectedValue + "-" + ddlMonths.SelectedValue + "-01")
        dtToDate = dtFromDate.AddMonths(1)
        errorInfo = New ErrorObj
        dsAttendance = New DataSet
        ' Dates go in as invariant "yyyy-MM-dd" strings so the server culture cannot change their
        ' format.
        AttendanceManagement.GetAttendanceDataSet(Company, dsAttendance, "0", "", "", Session("EmployeeCode"), dtFromDate.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture), dtToDate.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture), errorInfo, " asc")
        dtEmployees = dsAttendance.Tables("dtEmployees")
        dtAttendance = dsAttendance.Tables("dtAttendance")

        'FOR EACH EMPLOYEE
        Dim Employee As New Employee
        ' Only the first employee row is read, so the data set needs at least one row for the
        ' session's employee code.
        Employee.EmployeeId = dtEmployees.Rows(0)("EmployeeId")
        Employee.EmployeeCode = dtEmployees.Rows(0)("EmployeeCode")
        Employee.EmployeeName = dtEmployees.Rows(0)("EmployeeName")
        Employee.AttendanceLocationId = dtEmployees.Rows(0)("AttendanceLocationId")
        Employee.AttendanceLocation = dtEmployees.Rows(0)("AttendanceLocation")
        Employee.Department = IIf(IsDBNull(dtEmployees.Rows(0)("Department")), "", dtEmployees.Rows(0)("Department"))
        Employee.Designation = IIf(IsDBNull(dtEmployees.Rows(0)("Designation")), "", dtEmployees.Rows(0)("Designation"))
        Employee.DefaultShiftCode = IIf(IsDBNull(dtEmployees.Rows(0)("DefaultShiftCode")), "", dtEmployees.Rows(0)("DefaultShiftCode"))
        Employee.WeeklyOff1 = IIf(IsDBNull(dtEmployees.Rows(0)("WeeklyOff1")), "", dtEmployees.Rows(0)("WeeklyOff1"))
        Employee.WeeklyOff2 = IIf(IsDBNull(dtEmployees.Rows(0)("WeeklyOff2")), "", dtEmployees.Rows(0)("WeeklyOff2"))
        Employee.WeeklyOffDays = IIf(IsDBNull(dtEmployees.Rows(0)("WeeklyOffDays")), "", dtEmployees.Rows(0)("WeeklyOffDays"))
        Employee.AllPunchConsideration = IIf(IsDBNull(dtEmployees.Rows(0)("AllPunchConsideration")), "", dtEmployees.Rows(0)("AllPunchConsideration"))
        Employee.OverTimeApplicable = IIf(IsDBNull(dtEmployees.Rows(0)("OverTimeApplicable")), "", dtEmployees.Rows(0)("OverTimeApplicable"))

        'FOR EACH DAY
        ToDayDate = dtFromDate
        While ToDayDate < dtToDate

            Dim strPresent As String
            Dim strAbsent As String
            Dim strLeave As String
            Dim strCompOff As String
            Dim strLateOrEarly As String
            Dim strWeeklyOff As String
            Dim strHoliday As String
            Dim drAttendance As DataRow
            strPresent = "<span class='badge bg-primary'>Present</span>"
            strAbsent = "<span class='badge bg-danger'>Absent</span>"
            strLeave = "<span class='badge bg-info'>Leave</span>"
            strCompOff = "<span class='badge bg-info'>CompOff</span>"
            strLateOrEarly = "<span class='badge bg-warning'>Late/Early</span>"
            strWeeklyOff = "<span class='badge bg-secondary'>Weekly Off</span>"
            strHoliday = "<span class='badge bg-secondary'>Holiday</span>"

            ' A fresh row from dtAttendance gives CalculateAttendance the table's columns to fill;
            ' the row is never added to the table.
            drAttendance = dtAttendance.NewRow
            AttendanceManagement.CalculateAttendance(drAttendance, ToDayDate, Company, Employee, dsAttendance, dtFromDate, dtFromDate)

            Dim row As String
            row = "<tr>"
            ' Each day sits at midnight while Now carries the time, so today is included. Later
            ' days still get a row with shift and times, but no badges and no effect on the
            ' totals.
            If ToDayDate <= Now Then 'FOR FUTURE DATE NOT CALCULATE THE DASHBOARD
                ' Each status is compared as "0", "0.5" or anything else: "0" hides the badge,
                ' "0.5" shows a half-day badge and adds 0.5, and any other value adds a full day.
                If drAttendance("Present") = "0" Then
                    strPresent = ""
                ElseIf drAttendance("Present") = "0.5" Then
                    strPresent = strPresent.Replace("Present", "½Present")
                    Present += 0.5
                Else
                    Present += 1
                End If
                If drAttendance("Absent") = "0" Then
                    strAbsent = ""
                ElseIf drAttendance("Absent") = "0.5" Then
                    strAbsent = strAbsent.Replace("Absent", "½Absent")
                    Absent += 0.5
                Else
                    Absent += 1
                End If
                ' Any day with a nonzero LateBy or EarlyBy adds exactly one to Late, whatever the minutes.
                If drAttendance("LateBy") = "0" And drAttendance("EarlyBy") = "0" Then
                    strLateOrEarly = ""
                Else
                    Late += 1
                End If
                If drAttendance("Leave") = "0" Then
                    strLeave = ""
                ElseIf drAttendance("Leave") = "0.5" Then
                    strLeave = strLeave.Replace("Leave", "½Leave")
                    Leave += 0.5
                Else
                    Leave += 1
                End If
                ' Comp-off days add to the same Leave total as leave, which is why one literal
                ' shows both.
                If drAttendance("CompOff") = "0" Then
                    strCompOff = ""
                ElseIf drAttendance("CompOff") = "0.5" Then
                    strCompOff = strCompOff.Replace("CompOff", "½CompOff")
                    Leave += 0.5
                Else
                    Leave += 1
                End If
                ' Weekly off and holiday only decide whether their badge shows; no total counts
                ' them.
                If drAttendance("WeeklyOff") = "0" Then
                    strWeeklyOff = ""
                End If
                If drAttendance("Holiday") = "0" Then
                    strHoliday = ""
                End If
            Else
                strPresent = ""
                strAbsent = ""
                strLeave = ""
                strCompOff = ""
                strLateOrEarly = ""
                strWeeklyOff = ""
                strHoliday = ""
            End If

            row += ("<td>" & ToDayDate.ToString("dd MMM yyyy") & "</td>").Replace(" ", "&nbsp;")
            ' The shift text loses its spaces and shows hyphens as minus signs.
            row += ("<td>" & drAttendance("Shift").ToString.Replace(" ", "").Replace("-", "&minus;") & "</td>")
            row += "<td>" & drAttendance("InTime").ToString & "&minus;" & drAttendance("OutTime").ToString & "</td>"
            ' Duration and Overtime must both be numeric; their sum is shown as one figure, so 480
            ' and 30 give "510 MIns".
            row += "<td>" & CDbl(drAttendance("Duration")) + CDbl(drAttendance("Overtime")) & "&nbsp;MIns</td>"
            row += "<td>" & strPresent & strAbsent & strLeave & strCompOff & strLateOrEarly & strWeeklyOff & strHoliday & "</td>"
            row += "</tr>"
            ltlAttendanceSummarry.Text += row

            ToDayDate = ToDayDate.AddDays(1)
        End While

        ' The totals cover only days up to today.
        ltlPresent.Text = Present
        ltlAbsent.Text = Absent
        ltlLeaveOrCompOff.Text = Leave
        ltlLateOrEarly.Text = Late
    End Sub

    ''' <summary>
    ''' Rebuilds the table for the year and month currently selected.
    ''' </summary>
    Protected Sub BtnGo_Click(sender As Object, e As EventArgs) Handles BtnGo.Click
        DisplayDashBoard()
    End Sub
End Class
