' Builds a payslip report for one location and pay cycle, optionally narrowed to one employee.
' Page_Load checks that the session auth token matches the cookie and that the user has the needed
' permission, then fills the location, year and pay-cycle lists. btnOk_Click starts
' CalculateProcess on a background thread, which builds the report table and writes progress text
' to the session under "Pointer" plus a run id. Each Timer1 tick reads those keys; once the
' progress text is empty it binds the stored table to the local ReportViewer and clears the keys.
' The shared runLock guards these session keys between the worker thread and the ticks.
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common
Imports System.Threading
Imports System.Web
Imports System.Web.UI.WebControls

Partial Class Reports_Payslips
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shared by every page instance and request, so all workers and ticks take turns on the
    ''' session keys.
    ''' </summary>
    Private Shared ReadOnly runLock As New Object()
    ''' <summary>
    ''' The worker cannot reach the request's Session, so btnOk_Click stores the session here before
    ''' the thread starts.
    ''' </summary>
    Private runSession As System.Web.SessionState.HttpSessionState
    ''' <summary>
    ''' Raw employee box text, often "code:name" from SearchEmployees, parsed by the worker.
    ''' </summary>
    Private runEmployeeText As String
    Private runLocationId As String

#Region "Initializaion"
    ''' <summary>
    ''' All setup runs only on the first GET; postbacks from the timer and buttons skip it.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            '------------- If the session is null or empty then the request is not authorized to access any resource

            If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then

                ' A session token that differs from the cookie token sends the user to logout, as
                ' does a missing token or cookie.
                If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then

                    Response.Redirect("~/LogOut.aspx")

                End If

            Else

                Response.Redirect("~/LogOut.aspx")

            End If

            '------------- If the User has permission to access the Page --------------
            If Not CType(Session("LoginUser"), User).PermissionList.Contains("PayslipReport") Then

                Response.Redirect("~/UserPermissions.aspx")

            Else

                '------------------------------------------------- Populating Locations ------------------------------------------------

                Dim objErr As New ErrorObj, locDatatable As New DataTable

                ' Loads only the locations this user may see, in ascending order.
                LocationManagement.GetLocationsByUserId(locDatatable, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, objErr, " asc")

                Dim DRow As DataRow
                ' The placeholder row gets Id "0", which btnOk_Click treats as "nothing selected".
                DRow = locDatatable.NewRow()
                DRow("Id") = "0"
                DRow("Code") = "-- Select Location --"
                locDatatable.Rows.Add(DRow)

                ' If loading failed, the list is not bound; the placeholder is still selected
                ' below.
                If objErr.Message <> "" Then


                Else


                    drpLocation.DataTextField = "Code"
                    drpLocation.DataValueField = "Id"
                    drpLocation.DataSource = locDatatable
                    drpLocation.DataBind()

                End If
                drpLocation.SelectedValue = "0"

                ' For current year Y, the year list holds six entries, Y-3 through Y+2, with Y
                ' selected.
                Dim now1 = Now.Year

                Dim obj As New eBioServerLibrary.Data.Master.Company
                CompanyManagement.GetCompanyDetails(obj, objErr)
                ddlFromYears.Items.Add(New ListItem(now1 - 3, now1 - 3))
                ddlFromYears.Items.Add(New ListItem(now1 - 2, now1 - 2))
                ddlFromYears.Items.Add(New ListItem(now1 - 1, now1 - 1))
                ddlFromYears.Items.Add(New ListItem(now1, now1))
                ddlFromYears.Items.Add(New ListItem(now1 + 1, now1 + 1))
                ddlFromYears.Items.Add(New ListItem(now1 + 2, now1 + 2))
                ddlFromYears.SelectedValue = now1
                ' The report area stays hidden until a run finishes.
                WndCommand0.VisibleOnLoad = True
                tblReport.Visible = False

                ' Uses the year just selected above.
                LoadPayCycles()

            End If

        End If
    End Sub
#End Region

    ''' <summary>
    ''' Validates both lists, then starts a background run tracked by a random id.
    ''' </summary>
    Protected Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Label1.Text = ""
        If ddlPayCycle.SelectedValue = "0" Then
            Lbl_InvalidError.Text = "Please Select Pay Cycle"
            Return
        End If
        If drpLocation.SelectedValue = "0" Then
            Lbl_InvalidError.Text = "Please Select Location"
            Return
        End If

        tblReport.Visible = False

        ' The id (0 to 999999) sits in a postback-surviving control, so later ticks rebuild the
        ' same session keys.
        hiddenThreadId.Text = New Random().Next(1000000)
        ' The timer polls every 200 ms.
        Timer1.Interval = 200
        Timer1.Enabled = True
        ' These copies must be made before t.Start, because the worker reads them instead of page
        ' controls.
        runSession = Session
        runEmployeeText = txt_EmployeeCode.Text
        runLocationId = drpLocation.SelectedValue
        Dim runId As String = hiddenThreadId.Text
        Dim payCycleId As String = ddlPayCycle.SelectedValue
        ' The lambda captures the locals runId and payCycleId, not the controls.
        Dim t As Thread = New Thread(Sub() CalculateProcess(runId, payCycleId))
        SyncLock runLock
            ' The thread is kept in the session under the run id; a successful tick sets this
            ' entry to Nothing.
            Session(hiddenThreadId.Text) = t
        End SyncLock
        t.Start()
        ' A tick turns the button back on when the run ends.
        btnOk.Enabled = False

    End Sub


    ''' <summary>
    ''' Runs on the worker thread; it talks to the page only through runSession under runLock.
    ''' </summary>
    Private Sub CalculateProcess(ThreadName As String, PayCycleId As String)
        Dim ErrObj As New ErrorObj()

        Dim dt As New DailyReportDS.PayslipReportDataTable
        Dim failed As Boolean = False

        Try


            Dim dtemployees As New DataTable
            ' Spaces and quotes are removed, then the text is split on the colon. For example, "E
            ' 01:Ann" gives EmpCode "E01", and empty text gives "".
            Dim Emp() As String = runEmployeeText.Replace(" ", "").Replace("'", "").Split(":")
            Dim EmpCode As String = Emp(0)

            '-------------- getting all the active employee --------------

            Dim PayComponentTable As New DataTable


            Dim locationCodes As String = ""
            ' Each pay component's Id names a column in the payslip rows fetched next.
            PayComponentManagement.GetPayComponents(PayComponentTable, ErrObj, " asc")
            PayCycleManagement.GetPayslips(dtemployees, runLocationId, "", "", PayCycleId, ErrObj, EmpCode, " asc")
            For index = 0 To dtemployees.Rows.Count - 1

                SyncLock runLock
                    ' The index is zero-based, so the first message reads "0 of N".
                    runSession("Pointer" + ThreadName) = "Generating Report " + index.ToString + " of " + dtemployees.Rows.Count.ToString + " Employees"
                End SyncLock
                Dim drow As DailyReportDS.PayslipReportRow
                drow = dt.NewRow

                ' Labels are prefixed with bold markup for the report layout.
                drow("EmployeeCode") = "<b>Employee Code: </b>" & dtemployees.Rows(index)("EmployeeCode")
                drow("EmployeeName") = "<b>Employee Name: </b>" & dtemployees.Rows(index)("EmployeeName")
                drow("Department") = "<b>Department: </b>" & IIf(IsDBNull(dtemployees.Rows(index)("Department")), "", dtemployees.Rows(index)("Department"))
                drow("Designation") = "<b>Designation: </b>" & IIf(IsDBNull(dtemployees.Rows(index)("Designation")), "", dtemployees.Rows(index)("Designation"))

                drow("NetSalary") = "<b>Net Salary: </b>" & dtemployees.Rows(index)("NetSalary")
                drow("TotalAdditions") = dtemployees.Rows(index)("GrossSalary")
                ' Deductions are gross minus net as integers; for example, gross 5000 and net 4200
                ' give 800.
                drow("TotalDeductions") = CInt(dtemployees.Rows(index)("GrossSalary")) - CInt(dtemployees.Rows(index)("NetSalary"))

                Dim AdditionsAmount As String = ""
                Dim AdditionsText As String = ""
                Dim DeductionsAmount As String = ""
                Dim DeductionsText As String = ""

                ' For each component, the employee's column with that Id is read; DBNull becomes
                ' "0", and the component is skipped.
                For Each row In PayComponentTable.Rows
                    Dim value As String = IIf(IsDBNull(dtemployees.Rows(index)(row("Id").ToString)), "0", dtemployees.Rows(index)(row("Id").ToString))
                    ' Values use the form "amount|note". For example, "1500|10h" adds "Name (10h)"
                    ' to the text and "1500" to the amounts; a value without "|" is all amount.
                    If value <> "" And value <> "0" Then
                        ' Any Type other than "Addition" goes to deductions.
                        If row("Type") = "Addition" Then

                            AdditionsText += row("Name")
                            If value.Contains("|") Then
                                If value.Split("|")(1) <> "" Then
                                    If value.Split("|")(1).Trim() <> "" Then
                                        AdditionsText += " (" + value.Split("|")(1) + ")"
                                    End If
                                End If
                            End If
                            ' Text and amount get one CRLF per component each, so the two columns
                            ' line up line by line.
                            AdditionsAmount += value.Split("|")(0) + vbCrLf
                            AdditionsText += vbCrLf
                        Else
                            DeductionsText += row("Name")
                            If value.Contains("|") Then
                                If value.Split("|")(1) <> "" Then
                                    If value.Split("|")(1).Trim() <> "" Then
                                        DeductionsText += " (" + value.Split("|")(1) + ")"
                                    End If
                                End If
                            End If
                            DeductionsAmount += value.Split("|")(0) + vbCrLf
                            DeductionsText += vbCrLf
                        End If

                    End If

                Next

                drow("AdditionsText") = AdditionsText
                drow("DeductionsText") = DeductionsText
                drow("AdditionsAmount") = AdditionsAmount
                drow("DeductionsAmount") = DeductionsAmount

                dt.Rows.Add(drow)

            Next
        Catch ex As Exception
            ' Any error drops the whole table; no partial report is stored.
            failed = True
        End Try
        ' The table is stored before Pointer is cleared, so a tick that sees the empty string
        ' finds the finished table, or no table when the run failed.
        SyncLock runLock
            If Not failed Then
                runSession("dt" + ThreadName) = dt
            End If


            runSession("Pointer" + ThreadName) = ""
        End SyncLock
    End Sub

    ''' <summary>
    ''' Formats minutes as a time string. "" with DisplayZero gives "00:00". 90 gives "01:30". From
    ''' 1440 up a day field is added, so 1500 gives "01:01:00". A zero result gives "" unless
    ''' DisplayZero is set.
    ''' </summary>
    Function convertMinutesToHHMM(ByVal minutes As String, Optional ByVal DisplayZero As Boolean = False) As String

        If minutes = "" And DisplayZero = True Then

            Return "00:00"

        Else

            Dim strResult As String = ""
            If CType(minutes, Double) >= 1440 Then
                strResult = TimeSpan.FromMinutes(CType(minutes, Double)).ToString("dd\:hh\:mm")
            Else
                strResult = TimeSpan.FromMinutes(CType(minutes, Double)).ToString("hh\:mm")
            End If
            If strResult = "00:00" And DisplayZero = False Then
                Return ""
            Else
                Return strResult
            End If

        End If

    End Function

    ''' <summary>
    ''' Polls the run named by hiddenThreadId; both keys are read under the lock so they come from
    ''' one consistent moment.
    ''' </summary>
    Protected Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            Dim pointer As Object
            Dim dt As DailyReportDS.PayslipReportDataTable
            SyncLock runLock
                pointer = Session("Pointer" + hiddenThreadId.Text)
                dt = Session("dt" + hiddenThreadId.Text)
            End SyncLock
            ' No progress key yet means the worker has not posted; wait for the next tick.
            If pointer Is Nothing Then
                Return
            End If

            ' Empty progress means the worker is done. A missing table means it failed, so the
            ' Catch resets the page.
            If pointer.ToString() = "" Then
                If dt Is Nothing Then
                    Throw New InvalidOperationException("Report data is missing.")
                End If
                tblReport.Visible = True
                btnOk.Enabled = True
                Label1.Text = "Report Generated Successfully."

                Dim pErr As New ErrorObj
                Dim dtPayCycle As New DataTable
                ' Uses the pay cycle selected at tick time.
                PayCycleManagement.GetPayCycleDetailsById(dtPayCycle, ddlPayCycle.SelectedValue, pErr)
                Dim dtCompany As New eBioServerLibrary.Data.Master.Company
                CompanyManagement.GetCompanyDetails(dtCompany, pErr)


                Dim rd As New Microsoft.Reporting.WebForms.ReportDataSource()
                ' This name must match the dataset name in the rdlc report definition.
                rd.Name = "PayslipDataSet"
                rd.Value = dt
                ReportViewer1.ProcessingMode = Microsoft.Reporting.WebForms.ProcessingMode.Local
                ReportViewer1.PageCountMode = Microsoft.Reporting.WebForms.PageCountMode.Estimate
                ReportViewer1.LocalReport.ReportPath = ("Reports/rpt/Payslips.rdlc")
                ' Kept as the logo when the company Logo is missing or has no part after a comma.
                ' Otherwise the text after the first comma is used, as in a data URI.
                Dim LogovalueBase64 As String = "R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw=="
                Try
                    LogovalueBase64 = dtCompany.Logo.Split(",")(1)

                Catch ex As Exception

                End Try
                Dim parameters As New List(Of Microsoft.Reporting.WebForms.ReportParameter)()
                Dim newParameter As New Microsoft.Reporting.WebForms.ReportParameter("Logo", LogovalueBase64)
                parameters.Add(newParameter)
                ' Rows(0) needs the pay cycle to exist; if it doesn't, the Catch below reports
                ' failure.
                Dim newParameter1 As New Microsoft.Reporting.WebForms.ReportParameter("ReportName", "Payslip of " + dtPayCycle.Rows(0)("Name").ToString())
                parameters.Add(newParameter1)
                Dim newParameter2 As New Microsoft.Reporting.WebForms.ReportParameter("CompanyName", dtCompany.Name + " - " + drpLocation.SelectedItem.Text)
                parameters.Add(newParameter2)
                ' Formats the date as a two-digit day, an English short month and a four-digit
                ' year, whatever the server culture.
                Dim newParameter5 As New Microsoft.Reporting.WebForms.ReportParameter("AttendanceDate", "Pay Date: " + CType(dtPayCycle.Rows(0)("PayDate"), Date).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture))
                parameters.Add(newParameter5)

                Dim newfooter As New Microsoft.Reporting.WebForms.ReportParameter("Footer", "Report taken by " + CType(Session("LoginUser"), User).Login + " on " + Now.ToString("dd-MMM-yyyy HH:mm"))
                parameters.Add(newfooter)

                ReportViewer1.LocalReport.SetParameters(parameters)

                ' Clearing first means only this run's table feeds the report.
                ReportViewer1.LocalReport.DataSources.Clear()
                ReportViewer1.LocalReport.DataSources.Add(rd)

                ReportViewer1.BackColor = Drawing.Color.White
                ' Stops polling and removes this run's session entries so they do not pile up.
                Timer1.Enabled = False
                Session(hiddenThreadId.Text) = Nothing
                Session("Pointer" + hiddenThreadId.Text) = Nothing
                Session("dt" + hiddenThreadId.Text) = Nothing
            Else
                ' Shows the worker's latest "Generating Report x of N" text.
                Label1.Text = pointer.ToString()
            End If
        Catch ex As Exception
            ' Any failure, such as a missing table or pay cycle, resets the page so the user can
            ' run again.
            tblReport.Visible = False
            btnOk.Enabled = True
            Timer1.Enabled = False
            Label1.Text = "Report could not be generated."
        End Try
    End Sub


    ''' <summary>
    ''' Autocomplete source. It is Shared, so it reads the user from HttpContext.Current.Session,
    ''' and each item is "code:name", which CalculateProcess splits on the colon.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function SearchEmployees(ByVal prefixText As String, ByVal count As Integer) As List(Of String)

        Dim ErrObj As New ErrorObj()

        Dim dtEmployees As New DataTable()

        EmployeeManagement.SearchEmployee(dtEmployees, prefixText, count, "0", CType(HttpContext.Current.Session("LoginUser"), User).Location, CType(HttpContext.Current.Session("LoginUser"), User).UserId, ErrObj)

        Dim items As New List(Of String)()
        For Each row In dtEmployees.Rows
            items.Add(row("EmployeeCode").ToString + ":" + row("EmployeeName").ToString)
        Next
        Return items
    End Function

    ''' <summary>
    ''' Pay cycles depend on the chosen year, so they are reloaded.
    ''' </summary>
    Protected Sub ddlFromYears_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlFromYears.SelectedIndexChanged
        LoadPayCycles()
    End Sub
    ''' <summary>
    ''' Fills the pay-cycle list for the selected year, adding a placeholder with Id "0". If no
    ''' table comes back, the list is left as it was.
    ''' </summary>
    Sub LoadPayCycles()
        Dim ErrObj As New ErrorObj
        Dim dtPayCycles As New DataView
        PayCycleManagement.GetPayCycles(dtPayCycles, ddlFromYears.SelectedValue.Replace("'", ""), ErrObj, " asc")

        If Not dtPayCycles.Table Is Nothing Then
            Dim DRow As DataRow
            DRow = dtPayCycles.Table.NewRow()
            DRow("Id") = "0"
            DRow("Name") = "-- Select PayCycle --"
            dtPayCycles.Table.Rows.Add(DRow)

            If ErrObj.Message <> "" Then


            Else


                ' ToTable copies the view's rows into a new table for binding.
                ddlPayCycle.DataSource = dtPayCycles.ToTable()
                ddlPayCycle.DataBind()

            End If
            ddlPayCycle.SelectedValue = "0"
        End If
    End Sub
End Class
