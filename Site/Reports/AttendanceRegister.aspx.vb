' Builds a one-day attendance register report for a chosen location, running the attendance
' calculation on a background thread while an ASP.NET timer polls for the result. Page_Load checks
' the session token against the cookie and the Reports permission, then fills the location and
' date lists. btnOk_Click validates the choice, picks a random run id, starts CalculateProcess and
' enables the timer. The worker and Timer1_Tick share state only through session entries keyed by
' that id (progress pointer, error, company, result table and date), guarded by ReportSessionLock.
' Timer1_Tick shows progress until the pointer is empty, then binds the result to the local report
' and clears those entries.
Partial Public Class Reports_AttendanceRegister
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared across all requests and sessions of the application, so every worker thread and tick
    ''' takes this one lock for its session reads and writes on run keys.
    ''' </summary>
    Private Shared ReadOnly ReportSessionLock As New Object
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' A missing token in either the session or the cookie, or a mismatch between them,
            ' sends the user to log out; Response.Redirect ends the response there, so the rest of
            ' the load does not run.
            If Session("AuthToken") Is Nothing OrElse Request.Cookies("AuthToken") Is Nothing Then
                Response.Redirect("~/LogOut.aspx")
            Else
                If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                    Response.Redirect("~/LogOut.aspx")
                End If
            End If
            ' The session user is read as present once the token check passed; without the Reports
            ' permission the user goes to the permissions page.
            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("Reports") Then
                Response.Redirect("~/UserPermissions.aspx")
            Else
                Dim objError As New eBioServerLibrary.Data.Common.ErrorObj
                Dim dtLocation As New DataTable
                eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(dtLocation, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, (CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId), objError, " asc")
                ' A placeholder row with Id 0 is appended after the user's locations and selected
                ' by default below; btnOk_Click treats 0 as no location chosen.
                Dim drlocation As DataRow = dtLocation.NewRow()
                drlocation("Id") = "0"
                drlocation("Code") = "-- Select Location --"
                dtLocation.Rows.Add(drlocation)
                If objError.Message <> "" Then
                    Lbl_InvalidError.Text = objError.Message
                Else
                    drpLocation.DataTextField = "Code"
                    drpLocation.DataValueField = "Id"
                    drpLocation.DataSource = dtLocation
                    drpLocation.DataBind()
                End If

                Dim Day, Month As String

                drpLocation.SelectedValue = "0"

                ' Month and day are padded to two digits, so on 5 March the lists are set to "03"
                ' and "05"; the month and day lists need item values in that form for the
                ' selection to succeed.
                Dim strYear As Integer = Now.Year
                Month = Now.Month
                If Now.Month < 10 Then
                    Month = "0" & Month
                End If
                Day = Now.Day
                If Now.Day < 10 Then
                    Day = "0" & Day
                End If

                ' Offers six years, from three before to two after the current one, e.g. 2021 to
                ' 2026 in 2024; a Year query value has to be one of these.
                ddlYears.Items.Add(New ListItem(strYear - 3, strYear - 3))
                ddlYears.Items.Add(New ListItem(strYear - 2, strYear - 2))
                ddlYears.Items.Add(New ListItem(strYear - 1, strYear - 1))
                ddlYears.Items.Add(New ListItem(strYear, strYear))
                ddlYears.Items.Add(New ListItem(strYear + 1, strYear + 1))
                ddlYears.Items.Add(New ListItem(strYear + 2, strYear + 2))

                ' Attendance/SelectLocation opens the register with the location and the date in
                ' the query string; the location is taken only when it is in the user's list.
                If drpLocation.Items.FindByValue(Request.QueryString("Location") & "") IsNot Nothing Then drpLocation.SelectedValue = Request.QueryString("Location")
                ' Query values replace the defaults as given, with no padding, so they have to
                ' match the list values exactly.
                If Request.QueryString("Year") IsNot Nothing Then strYear = Request.QueryString("Year")
                If Request.QueryString("Month") IsNot Nothing Then Month = Request.QueryString("Month")
                If Request.QueryString("Day") IsNot Nothing Then Day = Request.QueryString("Day")

                ddlYears.SelectedValue = strYear
                ddlMonths.SelectedValue = Month
                ddlDays.SelectedValue = Day

                ' The selection window opens on first load, and the report table stays hidden
                ' until a run completes.
                WndCommand0.VisibleOnLoad = True
                tblReport.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets any earlier result, checks that the chosen year, month and day form a real date (31
    ''' in a 30-day month fails CDate) and that a location is chosen, and only then starts a
    ''' background run.
    ''' </summary>
    Protected Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Label1.Text = ""
        tblReport.Visible = False
        Dim FromDate, ToDate As Date
        Try
            FromDate = CDate(ddlYears.SelectedValue & "-" & ddlMonths.SelectedValue & "-" & ddlDays.SelectedValue)
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid Attendance Date"
            Exit Sub
        End Try
        If drpLocation.SelectedValue = "0" Then
            Lbl_InvalidError.Text = "Please Select Location"
            Exit Sub
        End If

        ' The number from 0 to 999999 is the run id, kept in hiddenThreadId across postbacks;
        ' every session key of the run ends with it, so runs in the same session use separate
        ' keys.
        Dim hid As Integer = New Random().Next(1000000)

        hiddenThreadId.Text = hid
        ' The timer posts back every 200 ms to Timer1_Tick, which polls the run's session entries.
        Timer1.Interval = 200
        Timer1.Enabled = True
        ' From and to dates are the same selected day, so the register covers one day; the from
        ' date is also stored for the report heading.
        Dim FrmDate As String = ddlYears.SelectedValue & "-" & ddlMonths.SelectedValue & "-" & ddlDays.SelectedValue
        Dim TDate As String = ddlYears.SelectedValue & "-" & ddlMonths.SelectedValue & "-" & ddlDays.SelectedValue
        Session("Date" & hiddenThreadId.Text) = FrmDate
        ' The worker reads page controls and Session directly from its thread; the thread object
        ' is kept in session under the bare run id and removed when the tick finishes the run.
        Dim thread As Threading.Thread = New Threading.Thread(Sub() CalculateProcess(hiddenThreadId.Text, FrmDate, TDate))
        thread.Start()
        SyncLock ReportSessionLock
            Session(hiddenThreadId.Text) = thread
        End SyncLock
        ' The button stays disabled until Timer1_Tick completes or fails the run.
        btnOk.Enabled = False
    End Sub
    ''' <summary>
    ''' Runs on the worker thread: loads employee and attendance data for the location, user,
    ''' optional employee code and dates, computes one attendance row per employee per day, then
    ''' maps every attendance row into the typed report table. Results reach Timer1_Tick only
    ''' through session entries.
    ''' </summary>
    Private Sub CalculateProcess(ByVal ThreadName As String, ByVal FromDate As String, ByVal ToDate As String)
        'Daily Report Set
        Dim ds As New DailyReportDS.DailyReportDataTable
        'Get Company Details
        Dim objCompany As New eBioServerLibrary.Data.Master.Company
        Try
            Dim EmployeeCode As String = txt_Employeecode.Text
            ' Spaces and single quotes are stripped from the typed employee code before it goes to
            ' the data layer; an empty box passes an empty string.
            EmployeeCode = EmployeeCode.Replace(" ", "").Replace("'", "")
            Dim objError As New eBioServerLibrary.Data.Common.ErrorObj
            Dim ds1 As New DataSet
            eBioServerLibrary.Manage.AttendanceManagement.GetAttendanceDataSet(objCompany, ds1, drpLocation.SelectedValue, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, (CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId), EmployeeCode, FromDate, ToDate, objError, " asc")
            ' A data-layer error message becomes an exception so the catch below records it under
            ' the Error key.
            If objError.Message <> "" Then Throw New Exception(objError.Message)
            Dim dtEmployees As Data.DataTable = ds1.Tables("dtEmployees")
            Dim dtAttendance As Data.DataTable = ds1.Tables("dtAttendance")

            Dim objEmployee As eBioServerLibrary.Data.Master.Employee
            ' One Employee object is reused for every employee; each pass overwrites the fields
            ' set here before CalculateAttendance reads them.
            objEmployee = New eBioServerLibrary.Data.Master.Employee
            Dim i As Integer = 0
            While i < dtEmployees.Rows.Count
                SyncLock ReportSessionLock
                    ' Progress counts from zero: with 25 employees the first text reads
                    ' "Calculating Attendance 0 of 25 Employees" and the last "24 of 25".
                    Session("Pointer" & ThreadName) = "Calculating Attendance " & i & " of " & dtEmployees.Rows.Count() & " Employees"
                End SyncLock
                objEmployee.EmployeeId = dtEmployees.Rows(i)("EmployeeId")
                objEmployee.EmployeeCode = dtEmployees.Rows(i)("EmployeeCode")
                objEmployee.EmployeeName = dtEmployees.Rows(i)("EmployeeName")
                objEmployee.AttendanceLocation = dtEmployees.Rows(i)("AttendanceLocation")
                objEmployee.AttendanceLocationId = dtEmployees.Rows(i)("AttendanceLocationId")
                ' Null columns become empty strings; IIf evaluates both branches, and both here
                ' only read the same cell.
                objEmployee.Department = IIf(IsDBNull(dtEmployees.Rows(i)("Department")), "", dtEmployees.Rows(i)("Department"))
                objEmployee.Designation = IIf(IsDBNull(dtEmployees.Rows(i)("Designation")), "", dtEmployees.Rows(i)("Designation"))
                objEmployee.DefaultShiftCode = IIf(IsDBNull(dtEmployees.Rows(i)("DefaultShiftCode")), "", dtEmployees.Rows(i)("DefaultShiftCode"))
                objEmployee.WeeklyOff1 = IIf(IsDBNull(dtEmployees.Rows(i)("WeeklyOff1")), "", dtEmployees.Rows(i)("WeeklyOff1"))
                objEmployee.WeeklyOff2 = IIf(IsDBNull(dtEmployees.Rows(i)("WeeklyOff2")), "", dtEmployees.Rows(i)("WeeklyOff2"))
                objEmployee.WeeklyOffDays = IIf(IsDBNull(dtEmployees.Rows(i)("WeeklyOffDays")), "", dtEmployees.Rows(i)("WeeklyOffDays"))
                objEmployee.AllPunchConsideration = IIf(IsDBNull(dtEmployees.Rows(i)("AllPunchConsideration")), "", dtEmployees.Rows(i)("AllPunchConsideration"))
                objEmployee.OverTimeApplicable = IIf(IsDBNull(dtEmployees.Rows(i)("OverTimeApplicable")), "", dtEmployees.Rows(i)("OverTimeApplicable"))

                ' Walks each day from FromDate through ToDate inclusive, adding a fresh row filled
                ' by CalculateAttendance; with equal dates, as btnOk_Click passes them, this adds
                ' one row per employee.
                Dim j As Date = CDate(FromDate)
                While j <= CDate(ToDate)
                    Dim dr As DataRow = dtAttendance.NewRow
                    eBioServerLibrary.Manage.AttendanceManagement.CalculateAttendance(dr, j, objCompany, objEmployee, ds1, FromDate, FromDate)
                    dtAttendance.Rows.Add(dr)
                    j = j.AddDays(1)
                End While
                i = i + 1
            End While

            Dim b As Integer = 0
            Dim IsOk As Boolean = True
            ' Every row of dtAttendance is mapped, including any it already held when loaded, not
            ' only the rows added above.
            While b < dtAttendance.Rows.Count
                Dim dbduration As String = dtAttendance.Rows(b)("Duration")
                Dim dbovertime As String = dtAttendance.Rows(b)("OverTime")
                ' A non-empty approved duration or overtime replaces the calculated one; both are
                ' minute counts converted to hh:mm.
                If dtAttendance.Rows(b)("ApprovedDuration") <> "" Then
                    dbduration = dtAttendance.Rows(b)("ApprovedDuration")
                End If
                If dtAttendance.Rows(b)("ApprovedOverTime") <> "" Then
                    dbovertime = dtAttendance.Rows(b)("ApprovedOverTime")
                End If
                ' Minute fields pass through convertMinutesToHHMM with DisplayZero off, so zero
                ' values appear blank in the report.
                ds.AddDailyReportRow(CDate(dtAttendance.Rows(b)("AttendanceDate")), CStr(dtAttendance.Rows(b)("EmployeeCode")), CStr(dtAttendance.Rows(b)("EmployeeName")), CStr(dtAttendance.Rows(b)("Department")), CStr(dtAttendance.Rows(b)("Designation")), CStr(dtAttendance.Rows(b)("Shift")), CStr(dtAttendance.Rows(b)("InTime")), CStr(dtAttendance.Rows(b)("OutTime")), convertMinutesToHHMM(dbduration), CStr(dtAttendance.Rows(b)("Status")), convertMinutesToHHMM(CStr(dtAttendance.Rows(b)("LateBy"))), convertMinutesToHHMM(CStr(dtAttendance.Rows(b)("EarlyBy"))), CStr(dtAttendance.Rows(b)("Punches")), convertMinutesToHHMM(dbovertime), CStr(dtAttendance.Rows(b)("Present")), CStr(dtAttendance.Rows(b)("Absent")), CStr(dtAttendance.Rows(b)("WeeklyOff")), CStr(dtAttendance.Rows(b)("Holiday")), CStr(dtAttendance.Rows(b)("Leave")), CStr(dtAttendance.Rows(b)("LeaveTypeCode")), convertMinutesToHHMM(CStr(dtAttendance.Rows(b)("OutDuty"))), CStr(dtAttendance.Rows(b)("CompOff")))
                b = b + 1
            End While
        Catch ex As Exception
            SyncLock ReportSessionLock
                ' Only the message is kept; the block after the Try still runs and publishes
                ' whatever company and table were built.
                Session("Error" & ThreadName) = ex.Message
            End SyncLock
        End Try
        ' These lines run even if the calculation threw; the error is recorded first, so an
        ' empty pointer signals completion and the tick checks for a recorded error.
        SyncLock ReportSessionLock
            Session("Company" & ThreadName) = objCompany
            Session("dt" & ThreadName) = ds
            Session("Pointer" & ThreadName) = ""
        End SyncLock
    End Sub
    ''' <summary>
    ''' Formats a minute count as hh:mm, or as dd:hh:mm from one full day up; with DisplayZero off,
    ''' zero gives an empty string. Examples: "90" gives "01:30", "1500" gives "01:01:00", "0" gives
    ''' "". The text is converted to a number implicitly, so an empty string with DisplayZero off,
    ''' or non-numeric text, throws.
    ''' </summary>
    Public Function convertMinutesToHHMM(ByVal minutes As String, Optional ByVal DisplayZero As Boolean = False) As String
        If minutes = "" And DisplayZero Then
            Return "00:00"
        Else
            Dim strTimeInHa As String = ""
            If minutes >= 24 * 60 Then
                strTimeInHa = TimeSpan.FromMinutes(minutes).ToString("dd\:hh\:mm")
            Else
                strTimeInHa = TimeSpan.FromMinutes(minutes).ToString("hh\:mm")
            End If
            If strTimeInHa = "00:00" And DisplayZero = False Then
                Return ""
            Else
                Return strTimeInHa
            End If

        End If
    End Function
    ''' <summary>
    ''' Handles each timer postback. A missing pointer means the worker has not written progress
    ''' yet, so the tick waits; an empty pointer means it finished; any other text is progress shown
    ''' in Label1.
    ''' </summary>
    Protected Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            SyncLock ReportSessionLock
            If Session("Pointer" & hiddenThreadId.Text) Is Nothing Then
                Exit Sub
            End If
            If Session("Pointer" & hiddenThreadId.Text).ToString() = "" Then
                If Session("Error" & hiddenThreadId.Text) IsNot Nothing Then
                    ' A recorded error is rethrown into the outer catch, which stops the timer and
                    ' shows a generic failure text instead of the message.
                    Throw New Exception(Session("Error" & hiddenThreadId.Text).ToString())
                End If
                tblReport.Visible = True
                btnOk.Enabled = True
                Label1.Text = "Report Generated Successfully."
                Dim objCompany As eBioServerLibrary.Data.Master.Company = CType(Session("Company" & hiddenThreadId.Text), eBioServerLibrary.Data.Master.Company)
                Dim ds As DailyReportDS.DailyReportDataTable = CType(Session("dt" & hiddenThreadId.Text), DailyReportDS.DailyReportDataTable)
                Dim rptDS As New Microsoft.Reporting.WebForms.ReportDataSource
                rptDS.Name = "Employees"
                rptDS.Value = ds
                ReportViewer1.ProcessingMode = Microsoft.Reporting.WebForms.ProcessingMode.Local
                ReportViewer1.PageCountMode = Microsoft.Reporting.WebForms.PageCountMode.Estimate
                ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Attendance_Register.rdlc"
                ' Default when the company logo cannot be split; the report gets the text after
                ' the first comma of Logo, and a logo without a comma, or no logo, leaves this
                ' value.
                Dim logo As String = "R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw=="
                Try
                    logo = objCompany.Logo.Split(",")(1)
                Catch ex As Exception
                End Try
                Dim parameters As New List(Of Microsoft.Reporting.WebForms.ReportParameter)
                Dim LogoImage As Microsoft.Reporting.WebForms.ReportParameter = New Microsoft.Reporting.WebForms.ReportParameter("Logo", logo)
                parameters.Add(LogoImage)

                Dim ReportName As Microsoft.Reporting.WebForms.ReportParameter = New Microsoft.Reporting.WebForms.ReportParameter("ReportName", "Attendance Register Report")
                parameters.Add(ReportName)

                ' The heading joins the company name with the location text shown in the
                ' drop-down.
                Dim CompanyName As Microsoft.Reporting.WebForms.ReportParameter = New Microsoft.Reporting.WebForms.ReportParameter("CompanyName", objCompany.Name & " - " & drpLocation.SelectedItem.Text)
                parameters.Add(CompanyName)

                ' The heading date is the date the run was started with, as given to the worker.
                Dim AttendanceDate As Microsoft.Reporting.WebForms.ReportParameter = New Microsoft.Reporting.WebForms.ReportParameter("AttendanceDate", CDate(Session("Date" & hiddenThreadId.Text)).ToString("dd-MMM-yyyy"))
                parameters.Add(AttendanceDate)

                Dim AttendanceFooter As Microsoft.Reporting.WebForms.ReportParameter = New Microsoft.Reporting.WebForms.ReportParameter("Footer", "Report taken by " & CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Login & " on " & Now.ToString("dd-MMM-yyyy HH:mm"))
                parameters.Add(AttendanceFooter)
                ReportViewer1.LocalReport.SetParameters(parameters)


                ' Earlier data sources are cleared so a repeated run does not bind a second
                ' dataset named Employees.
                ReportViewer1.LocalReport.DataSources.Clear()
                ReportViewer1.LocalReport.DataSources.Add(rptDS)
                ReportViewer1.BackColor = Drawing.Color.White
                ' After binding, the timer stops and the run's thread, pointer, table, company and
                ' date entries are cleared from session.
                Timer1.Enabled = False
                Session(hiddenThreadId.Text) = Nothing
                Session("Pointer" & hiddenThreadId.Text) = Nothing
                Session("dt" & hiddenThreadId.Text) = Nothing
                Session("Company" & hiddenThreadId.Text) = Nothing
                Session("Date" & hiddenThreadId.Text) = Nothing
            Else
                Label1.Text = Session("Pointer" & hiddenThreadId.Text)

            End If

            End SyncLock
        Catch ex As Exception
            ' Any failure, from the worker or from binding the report, ends polling and re-enables
            ' the button so a new run can start.
            Timer1.Enabled = False
            btnOk.Enabled = True
            tblReport.Visible = False
            Label1.Text = "Report could not be generated."
        End Try
    End Sub
End Class
