' Builds the daily attendance report for one chosen date and location, computing it on a
' background thread while the page polls for completion. Page_Load checks the AuthToken cookie
' against the Session value and the Reports permission, then on first load fills the location,
' year, month and day lists. btnOk_Click validates the inputs, picks a random run key, stores the
' thread in Session under that key, starts CalculateProcess and enables Timer1. CalculateProcess
' writes progress text and finally its results to Session keys built from the run key, all under
' ReportSessionLock. Timer1_Tick reads those keys until the progress text is empty, then binds the
' results to a local RDLC report and clears the keys.
Imports eBioServerLibrary.Data.Common
Imports System.Reflection
Imports System.Threading
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Class Reports_DailyAttendance
    Inherits System.Web.UI.Page

    ' Guards the run's Session entries shared between the background thread and timer postbacks.
    Private Shared ReadOnly ReportSessionLock As New Object

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The request passes only when both the Session token and the cookie exist and their
        ' values are equal; a missing side or a mismatch sends the user to the logout page.
        If ((Not Session("AuthToken") Is Nothing) AndAlso (Not Request.Cookies("AuthToken") Is Nothing)) Then
            If Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) = False Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' The user must also have "Reports" in their permission list, checked on every load
        ' including timer postbacks.
        If ((CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("Reports")) = False) Then
            Response.Redirect("~/UserPermissions.aspx")
            Exit Sub
        End If

        ' The remaining setup runs only on the first load, so postbacks keep the user's selected
        ' location and date.
        If IsPostBack Then Return
        Dim Error_Obj As New ErrorObj
        Dim dt As New DataTable
        eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(dt, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, Error_Obj, " asc")
        Dim dr As DataRow
        dr = dt.NewRow()
        ' A placeholder row with Id "0" is appended to the location table; btnOk_Click refuses to
        ' run while this value is selected.
        dr("Id") = "0"
        dr("Code") = "-- Select Location --"
        dt.Rows.Add(dr)

        If Error_Obj.Message = "" Then
            drpLocation.DataTextField = "Code"
            drpLocation.DataValueField = "Id"
            drpLocation.DataSource = dt
            drpLocation.DataBind()
        End If
        drpLocation.SelectedValue = "0"

        Dim CurrentYear As Integer = Now.Year
        ' Month and day are padded to two digits before being used as selected values, e.g. month
        ' 7 becomes "07".
        Dim CurrentMonth As String = Now.Month
        If Now.Month < 10 Then CurrentMonth = "0" & CurrentMonth
        Dim CurrentDay As String = Now.Day
        If Now.Day < 10 Then CurrentDay = "0" & CurrentDay


        ' The year list covers six years, from three before the current year to two after it.
        ddlYears.Items.Add(New ListItem(CurrentYear - 3, CurrentYear - 3))
        ddlYears.Items.Add(New ListItem(CurrentYear - 2, CurrentYear - 2))
        ddlYears.Items.Add(New ListItem(CurrentYear - 1, CurrentYear - 1))
        ddlYears.Items.Add(New ListItem(CurrentYear, CurrentYear))
        ddlYears.Items.Add(New ListItem(CurrentYear + 1, CurrentYear + 1))
        ddlYears.Items.Add(New ListItem(CurrentYear + 2, CurrentYear + 2))
        ddlYears.SelectedValue = CurrentYear
        ddlMonths.SelectedValue = CurrentMonth
        ddlDays.SelectedValue = CurrentDay
        WndCommand0.VisibleOnLoad = True
        tblReport.Visible = False
    End Sub


    Protected Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Label1.Text = ""
        Lbl_InvalidError.Text = ""
        tblReport.Visible = False


        Dim AttendanceDate As Date
        Dim FromDate As String
        Dim ToDate As String
        Try

            ' The dropdown parts are joined as year-month-day and converted to a Date; an
            ' impossible combination such as the 30th of February fails the conversion and is
            ' reported instead of raising an error.
            AttendanceDate = ddlYears.SelectedValue & "-" & ddlMonths.SelectedValue & "-" & ddlDays.SelectedValue
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid Attendance Date"
            Exit Sub

        End Try

        If (drpLocation.SelectedValue = "0") Then
            Lbl_InvalidError.Text = "Please Select Location"
            Exit Sub
        End If

        ' A random number from 0 to 999999 becomes the run key. It is kept on the page so each
        ' Timer1 tick can find the Session entries written for this run.
        hiddenThreadId.Text = New Random().[Next](1000000)
        ' Timer1 then posts back every 200 ms to poll the background calculation.
        Timer1.Interval = 200
        Timer1.Enabled = True

        FromDate = ddlYears.SelectedValue & "-" & ddlMonths.SelectedValue & "-" & ddlDays.SelectedValue
        ToDate = ddlYears.SelectedValue & "-" & ddlMonths.SelectedValue & "-" & ddlDays.SelectedValue
        ' From and to dates are the same day, so the report covers a single date. The lambda's
        ' arguments are evaluated when the new thread runs it.
        Dim t1 As Thread = New Thread(Sub() CalculateProcess(hiddenThreadId.Text, drpReportType.SelectedValue, FromDate, ToDate))

        ' The thread object is kept in Session under the bare run key and removed again when
        ' Timer1_Tick finishes the run.
        Session(hiddenThreadId.Text) = t1
        t1.Start()

        ' The button stays disabled until Timer1_Tick either shows the report or reports a
        ' failure.
        btnOk.Enabled = False
    End Sub
    Private Sub CalculateProcess(ThreadName As String, ReportType As String, FromDate As String, ToDate As String)
        Dim DailyDT As New DailyReportDS.DailyReportDataTable
        Dim Company As New eBioServerLibrary.Data.Master.Company
        Dim CalculationFailed As Boolean = False
        Try
            ' Spaces and apostrophes are stripped from the optional employee code filter before it
            ' is passed to the data call.
            Dim TargetEmployeeCode As String = txt_Employeecode.Text.Replace(" ", "").Replace("'", "")
            Dim Error_Obj As New ErrorObj
            Dim dsAttendance As New DataSet

            eBioServerLibrary.Manage.AttendanceManagement.GetAttendanceDataSet(Company, dsAttendance, drpLocation.SelectedValue, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, TargetEmployeeCode, FromDate, ToDate, Error_Obj, " asc")
            ' A message in Error_Obj is turned into an exception so the catch below marks the run
            ' as failed.
            If Error_Obj.Message <> "" Then Throw New Exception(Error_Obj.Message)
            Dim dtEmployees As DataTable = dsAttendance.Tables.Item("dtEmployees")
            Dim dtAttendance As DataTable = dsAttendance.Tables.Item("dtAttendance")
            Dim Employee As New eBioServerLibrary.Data.Master.Employee

            For i = 0 To dtEmployees.Rows.Count - 1

                SyncLock ReportSessionLock
                    ' Progress text uses the zero-based index, so with 25 employees the first pass
                    ' shows "Calculating Attendance 0 of 25 Employees".
                    Session("Pointer" & ThreadName) = "Calculating Attendance " & i & " of " & dtEmployees.Rows.Count & " Employees"
                End SyncLock
                ' One Employee instance is reused; every field is overwritten for each row before
                ' CalculateAttendance uses it.
                Employee.EmployeeId = dtEmployees.Rows(i).Item("EmployeeId")
                Employee.EmployeeCode = dtEmployees.Rows(i).Item("EmployeeCode")
                Employee.EmployeeName = dtEmployees.Rows(i).Item("EmployeeName")
                Employee.AttendanceLocation = dtEmployees.Rows(i).Item("AttendanceLocation")
                Employee.AttendanceLocationId = dtEmployees.Rows(i).Item("AttendanceLocationId")
                ' DBNull values in the optional columns become empty strings.
                Employee.Department = IIf(IsDBNull(dtEmployees.Rows(i).Item("Department")), "", dtEmployees.Rows(i).Item("Department"))
                Employee.Designation = IIf(IsDBNull(dtEmployees.Rows(i).Item("Designation")), "", dtEmployees.Rows(i).Item("Designation"))
                Employee.DefaultShiftCode = IIf(IsDBNull(dtEmployees.Rows(i).Item("DefaultShiftCode")), "", dtEmployees.Rows(i).Item("DefaultShiftCode"))
                Employee.WeeklyOff1 = IIf(IsDBNull(dtEmployees.Rows(i).Item("WeeklyOff1")), "", dtEmployees.Rows(i).Item("WeeklyOff1"))
                Employee.WeeklyOff2 = IIf(IsDBNull(dtEmployees.Rows(i).Item("WeeklyOff2")), "", dtEmployees.Rows(i).Item("WeeklyOff2"))
                Employee.WeeklyOffDays = IIf(IsDBNull(dtEmployees.Rows(i).Item("WeeklyOffDays")), "", dtEmployees.Rows(i).Item("WeeklyOffDays"))
                Employee.AllPunchConsideration = IIf(IsDBNull(dtEmployees.Rows(i).Item("AllPunchConsideration")), "", dtEmployees.Rows(i).Item("AllPunchConsideration"))
                Employee.OverTimeApplicable = IIf(IsDBNull(dtEmployees.Rows(i).Item("OverTimeApplicable")), "", dtEmployees.Rows(i).Item("OverTimeApplicable"))

                Dim dr As DataRow
                ' The loop produces one calculated row per day per employee; with equal from and
                ' to dates it runs exactly once per employee.
                Dim j As Date = FromDate
                While j <= CDate(ToDate)
                    dr = dtAttendance.NewRow
                    eBioServerLibrary.Manage.AttendanceManagement.CalculateAttendance(dr, j, Company, Employee, dsAttendance, FromDate, FromDate)
                    dtAttendance.Rows.Add(dr)
                    j = j.AddDays(1)
                End While
            Next

            ' The flag starts True and is changed only by the Abs, Late and Overtime branches, so
            ' any other report type keeps every row.
            Dim CalculateEmployee As Boolean = True
            Dim Duration As String
            Dim OverTime As String

            For i = 0 To dtAttendance.Rows.Count - 1

                If (ReportType.Contains("Abs")) Then
                    ' Absence reports keep rows whose Status contains "A" or equals "½P".
                    If CStr(dtAttendance.Rows(i).Item("Status")).Contains("A") Or CStr(dtAttendance.Rows(i).Item("Status")) = "½P" Then
                        CalculateEmployee = True
                    Else
                        CalculateEmployee = False
                    End If
                ElseIf (ReportType.Contains("Late")) Then
                    ' Late reports keep rows where either LateBy or EarlyBy is non-zero.
                    If CInt(dtAttendance.Rows(i).Item("LateBy")) <> 0 Or CInt(dtAttendance.Rows(i).Item("EarlyBy")) <> 0 Then
                        CalculateEmployee = True
                    Else
                        CalculateEmployee = False
                    End If
                ElseIf (ReportType.Contains("Overtime")) Then
                    If CInt(dtAttendance.Rows(i).Item("OverTime")) <> 0 Then
                        CalculateEmployee = True
                    Else
                        CalculateEmployee = False
                    End If
                End If
                If (CalculateEmployee) Then
                    Duration = dtAttendance.Rows(i).Item("Duration")
                    OverTime = dtAttendance.Rows(i).Item("OverTime")
                    ' Approved duration and overtime, when not empty, replace the calculated
                    ' values in the report.
                    If (dtAttendance.Rows(i).Item("ApprovedDuration")) <> "" Then
                        Duration = dtAttendance.Rows(i).Item("ApprovedDuration")
                    End If

                    If (dtAttendance.Rows(i).Item("ApprovedOverTime")) <> "" Then
                        OverTime = dtAttendance.Rows(i).Item("ApprovedOverTime")
                    End If

                    ' Minute values are converted to HH:MM text here; the arguments follow the
                    ' column order of AddDailyReportRow in the typed DailyReport table.
                    DailyDT.AddDailyReportRow(dtAttendance.Rows(i).Item("AttendanceDate"), dtAttendance.Rows(i).Item("EmployeeCode"),
                                           dtAttendance.Rows(i).Item("EmployeeName"), dtAttendance.Rows(i).Item("Department"),
                                           dtAttendance.Rows(i).Item("Designation"), dtAttendance.Rows(i).Item("Shift"),
                                           dtAttendance.Rows(i).Item("InTime"), dtAttendance.Rows(i).Item("OutTime"),
                                           convertMinutesToHHMM(Duration), dtAttendance.Rows(i).Item("Status"),
                                           convertMinutesToHHMM(dtAttendance.Rows(i).Item("LateBy")), convertMinutesToHHMM(dtAttendance.Rows(i).Item("EarlyBy")),
                                           dtAttendance.Rows(i).Item("Punches"), convertMinutesToHHMM(OverTime),
                                           dtAttendance.Rows(i).Item("Present"), dtAttendance.Rows(i).Item("Absent"),
                                           dtAttendance.Rows(i).Item("WeeklyOff"), dtAttendance.Rows(i).Item("Holiday"),
                                           dtAttendance.Rows(i).Item("Leave"), dtAttendance.Rows(i).Item("LeaveTypeCode"),
                                           convertMinutesToHHMM(dtAttendance.Rows(i).Item("OutDuty")), dtAttendance.Rows(i).Item("CompOff")
                                           )
                End If

            Next
        Catch ex As Exception
            ' The error is recorded only as a flag, so the code after the Try still publishes
            ' results and ends the polling.
            CalculationFailed = True
        End Try

        ' Company and the table are stored before Pointer is set to "". Timer1_Tick treats "" as
        ' finished, so this order keeps it from reading results that are not there yet. The catch
        ' above records any error without rethrowing, so these lines always run and polling always ends.
        SyncLock ReportSessionLock
            Session("Company" & ThreadName) = Company
            Session("dt" & ThreadName) = DailyDT
            Session("Failed" & ThreadName) = CalculationFailed
            Session("Pointer" & ThreadName) = ""
        End SyncLock

    End Sub
    ''' <summary>
    ''' Converts a minute count held as text into "hh:mm", or "dd:hh:mm" from one full day up. For
    ''' example "90" gives "01:30" and "1500" gives "01:01:00". Empty input and zero minutes return
    ''' "" unless DisplayZero is True, in which case both give "00:00"; every call in this page uses
    ''' the default False.
    ''' </summary>
    Function convertMinutesToHHMM(minutes As String, Optional DisplayZero As Boolean = False) As String
        If ((minutes = "") And DisplayZero = True) Then
            Return "00:00"
        End If
        If minutes = "" Then Return ""
        Dim Tspan As String = ""

        If minutes >= 1440 Then

            Tspan = TimeSpan.FromMinutes(minutes).ToString("dd\:hh\:mm")
        Else
            Tspan = TimeSpan.FromMinutes(minutes).ToString("hh\:mm")
        End If
        If (Tspan = "00:00" And DisplayZero = False) Then
            Return ""
        End If
        Return Tspan
    End Function
    ''' <summary>
    ''' Each tick runs under the same lock as the worker. A missing Pointer entry means no run is
    ''' active for this key, and a non-empty one is shown as progress.
    ''' </summary>
    Protected Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            SyncLock ReportSessionLock
            If (Session("Pointer" & hiddenThreadId.Text) Is Nothing) Then Exit Sub

            If (Session("Pointer" & hiddenThreadId.Text).ToString = "") Then
                ' A run marked failed is sent to the outer catch, which stops polling and shows
                ' the failure message.
                If CBool(Session("Failed" & hiddenThreadId.Text)) Then Throw New Exception()
                tblReport.Visible = True
                btnOk.Enabled = True
                Label1.Text = "Report Generated Successfully."
                Dim Company As eBioServerLibrary.Data.Master.Company = Session("Company" & hiddenThreadId.Text)
                Dim daily As DailyReportDS.DailyReportDataTable
                daily = Session("dt" & hiddenThreadId.Text)
                Dim DailyDs As ReportDataSource = New ReportDataSource
                DailyDs.Name = "Employees"
                DailyDs.Value = daily
                ReportViewer1.ProcessingMode = ProcessingMode.Local
                ReportViewer1.PageCountMode = PageCountMode.Estimate
                ' The RDLC file depends on report type and grouping. For example "Detailed" with
                ' "Designation" picks Daily_Detailed_Attendance_Designation.rdlc; any grouping
                ' other than Department or Designation picks the Shift layout, and every
                ' non-Detailed type uses a Basic layout.
                If drpReportType.SelectedValue.Contains("Detailed") Then
                    If drpGroupBy.SelectedValue.Contains("Department") Then
                        ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Daily_Detailed_Attendance_Department.rdlc"
                    ElseIf drpGroupBy.SelectedValue.Contains("Designation") Then
                        ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Daily_Detailed_Attendance_Designation.rdlc"
                    Else
                        ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Daily_Detailed_Attendance_Shift.rdlc"
                    End If
                Else 'Summary
                    If drpGroupBy.SelectedValue.Contains("Department") Then
                        ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Daily_Basic_Attendance_Department.rdlc"
                    ElseIf drpGroupBy.SelectedValue.Contains("Designation") Then
                        ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Daily_Basic_Attendance_Designation.rdlc"
                    Else
                        ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Daily_Basic_Attendance_Shift.rdlc"
                    End If

                End If

                Dim Logo As String = "R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw=="
                Try
                    ' The logo is expected as text with the data after the first comma. A logo
                    ' with no comma, or no logo at all, raises an error that is swallowed, keeping
                    ' the default string.
                    Logo = Company.Logo.Split(",")(1)
                Catch ex As Exception
                    'Not Logo
                End Try

                Dim ReportParameters As List(Of ReportParameter) = New List(Of ReportParameter)

                Dim parmReportLogo As New ReportParameter("Logo", Logo)
                ReportParameters.Add(parmReportLogo)

                Dim parmReportName As New ReportParameter("ReportName", "Daily Attendance Report")
                ReportParameters.Add(parmReportName)

                Dim parmCompanyName As New ReportParameter("CompanyName", Company.Name & " - " & drpLocation.SelectedItem.Text)
                ReportParameters.Add(parmCompanyName)

                ' The date shown on the report is rebuilt from the dropdowns at tick time and
                ' formatted as dd-MMM-yyyy.
                Dim parmAttendanceDate As New ReportParameter("AttendanceDate", CDate(ddlYears.SelectedValue & "-" & ddlMonths.SelectedValue & "-" & ddlDays.SelectedValue).ToString("dd-MMM-yyyy"))
                ReportParameters.Add(parmAttendanceDate)

                Dim parmFooter As New ReportParameter("Footer", "Report taken by " + CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Login & " on " & Now.ToString("dd-MMM-yyyy HH:mm"))
                ReportParameters.Add(parmFooter)
                ' Each RDLC layout above must declare the five parameters Logo, ReportName,
                ' CompanyName, AttendanceDate and Footer, or SetParameters raises an error that
                ' lands in the catch below.
                ReportViewer1.LocalReport.SetParameters(ReportParameters)

                ' Clearing first leaves only one data source, named "Employees", matching the
                ' dataset name the layouts bind to.
                ReportViewer1.LocalReport.DataSources.Clear()
                ReportViewer1.LocalReport.DataSources.Add(DailyDs)

                ReportViewer1.BackColor = System.Drawing.Color.White

                ' Polling stops and all five Session entries for this run key are removed once the
                ' report is bound.
                Timer1.Enabled = False
                Session(hiddenThreadId.Text) = Nothing
                Session("Pointer" & hiddenThreadId.Text) = Nothing
                Session("dt" & hiddenThreadId.Text) = Nothing
                Session("Company" & hiddenThreadId.Text) = Nothing
                Session("Failed" & hiddenThreadId.Text) = Nothing
            Else
                Label1.Text = Session("Pointer" & hiddenThreadId.Text)
            End If
            End SyncLock
        Catch ex As Exception
            ' Any failure, whether recorded by the worker or raised while building the report,
            ' stops polling, hides the report and re-enables the button.
            Timer1.Enabled = False
            tblReport.Visible = False
            btnOk.Enabled = True
            Label1.Text = "Report could not be generated."
        End Try
    End Sub
End Class
