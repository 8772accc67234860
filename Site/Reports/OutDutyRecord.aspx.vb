' Builds an out-duty records report for one location and date range by running the data query on a
' background thread and polling for its result. Page_Load checks the session token against the
' cookie and the Reports permission, then fills the location list and sets the date pickers to the
' company attendance-period start through today. btnOk_Click validates the input, copies it into
' instance fields and starts a thread running CalculateProcess under a random id. That method
' writes its results into session entries whose keys end with the id. Timer1_Tick polls those
' entries under the shared lock, binds the report viewer once the "Pointer" entry is empty, and
' then clears the entries.
Imports System.Threading
Imports System.Drawing
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web.UI.WebControls
Imports System.Web.SessionState
Imports eBioServerLibrary.Manage.CompanyManagement
Imports eBioServerLibrary.Manage.LocationManagement
Imports eBioServerLibrary.Manage.OutDutyManagement
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.HttpServerUtility
Imports Microsoft.Reporting.WebForms

Partial Class Reports_OutDutyRecord
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shared by every page instance, so the worker thread's writes and the timer postback's reads
    ''' of the id-suffixed session entries never interleave.
    ''' </summary>
    Private Shared ReadOnly _sessionLock As New Object
    ''' <summary>
    ''' Captured in btnOk_Click because the worker thread runs outside the request and writes its
    ''' results through this reference instead of Page.Session.
    ''' </summary>
    Private _sessionState As HttpSessionState
    ''' <summary>
    ''' These three fields are filled just before the thread starts and are read only by
    ''' CalculateProcess, which runs on this same page instance through the lambda.
    ''' </summary>
    Private _empCode As String
    Private _status As String
    Private _locationId As String


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' A missing session token, a missing cookie or a mismatch between them all lead to
            ' logout.
            If (Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing) Then
                If (Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value)) Then
                    Response.Redirect("~/LogOut.aspx")
                End If
            Else
                Response.Redirect("~/LogOut.aspx")
            End If
            ' Needs a User object in session under "LoginUser" whose permission list contains
            ' "Reports".
            If (Not CType(Session("LoginUser"), User).PermissionList.Contains("Reports")) Then
                Response.Redirect("~/UserPermissions.aspx")
            Else

                Dim _Err As New ErrorObj
                Dim dt As New DataTable
                GetLocationsByUserId(dt, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, _Err, " asc")

                ' A placeholder row with Id "0" is appended to the bound rows. btnOk_Click treats
                ' the value "0" as no location chosen.
                Dim drNewRow As DataRow = dt.NewRow
                drNewRow("Id") = "0"
                drNewRow("Code") = "-- Select Location --"
                dt.Rows.Add(drNewRow)

                If _Err.Message <> "" Then
                Else
                    drpLocation.DataTextField = "Code"
                    drpLocation.DataValueField = "Id"
                    drpLocation.DataSource = dt
                    drpLocation.DataBind()
                End If
                drpLocation.SelectedValue = "0"

                Dim iToDay As Integer = Now.Year
                Dim sToDay As String = Now.Month
                Dim aToDay As String = Now.Day
                Dim cmpny As New Company
                GetCompanyDetails(cmpny, _Err)
                ' Builds this year's attendance-period start from the company month and day. If
                ' that date is still ahead, the period began last year. For example, with a period
                ' starting in month 4 and today in month 3, the month-4 date lies ahead, so one
                ' year is subtracted.
                Dim attToday As Date = CDate(iToDay & "-" & cmpny.AttendanceMonth & "-" & cmpny.AttendanceDay)
                If attToday > Now Then
                    attToday = attToday.AddYears(-1)
                End If
                Dim iFromDay As Integer = attToday.Year
                Dim sFromDay As String = attToday.Month
                Dim aFromDay As String = attToday.Day
                ' Pads month and day to two digits, the form used in the SelectedValue assignments
                ' below for the month and day lists.
                If Now.Month < 10 Then sToDay = "0" & sToDay
                If Now.Day < 10 Then aToDay = "0" & aToDay
                If attToday.Month < 10 Then sFromDay = "0" & sFromDay
                If attToday.Day < 10 Then aFromDay = "0" & aFromDay

                ' The from-year list runs from three years before the period-start year to two
                ' years after it.
                ddlFromYears.Items.Add(New ListItem(iFromDay - 3, iFromDay - 3))
                ddlFromYears.Items.Add(New ListItem(iFromDay - 2, iFromDay - 2))
                ddlFromYears.Items.Add(New ListItem(iFromDay - 1, iFromDay - 1))
                ddlFromYears.Items.Add(New ListItem(iFromDay, iFromDay))
                ddlFromYears.Items.Add(New ListItem(iFromDay + 1, iFromDay + 1))
                ddlFromYears.Items.Add(New ListItem(iFromDay + 2, iFromDay + 2))

                ' The to-year list covers the same span around the current year.
                ddlToYears.Items.Add(New ListItem(iToDay - 3, iToDay - 3))
                ddlToYears.Items.Add(New ListItem(iToDay - 2, iToDay - 2))
                ddlToYears.Items.Add(New ListItem(iToDay - 1, iToDay - 1))
                ddlToYears.Items.Add(New ListItem(iToDay, iToDay))
                ddlToYears.Items.Add(New ListItem(iToDay + 1, iToDay + 1))
                ddlToYears.Items.Add(New ListItem(iToDay + 2, iToDay + 2))

                ddlFromYears.SelectedValue = iFromDay
                ddlFromMonths.SelectedValue = sFromDay
                ddlFromDays.SelectedValue = aFromDay

                ddlToYears.SelectedValue = iToDay
                ddlToMonths.SelectedValue = sToDay
                ddlToDays.SelectedValue = aToDay

                ' The report table stays hidden until Timer1_Tick has bound a finished result.
                WndCommand0.VisibleOnLoad = True
                tblReport.Visible = False
            End If
        End If
    End Sub

    Protected Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Label1.Text = ""
        Dim dFromDate As Date
        Try
            ' CDate parses the yyyy-MM-dd string. An impossible day for the month, such as day 31
            ' in month 2, throws here and is shown as an invalid date.
            dFromDate = CDate(ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue)
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid From Date"
            Exit Sub
        End Try
        Dim dToDate As Date
        Try
            dToDate = CDate(ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue)
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid To Date"
            Exit Sub
        End Try
        ' Checks run in order: date order first, then location, so only one message appears.
        If (dToDate < dFromDate) Then
            Lbl_InvalidError.Text = "Invalid To Date"
        ElseIf drpLocation.SelectedValue = "0" Then
            Lbl_InvalidError.Text = "Please Select Location"
        Else
            tblReport.Visible = False

            ' A random id below 1,000,000 names this run's session entries. It is kept in a
            ' control so later timer postbacks can find the entries.
            hiddenThreadId.Text = New Random().Next(1000000)
            Timer1.Interval = 200
            Timer1.Enabled = True
            Dim FromDate As String = ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue
            Dim ToDate As String = ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue
            ' Input is copied before the thread starts, because the thread reads these fields and
            ' not the controls.
            _sessionState = Session
            _empCode = txt_Employeecode.Text
            _status = drp_Status.Text
            _locationId = drpLocation.SelectedValue
            Dim threadId As String = hiddenThreadId.Text
            Dim newThread As Thread = New Thread(Sub() CalculateProcess(threadId, FromDate, ToDate))
            ' The Thread object is kept in session under the bare id. Timer1_Tick clears it on
            ' success.
            Session(hiddenThreadId.Text) = newThread
            newThread.Start()
            ' Disabled so no second run starts. Timer1_Tick enables it again on success or
            ' failure.
            btnOk.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It queries out-duty rows, maps each into a report row, and stores
    ''' the table, the company and any error text in session under the given id.
    ''' </summary>
    Private Sub CalculateProcess(ByVal ThreadName As String, ByVal FromDate As String, ByVal ToDate As String)
        Dim dt As New DailyReportDS.RecordsDataTable
        Dim cmpny As New Company
        Dim errorText As String = Nothing
        Try
            ' Spaces and single quotes are removed from the code and status before they reach the
            ' query.
            Dim empCode As String = _empCode.Replace(" ", "").Replace("'", "")
            Dim status As String = _status.Replace(" ", "").Replace("'", "")
            Dim _Err As New ErrorObj

            Dim ds As New DataSet
            GetOutDutyDataSet(cmpny, ds, _locationId, status, empCode, FromDate, ToDate, _Err, " asc")
            If _Err.Message <> "" Then errorText = _Err.Message
            ' If the dataset has no table by this name, the loop below throws and the exception
            ' text becomes the error.
            Dim dtOutDuties As DataTable = ds.Tables("dtOutDuties")
            For i As Integer = 0 To dtOutDuties.Rows.Count - 1
                Dim newTR As DataRow = dt.NewRecordsRow()
                newTR("EmployeeCode") = dtOutDuties.Rows(i)("EmployeeCode")
                newTR("FromDate") = CDate(dtOutDuties.Rows(i)("Date")).ToString("dd-MMM-yyyy")
                newTR("EmployeeName") = dtOutDuties.Rows(i)("EmployeeName")
                newTR("Department") = dtOutDuties.Rows(i)("Department")
                newTR("Designation") = dtOutDuties.Rows(i)("Designation")
                ' The duration arrives as minutes. A zero duration becomes an empty cell because
                ' DisplayZero defaults to False.
                newTR("Duration") = convertMinutesToHHMM(CStr(dtOutDuties.Rows(i)("Duration")))
                newTR("Status") = dtOutDuties.Rows(i)("Status")

                dt.Rows.Add(newTR)
            Next

        Catch ex As Exception
            errorText = ex.Message
        End Try

        ' These entries are written even when the loop throws; the error entry makes Timer1_Tick
        ' report the failure instead of the rows added before it.
        SyncLock _sessionLock
            _sessionState("Company" & ThreadName) = cmpny
            _sessionState("dt" & ThreadName) = dt
            _sessionState("Error" & ThreadName) = errorText

            ' An empty "Pointer" is the completion signal Timer1_Tick waits for. A non-empty value
            ' would instead be shown as progress text.
            _sessionState("Pointer" & ThreadName) = ""
        End SyncLock

    End Sub

    ''' <summary>
    ''' Converts a minute count to a clock string, adding a day field at 1440 minutes or more. For
    ''' example, 90 gives "01:30", 1500 gives "01:01:00", and 0 gives "" unless DisplayZero is True.
    ''' </summary>
    Public Function convertMinutesToHHMM(ByVal minutes As String, Optional ByVal DisplayZero As Boolean = False) As String
        If minutes = "" And DisplayZero = True Then
            Return "00:00"
        End If

        Dim timeString As String = ""
        ' The string is compared and passed as a number through implicit conversion.
        If minutes >= 1440 Then
            timeString = TimeSpan.FromMinutes(minutes).ToString("dd\:hh\:mm")
        Else
            timeString = TimeSpan.FromMinutes(minutes).ToString("hh\:mm")
        End If
        If timeString = "00:00" And DisplayZero = False Then
            Return ""
        End If
        Return timeString
    End Function

    ''' <summary>
    ''' Each tick checks whether the worker has finished. It either shows progress text, binds the
    ''' report, or resets the page on error.
    ''' </summary>
    Protected Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            SyncLock _sessionLock
            ' No entry means the worker has not stored its results yet, so polling continues.
            If Session("Pointer" & hiddenThreadId.Text) Is Nothing Then 'Nothing Process is happened
                Return
            End If
            If Session("Pointer" & hiddenThreadId.Text).ToString = "" Then
                If Session("Error" & hiddenThreadId.Text) IsNot Nothing Then
                    ' A stored error is rethrown so the outer Catch resets the buttons and shows
                    ' the failure message.
                    Throw New Exception(CStr(Session("Error" & hiddenThreadId.Text)))
                End If
                tblReport.Visible = True
                btnOk.Enabled = True
                Label1.Text = "Report Generated Successfully."

                Dim cmp As Company
                cmp = CType(Session("Company" & hiddenThreadId.Text), Company)
                Dim dt As DailyReportDS.RecordsDataTable
                dt = CType(Session("dt" & hiddenThreadId.Text), DailyReportDS.RecordsDataTable)

                Dim rd As New Microsoft.Reporting.WebForms.ReportDataSource
                rd.Name = "Punches"
                rd.Value = dt

                ReportViewer1.ProcessingMode = ProcessingMode.Local
                ReportViewer1.PageCountMode = PageCountMode.Estimate
                ' The grouping choice selects which local report definition lays out the same
                ' "Punches" data.
                If drpGroupBy.SelectedValue.Contains("Department") Then
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/OutDuty_Records_Department.rdlc"
                Else
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/OutDuty_Records_Designation.rdlc"
                End If


                ' This fallback is used when the company logo has no part after a comma or when
                ' reading it throws.
                Dim logo As String = "R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw=="
                Try
                    logo = cmp.Logo.Split(","c)(1)
                Catch ex As Exception
                End Try

                Dim paramList As New List(Of ReportParameter)
                Dim pm1 As New ReportParameter("Logo", logo)
                paramList.Add(pm1)
                Dim pm3 As New ReportParameter("ReportName", "Out Duty Records Report")
                paramList.Add(pm3)
                Dim pm4 As New ReportParameter("CompanyName", cmp.Name & " - " & drpLocation.SelectedItem.Text)
                paramList.Add(pm4)
                ' The period text is parsed again from the dropdowns at tick time, so it reflects
                ' their values on this postback.
                Dim pm5 As New ReportParameter("AttendanceDate", CDate(ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue).ToString("dd-MMM-yyyy") & " - " & CDate(ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue).ToString("dd-MMM-yyyy"))
                paramList.Add(pm5)
                Dim pm6 As New ReportParameter("Footer", "Report taken by " & CType(Session("LoginUser"), User).Login & " on " & Now.ToString("dd-MMM-yyyy HH:mm"))
                paramList.Add(pm6)

                ReportViewer1.LocalReport.SetParameters(paramList)
                ReportViewer1.LocalReport.DataSources.Clear()
                ReportViewer1.LocalReport.DataSources.Add(rd)
                ReportViewer1.BackColor = Color.White
                ' Polling stops, and the run's session entries are cleared so a later run starts
                ' fresh.
                Timer1.Enabled = False
                Session(hiddenThreadId.Text) = Nothing
                Session("Pointer" & hiddenThreadId.Text) = Nothing
                Session("dt" & hiddenThreadId.Text) = Nothing
                Session("Company" & hiddenThreadId.Text) = Nothing
            Else
                ' Any non-empty "Pointer" value is treated as progress text.
                Label1.Text = Session("Pointer" & hiddenThreadId.Text)
            End If
            End SyncLock
        Catch ex As Exception
            ' Any failure, including a rethrown worker error, stops polling and re-enables the
            ' button so the user can retry.
            Timer1.Enabled = False
            btnOk.Enabled = True
            tblReport.Visible = False
            Label1.Text = "Report could not be generated."
        End Try
    End Sub

End Class
