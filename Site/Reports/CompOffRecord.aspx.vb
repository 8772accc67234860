' Lets a user choose a location, an employee code, a status and a date range, then builds a
' comp-off records report without blocking the request. btnOk_Click validates the input and starts
' a worker thread running CalculateProcess. The worker fetches the rows and stores its results in
' session keys suffixed with a random run id; that id is kept in hiddenThreadId so later postbacks
' can find them. Timer1_Tick polls those keys until the worker signals completion, then binds the
' rows to a local RDLC report and clears the keys. Access to these keys is serialized through one
' shared lock.
Imports System.Data
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Data.Common
Imports System
Imports System.Web.UI
Imports Microsoft.Reporting
Imports Microsoft.Reporting.WebForms
Imports eBioServerLibrary.Manage
Imports System.Drawing
Imports System.Threading

Partial Class Reports_CompOffRecord
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared by every instance of this page, so the worker's writes and the timer's reads of the
    ''' same session keys never interleave.
    ''' </summary>
    Private Shared ReadOnly ReportSessionLock As New Object

    ''' <summary>
    ''' On the first request only, the user must hold a session token that equals the AuthToken
    ''' cookie and must have the "Reports" permission. The filters are then given defaults, running
    ''' from the company's attendance start date to today.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            ' If the session token or the cookie is missing, or the two differ, the user is sent
            ' to the logout page.
            If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
                If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
                    Response.Redirect("~/LogOut.aspx")
                End If
            Else
                Response.Redirect("~/LogOut.aspx")
            End If
            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("Reports") Then
                Response.Redirect("~/UserPermissions.aspx")
            Else
                Dim ErrObj As New ErrorObj
                Dim dtLocations As New DataTable
                LocationManagement.GetLocationsByUserId(dtLocations, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, ErrObj, " asc")
                ' The placeholder row has Id "0", which btnOk_Click rejects as "no location
                ' chosen". Rows.Add appends it after the fetched locations.
                Dim drLocation As DataRow = dtLocations.NewRow()
                drLocation.Item("Id") = "0"
                drLocation.Item("Code") = "-- Select Location --"
                dtLocations.Rows.Add(drLocation)
                If ErrObj.Message <> "" Then
                Else
                    drpLocation.DataTextField = "Code"
                    drpLocation.DataValueField = "Id"
                    drpLocation.DataSource = dtLocations
                    drpLocation.DataBind()
                End If
                drpLocation.SelectedValue = "0"

                Dim CurYear As Integer = Now.Year
                Dim CurMonth As String = Now.Month
                Dim CurDay As String = Now.Day

                Dim oCompany As New eBioServerLibrary.Data.Master.Company
                CompanyManagement.GetCompanyDetails(oCompany, ErrObj)


                ' With attendance month 4 and day 1, if today is still in February, the current
                ' year's date lies in the future. In that case the code steps back a year, so the
                ' default start is the most recent such date on or before today.
                Dim dtfrom As Date = CDate(CurYear & "-" & oCompany.AttendanceMonth & "-" & oCompany.AttendanceDay)
                If dtfrom > Now Then
                    dtfrom = dtfrom.AddYears(-1)
                End If

                Dim DefYear As Integer = dtfrom.Year
                Dim DefMonth As String = dtfrom.Month
                Dim DefDay As String = dtfrom.Day
                ' Single-digit parts are padded, so 4 becomes "04". The SelectedValue assignments
                ' below use these two-digit forms.
                If Now.Month < 10 Then
                    CurMonth = "0" & CurMonth
                End If
                If Now.Day < 10 Then
                    CurDay = "0" & CurDay
                End If
                If dtfrom.Month < 10 Then
                    DefMonth = "0" & DefMonth
                End If
                If dtfrom.Day < 10 Then
                    DefDay = "0" & DefDay
                End If

                ' Six years, from three before the default start year to two after it. The To list
                ' below follows the same pattern around the current year.
                ddlFromYears.Items.Add(New ListItem(DefYear - 3, DefYear - 3))
                ddlFromYears.Items.Add(New ListItem(DefYear - 2, DefYear - 2))
                ddlFromYears.Items.Add(New ListItem(DefYear - 1, DefYear - 1))
                ddlFromYears.Items.Add(New ListItem(DefYear, DefYear))
                ddlFromYears.Items.Add(New ListItem(DefYear + 1, DefYear + 1))
                ddlFromYears.Items.Add(New ListItem(DefYear + 2, DefYear + 2))

                ddlToYears.Items.Add(New ListItem(CurYear - 3, CurYear - 3))
                ddlToYears.Items.Add(New ListItem(CurYear - 2, CurYear - 2))
                ddlToYears.Items.Add(New ListItem(CurYear - 1, CurYear - 1))
                ddlToYears.Items.Add(New ListItem(CurYear, CurYear))
                ddlToYears.Items.Add(New ListItem(CurYear + 1, CurYear + 1))
                ddlToYears.Items.Add(New ListItem(CurYear + 2, CurYear + 2))

                ddlFromYears.SelectedValue = DefYear
                ddlFromMonths.SelectedValue = DefMonth
                ddlFromDays.SelectedValue = DefDay

                ddlToYears.SelectedValue = CurYear
                ddlToMonths.SelectedValue = CurMonth
                ddlToDays.SelectedValue = CurDay
                WndCommand0.VisibleOnLoad = True

                ' The report area stays hidden until a run finishes.
                tblReport.Visible = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Validates the chosen dates and location, then hands the query to a background thread so the
    ''' request returns at once. The timer then polls for the result.
    ''' </summary>
    Protected Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Label1.Text = ""
        Dim FromDate As Date
        Dim ToDate As Date
        Try
            ' CDate throws on impossible combinations such as day 31 in a 30-day month. The catch
            ' reports this instead of failing the page.
            FromDate = CDate(ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue)
        Catch Ex As Exception
            Lbl_InvalidError.Text = "Invalid From Date"
            Exit Sub
        End Try

        Try
            ToDate = CDate(ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue)
        Catch Ex As Exception
            Lbl_InvalidError.Text = "Invalid To Date"
            Exit Sub
        End Try

        If ToDate < FromDate Then
            Lbl_InvalidError.Text = "Invalid To Date"
            Exit Sub
        ElseIf drpLocation.SelectedValue = "0" Then
            Lbl_InvalidError.Text = "Please Select Location"
            Exit Sub
        End If
        tblReport.Visible = False
        ' A value from 0 to 999999 that names this run. It lives in a control, so it survives the
        ' timer postbacks and prefixes every session key of the run.
        hiddenThreadId.Text = New System.Random().Next(1000000)
        Timer1.Interval = 200
        Timer1.Enabled = True
        ' The range is stored before the thread starts, so the tick that finishes the run can
        ' label the report with it.
        Session("Range" & hiddenThreadId.Text) = FromDate.ToString("dd-MMM-yyyy") & " - " & ToDate.ToString("dd-MMM-yyyy")
        ' The dates go to the worker as the same year-month-day strings that were parsed above,
        ' not as the parsed Date values.
        Dim oThread As New Thread(Sub() CalculateProcess(hiddenThreadId.Text, ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue, ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue))
        oThread.Start()
        SyncLock ReportSessionLock
            Session(hiddenThreadId.Text) = oThread
        End SyncLock
        ' The button stays disabled until Timer1_Tick ends the run, whether it succeeds or fails.
        btnOk.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It reads the employee code and status with spaces and apostrophes
    ''' removed, fetches the comp-off rows, and copies each one into a typed Records table.
    ''' </summary>
    Private Sub CalculateProcess(ByVal ThreadName As String, ByVal FromDate As String, ByVal ToDate As String)
        Dim dt As New DailyReportDS.RecordsDataTable
        Dim oCompany As New eBioServerLibrary.Data.Master.Company
        Dim ErrMsg As String = Nothing
        Try
            Dim EmpCode As String = txt_Employeecode.Text.Replace(" ", "").Replace("'", "")
            Dim Status As String = drp_Status.Text.Replace(" ", "").Replace("'", "")
            Dim errObj As New ErrorObj
            Dim ds As New DataSet
            CompOffManagement.GetCompOffDataSet(oCompany, ds, drpLocation.SelectedValue, Status, EmpCode, FromDate, ToDate, errObj, " asc")
            ' A reported error becomes an exception, so it lands in ErrMsg by the same path as any
            ' other failure.
            If errObj.Message <> "" Then Throw New Exception(errObj.Message)
            Dim dtcompoff As DataTable = ds.Tables("dtCompOffs")
            For i As Integer = 0 To dtcompoff.Rows.Count - 1
                Dim oRow As DailyReportDS.RecordsRow = dt.NewRecordsRow()
                oRow.Item("EmployeeCode") = dtcompoff.Rows(i).Item("EmployeeCode")
                ' The source "Date" column is reformatted to dd-MMM-yyyy text for the report's
                ' FromDate field.
                oRow.Item("FromDate") = CDate(dtcompoff.Rows(i).Item("Date")).ToString("dd-MMM-yyyy")

                oRow.Item("EmployeeName") = dtcompoff.Rows(i).Item("EmployeeName")

                oRow.Item("Department") = dtcompoff.Rows(i).Item("Department")
                oRow.Item("Designation") = dtcompoff.Rows(i).Item("Designation")
                oRow.Item("Duration") = dtcompoff.Rows(i).Item("Duration")
                oRow.Item("Status") = dtcompoff.Rows(i).Item("Status")
                dt.Rows.Add(oRow)
            Next
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
        ' All four keys are written, whether or not the fetch failed. Setting Pointer to "" marks
        ' the run as finished, and Error stays Nothing on success. One lock covers all four
        ' writes, so the timer sees either none of them or all of them.
        SyncLock ReportSessionLock
            Session("Error" & ThreadName) = ErrMsg
            Session("Company" & ThreadName) = oCompany
            Session("dt" & ThreadName) = dt
            Session("Pointer" & ThreadName) = ""
        End SyncLock
    End Sub

    ''' <summary>
    ''' Turns a minute count into display text. The string is compared with 1440 and converted by
    ''' numeric coercion. For example, 90 gives "01:30", and 1500 gives "01:01:00" in
    ''' days:hours:minutes form.
    ''' </summary>
    Public Function convertMinutesToHHMM(ByVal minutes As String, Optional ByVal DisplayZero As Boolean = False) As String
        If minutes = "" And DisplayZero = True Then
            Return "00:00"
        Else
            Dim tempTotalDuration As String = ""

            If minutes >= 1440 Then
                tempTotalDuration = TimeSpan.FromMinutes(minutes).ToString("dd\:hh\:mm")
            Else
                tempTotalDuration = TimeSpan.FromMinutes(minutes).ToString("hh\:mm")
            End If
            ' A zero duration comes back blank unless DisplayZero is set, in which case "00:00" is
            ' returned.
            If tempTotalDuration = "00:00" And DisplayZero = False Then
                Return ""
            Else
                Return tempTotalDuration
            End If
        End If
    End Function
    ''' <summary>
    ''' Polls the worker's session keys every 200 ms. It does nothing until the worker finishes,
    ''' then builds the report or shows the failure.
    ''' </summary>
    Protected Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            SyncLock ReportSessionLock

            ' A missing Pointer means the worker has not finished yet. Leaving the SyncLock block
            ' through Exit Sub still releases the lock.
            If Session("Pointer" & hiddenThreadId.Text) Is Nothing Then
                Exit Sub
            End If
            ' An empty Pointer means the run is finished. Any other value is shown as status text
            ' in the Else branch.
            If Session("Pointer" & hiddenThreadId.Text).ToString = "" Then
                If Not Session("Error" & hiddenThreadId.Text) Is Nothing Then
                    ' A stored worker error is rethrown, so the outer Catch resets the page and
                    ' clears every key of the run.
                    Throw New Exception(Session("Error" & hiddenThreadId.Text).ToString)
                End If
                tblReport.Visible = True
                btnOk.Enabled = True
                Label1.Text = "Report Generated Successfully."
                Dim oCompany As eBioServerLibrary.Data.Master.Company
                oCompany = CType(Session("Company" & hiddenThreadId.Text), eBioServerLibrary.Data.Master.Company)
                Dim dt As DailyReportDS.RecordsDataTable = CType(Session("dt" & hiddenThreadId.Text), DailyReportDS.RecordsDataTable)


                Dim rptDS1 As New ReportDataSource()
                ' This name has to match the dataset name the RDLC file expects.
                rptDS1.Name = "Punches"
                rptDS1.Value = dt
                ReportViewer1.ProcessingMode = ProcessingMode.Local
                ReportViewer1.PageCountMode = Microsoft.Reporting.WebForms.PageCountMode.Estimate
                ' The group-by choice decides which of the two report layouts is loaded.
                If drpGroupBy.SelectedValue.Contains("Department") Then
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/CompOff_Records_Department.rdlc"
                Else
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/CompOff_Records_Designation.rdlc"
                End If
                ' Default logo value, kept when the company logo cannot be split.
                Dim LogoPath As String = "R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw=="
                Try
                    ' Takes the text after the first comma of the stored logo. If there is no
                    ' comma, or Logo is Nothing, an exception is thrown and swallowed, so the
                    ' default above stays in place.
                    LogoPath = oCompany.Logo.Split(",")(1)
                Catch ex As Exception

                End Try
                Dim paramList As New System.Collections.Generic.List(Of ReportParameter)
                Dim p1 As New ReportParameter("Logo", LogoPath)
                paramList.Add(p1)
                Dim p2 As New ReportParameter("ReportName", "Comp Off Records Report")
                paramList.Add(p2)
                Dim p4 As New ReportParameter("CompanyName", oCompany.Name & " - " & drpLocation.SelectedItem.Text)
                paramList.Add(p4)
                ' The range is the one stored when the run started, matching the values the
                ' thread used.
                Dim p5 As New ReportParameter("AttendanceDate", CStr(Session("Range" & hiddenThreadId.Text)))
                paramList.Add(p5)
                Dim p3 As New ReportParameter("Footer", "Report taken by " & CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Login & " on " & Now.ToString("dd-MMM-yyyy HH:mm"))
                paramList.Add(p3)

                ReportViewer1.LocalReport.SetParameters(paramList)

                ' Clearing first stops a source from an earlier run staying attached next to the
                ' new one.
                ReportViewer1.LocalReport.DataSources.Clear()

                ReportViewer1.LocalReport.DataSources.Add(rptDS1)
                ReportViewer1.BackColor = Color.White
                ' Stops polling and frees this run's session entries now that the report is bound.
                Timer1.Enabled = False
                Session(hiddenThreadId.Text) = Nothing
                Session("Pointer" & hiddenThreadId.Text) = Nothing
                Session("dt" & hiddenThreadId.Text) = Nothing
                Session("Company" & hiddenThreadId.Text) = Nothing
                Session("Range" & hiddenThreadId.Text) = Nothing
            Else
                Label1.Text = Session("Pointer" & hiddenThreadId.Text)
            End If
            End SyncLock
        Catch ex As Exception
            ' Any failure, including a rethrown worker error, stops the timer, hides the report,
            ' re-enables the button and removes every key of the run.
            Timer1.Enabled = False
            tblReport.Visible = False
            btnOk.Enabled = True
            Label1.Text = "Report could not be generated."
            Session(hiddenThreadId.Text) = Nothing
            Session("Pointer" & hiddenThreadId.Text) = Nothing
            Session("dt" & hiddenThreadId.Text) = Nothing
            Session("Company" & hiddenThreadId.Text) = Nothing
            Session("Range" & hiddenThreadId.Text) = Nothing
            Session("Error" & hiddenThreadId.Text) = Nothing
        End Try
    End Sub

End Class
