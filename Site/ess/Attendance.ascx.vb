Imports System.Data
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Utilities

Partial Class ess_Attendance
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' On the first load only, this fills the year list with the previous, current and next year
    ''' and preselects today, then shows that day's logs; postbacks skip it so the user's choices
    ''' stay selected.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim CurrentYear As Integer
            Dim CurrentMonth As String
            Dim CurrentDay As String
            CurrentYear = Now.Year
            CurrentMonth = Now.Month
            CurrentDay = Now.Day
            ' Month and day are padded to two digits, so month 3 becomes "03" and day 7 becomes
            ' "07", before they are used as the selected values of the month and day lists.
            If Now.Month < 10 Then CurrentMonth = "0" & CurrentMonth
            If Now.Day < 10 Then CurrentDay = "0" & CurrentDay
            ddlYears.Items.Add(New ListItem(CurrentYear - 1, CurrentYear - 1))
            ddlYears.Items.Add(New ListItem(CurrentYear, CurrentYear))
            ddlYears.Items.Add(New ListItem(CurrentYear + 1, CurrentYear + 1))
            ddlYears.SelectedValue = CurrentYear
            ddlMonths.SelectedValue = CurrentMonth
            ddlDays.SelectedValue = CurrentDay
            DisplayLogs()
        End If
    End Sub

    ''' <summary>
    ''' This clears the previous output and checks the chosen date, then appends one table row for
    ''' each employee code returned for the session's employee.
    ''' </summary>
    Public Sub DisplayLogs()
        lblError.Text = ""
        ltlRows.Text = ""
        Dim msg As String
        Dim FromDateTemp As String = ""
        Dim ToDateTemp As String = ""

        ' GetDates fills both dates through ByRef parameters, and a non-empty return means the
        ' selected date could not be parsed.
        msg = GetDates(FromDateTemp, ToDateTemp)

        If msg <> "" Then
            lblError.Text = msg
        Else


            Dim Err As New ErrorObj
            Dim dt As New DataTable
            ' This fills dt with the employee codes tied to Session("EmployeeId"), and each of
            ' those codes drives one pass of the loop below.
            EmployeeManagement.GetManagerEmployeeCodes(dt, Session("EmployeeId"), Err)


            Err = New ErrorObj

            Dim Company As New Company
            ' The company details loaded here are passed into every attendance query and
            ' calculation in the loop.
            CompanyManagement.GetCompanyDetails(Company, Err)
            Dim Atn As DataTable
            Dim dtEmployee As DataTable


            For Each dr As Object In dt.Rows

                Err = New ErrorObj
                Dim ds As New DataSet
                ' The range runs from the chosen day to the next day, so each query covers a
                ' single day for one employee and sorts ascending.
                AttendanceManagement.GetAttendanceDataSet(Company, ds, "0", "", "", dr("EmployeeCode"), FromDateTemp, ToDateTemp, Err, " asc")

                dtEmployee = ds.Tables("dtEmployees")
                Atn = ds.Tables("dtAttendance")

                ' The Employee object is built from the first row of dtEmployees, and its optional
                ' columns become "" when they are DBNull.
                Dim e As New Employee
                e.EmployeeId = dtEmployee.Rows(0)("EmployeeId")
                e.EmployeeCode = dtEmployee.Rows(0)("EmployeeCode")
                e.EmployeeName = dtEmployee.Rows(0)("EmployeeName")
                e.AttendanceLocationId = dtEmployee.Rows(0)("AttendanceLocationId")
                e.AttendanceLocation = dtEmployee.Rows(0)("AttendanceLocation")
                e.Department = IIf(IsDBNull(dtEmployee.Rows(0)("Department")), "", dtEmployee.Rows(0)("Department"))
                e.Designation = IIf(IsDBNull(dtEmployee.Rows(0)("Designation")), "", dtEmployee.Rows(0)("Designation"))
                e.DefaultShiftCode = IIf(IsDBNull(dtEmployee.Rows(0)("DefaultShiftCode")), "", dtEmployee.Rows(0)("DefaultShiftCode"))
                e.WeeklyOff1 = IIf(IsDBNull(dtEmployee.Rows(0)("WeeklyOff1")), "", dtEmployee.Rows(0)("WeeklyOff1"))
                e.WeeklyOff2 = IIf(IsDBNull(dtEmployee.Rows(0)("WeeklyOff2")), "", dtEmployee.Rows(0)("WeeklyOff2"))
                e.WeeklyOffDays = IIf(IsDBNull(dtEmployee.Rows(0)("WeeklyOffDays")), "", dtEmployee.Rows(0)("WeeklyOffDays"))
                e.AllPunchConsideration = IIf(IsDBNull(dtEmployee.Rows(0)("AllPunchConsideration")), "", dtEmployee.Rows(0)("AllPunchConsideration"))
                e.OverTimeApplicable = IIf(IsDBNull(dtEmployee.Rows(0)("OverTimeApplicable")), "", dtEmployee.Rows(0)("OverTimeApplicable"))


                Dim Present As String = "<span class='badge bg-primary'>Present</span>"
                Dim Absent As String = "<span class='badge bg-danger'>Absent</span>"
                Dim Leave As String = "<span class='badge bg-info'>Leave</span>"
                Dim CompOff As String = "<span class='badge bg-info'>CompOff</span>"
                Dim LateEarly As String = "<span class='badge bg-warning'>Late/Early</span>"
                Dim WeeklyOff As String = "<span class='badge bg-secondary'>Weekly Off</span>"
                Dim Holiday As String = "<span class='badge bg-secondary'>Holiday</span>"

                Dim drAtn As DataRow


                ' NewRow only gives a row with the dtAttendance schema and does not add it to the
                ' table; CalculateAttendance fills it for the chosen day, using FromDateTemp as
                ' both ends.
                drAtn = Atn.NewRow
                AttendanceManagement.CalculateAttendance(drAtn, FromDateTemp, Company, e, ds, FromDateTemp, FromDateTemp)

                ' For each status, "0" removes its badge, "0.5" marks it as half, and any other
                ' value keeps the full badge, so Present "0.5" with Absent "0.5" shows both half
                ' badges.
                If drAtn("Present") = "0" Then
                    Present = ""
                ElseIf drAtn("Present") = "0.5" Then
                    Present = Present.Replace("Present", "½Present")
                End If
                If drAtn("Absent") = "0" Then
                    Absent = ""
                ElseIf drAtn("Absent") = "0.5" Then
                    Absent = Absent.Replace("Absent", "½Absent")
                End If
                ' The Late/Early badge stays when either LateBy or EarlyBy is not "0".
                If drAtn("LateBy") = "0" And drAtn("EarlyBy") = "0" Then
                    LateEarly = ""
                End If
                If drAtn("Leave") = "0" Then
                    Leave = ""
                ElseIf drAtn("Leave") = "0.5" Then
                    Leave = Leave.Replace("Leave", "½Leave")
                End If
                If drAtn("CompOff") = "0" Then
                    CompOff = ""
                ElseIf drAtn("CompOff") = "0.5" Then
                    CompOff = CompOff.Replace("CompOff", "½CompOff")
                End If
                ' Weekly off and holiday have no half case, so any value other than "0" shows the
                ' full badge.
                If drAtn("WeeklyOff") = "0" Then
                    WeeklyOff = ""
                End If
                If drAtn("Holiday") = "0" Then
                    Holiday = ""
                End If

                Dim strRow As String
                strRow = "<tr>"
                ' The code and name are HTML-encoded, and their spaces are turned into &nbsp; so
                ' the cell text does not wrap.
                strRow += "<td  style='text-align:left;'>" & Server.HtmlEncode(dr("EmployeeCode").ToString()).Replace(" ", "&nbsp;") & "</td>"
                strRow += ("<td>" & Server.HtmlEncode(e.EmployeeName) & "</td>").Replace(" ", "&nbsp;")

                ' Spaces are removed from the shift text and its hyphens are shown as minus signs.
                strRow += "<td>" & drAtn("Shift").ToString.Replace(" ", "").Replace("-", "&minus;") & "</td>"
                strRow += "<td>" & drAtn("InTime").ToString & "&minus;" & drAtn("OutTime").ToString & "</td>"
                strRow += "<td>" & Present & Absent & Leave & CompOff & LateEarly & WeeklyOff & Holiday & "</td>"
                strRow += "</tr>"
                ' Each row is appended to the literal, which was cleared at the top of
                ' DisplayLogs.
                ltlRows.Text += strRow
            Next
        End If


    End Sub
    ''' <summary>
    ''' The date is built from the three lists as year-month-day and formatted as yyyy-MM-dd; ToDate
    ''' is the next day, so a 31st rolls into the next month, while a 31st chosen in a 30-day month
    ''' fails CDate and returns "Invalid Date".
    ''' </summary>
    Private Function GetDates(ByRef FromDate As String, ByRef ToDate As String) As String
        Try
            FromDate = CDate(ddlYears.SelectedValue & "-" & ddlMonths.SelectedValue & "-" & ddlDays.SelectedValue).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InstalledUICulture)
            ToDate = CDate(ddlYears.SelectedValue & "-" & ddlMonths.SelectedValue & "-" & ddlDays.SelectedValue).AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InstalledUICulture)
        Catch ex As Exception
            Return "Invalid Date"
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' The Go button reruns the query with the dates currently selected in the lists.
    ''' </summary>
    Protected Sub BtnGo_Click(sender As Object, e As EventArgs) Handles BtnGo.Click
        DisplayLogs()
    End Sub


End Class
