' Builds a punch records report in two phases. A button click checks the date range and location,
' then starts a background thread that fetches punches and copies them into a typed table. A timer
' then polls until that thread marks itself finished, and binds the table to a local report
' viewer. The two sides share only session entries keyed by a random run number kept in a label,
' with one shared lock around them. The click must come first so the key and range exist, and the
' tick renders only after the worker has stored its results and set the empty completion marker.
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Authentication

Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Transaction

Imports eBioServerLibrary.Utilities

Imports Microsoft.Reporting.WebForms
Imports System.Threading
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Web.UI
Imports System.Web.UI.WebControls


''' <summary>
''' Page code-behind for the punch records report. Page_Load sets the default filters, btnOk_Click
''' starts a run, CalculateProcess does the work off the request thread, and Timer1_Tick collects
''' the result.
''' </summary>
Public Class Reports_PunchRecord
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared across every page instance and session, so all reads and writes of the per-run
    ''' session keys, by worker threads and timer ticks alike, go through this single lock.
    ''' </summary>
    Private Shared ReadOnly ReportSessionLock As New Object

    ''' <summary>
    ''' Runs only on the first request. It checks access, fills the location list and date pickers,
    ''' and hides the report table until a run completes.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            'Security Checking
            If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing AndAlso Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
            Else
                Response.Redirect("~/LogOut.aspx")
            End If
            If CType(Session("LoginUser"), User).PermissionList.Contains("Reports") = False Then
                Response.Redirect("~/UserPermissions.aspx")
                Return
            End If

            Dim eObj As New eBioServerLibrary.Data.Common.ErrorObj
            Dim dt As New DataTable
            ' Fetches the locations allowed to the logged-in user, then appends a placeholder row
            ' with Id "0". btnOk_Click rejects that value, so a real location must be picked.
            eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(dt, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, eObj, " asc")
            Dim row As DataRow = dt.NewRow
            row("Id") = "0"
            row("Code") = "-- Select Location --"
            dt.Rows.Add(row)

            If eObj.Message = "" Then
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = dt
                drpLocation.DataBind()
            Else
                Lbl_InvalidError.Text = eObj.Message
            End If

            drpLocation.SelectedValue = "0"

            ' The default range ends today and starts one day after the same day last month. For
            ' example, day 15 of this month gives day 16 of the previous month as the start.
            Dim CYear As Integer = Now.Year()
            Dim CMonth As String = Now.Month()
            Dim CDay As String = Now.Day()
            Dim FYear As Integer = Now.AddMonths(-1).AddDays(1).Year()
            Dim FMonth As String = Now.AddMonths(-1).AddDays(1).Month()
            Dim FDay As String = Now.AddMonths(-1).AddDays(1).Day()

            ' Months and days below 10 get a leading zero, so 3 becomes "03", before they are used
            ' as SelectedValue on the month and day lists.
            If Now.Month() < 10 Then
                CMonth = "0" + CMonth
            End If
            If Now.Day() < 10 Then
                CDay = "0" + CDay
            End If

            If Now.AddMonths(-1).AddDays(1).Month() < 10 Then
                FMonth = "0" + FMonth
            End If
            If Now.AddMonths(-1).AddDays(1).Day() < 10 Then
                FDay = "0" + FDay
            End If

            ' Six years are offered on each side, from three before to two after the default year.
            ' For a default year Y, that is Y-3 through Y+2.
            ddlFromYears.Items.Add(New ListItem((FYear - 3), (FYear - 3)))
            ddlFromYears.Items.Add(New ListItem((FYear - 2), (FYear - 2)))
            ddlFromYears.Items.Add(New ListItem((FYear - 1), (FYear - 1)))
            ddlFromYears.Items.Add(New ListItem(FYear, FYear))
            ddlFromYears.Items.Add(New ListItem((FYear + 1), (FYear + 1)))
            ddlFromYears.Items.Add(New ListItem((FYear + 2), (FYear + 2)))

            ddlToYears.Items.Add(New ListItem((CYear - 3), (CYear - 3)))
            ddlToYears.Items.Add(New ListItem((CYear - 2), (CYear - 2)))
            ddlToYears.Items.Add(New ListItem((CYear - 1), (CYear - 1)))
            ddlToYears.Items.Add(New ListItem(CYear, CYear))
            ddlToYears.Items.Add(New ListItem((CYear + 1), (CYear + 1)))
            ddlToYears.Items.Add(New ListItem((CYear + 2), (CYear + 2)))

            ddlFromYears.SelectedValue = FYear
            ddlFromMonths.SelectedValue = FMonth
            ddlFromDays.SelectedValue = FDay

            ddlToYears.SelectedValue = CYear
            ddlToMonths.SelectedValue = CMonth
            ddlToDays.SelectedValue = CDay

            WndCommand0.VisibleOnLoad = True
            tblReport.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Validates the chosen dates and location, then starts the background run and enables polling.
    ''' On any validation failure it only sets an error label and starts nothing.
    ''' </summary>
    Protected Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Label1.Text = ""
        Lbl_InvalidError.Text = ""

        Dim newDateFrom As DateTime
        Try

            ' Joins the picked parts as year-month-day and parses them with CDate. A day that does
            ' not exist in the month, such as 31 in a 30-day month, fails here and shows "Invalid
            ' From Date".
            newDateFrom = CDate(ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue)
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid From Date"
            Return
        End Try
        Dim newDateTo As DateTime
        Try
            newDateTo = CDate(ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue)
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid To Date"
            Return
        End Try
        If newDateTo < newDateFrom Then
            Lbl_InvalidError.Text = "Invalid To Date"
        ElseIf drpLocation.SelectedValue = "0" Then
            Lbl_InvalidError.Text = "Please Select Location"
        Else
            tblReport.Visible = False

            ' A random number from 0 to 999999 becomes the run key. It is kept in a label so later
            ' timer postbacks can find the same session entries.
            hiddenThreadId.Text = (New Random).Next(1000000)
            ' The timer ticks every 200 ms, and each tick posts back to Timer1_Tick until the run
            ' finishes or fails.
            Timer1.Interval = 200
            Timer1.Enabled = True
            ' The display range is stored now because the tick needs it for the report header
            ' after the worker is done.
            Session("Range" & hiddenThreadId.Text) = newDateFrom.ToString("dd-MMM-yyyy") & " - " & newDateTo.ToString("dd-MMM-yyyy")

            Dim FromDate As String = ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue
            Dim ToDate As String = ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue

            ' The worker receives the raw year-month-day strings rather than the parsed dates, and
            ' passes them straight to the punch query.
            Dim thread As New Threading.Thread(Sub() CalculateProcess(hiddenThreadId.Text, FromDate, ToDate))
            thread.Start()
            ' The thread object is kept under the bare run key. Timer1_Tick clears that key once
            ' the report is shown.
            SyncLock ReportSessionLock
                Session(hiddenThreadId.Text) = thread
            End SyncLock
            ' The button stays disabled until a tick either renders the report or hits an error.
            btnOk.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It queries punches for the chosen location and filters and copies
    ''' each row into a DailyReportDS.RecordsDataTable. Any failure, including a non-empty message
    ''' from the query, is stored under the "Error" key instead of being thrown.
    ''' </summary>
    Private Sub CalculateProcess(ByVal ThreadName As String, ByVal FromDate As String, ByVal ToDate As String)
        Dim dt As New DailyReportDS.RecordsDataTable

        Dim Company As New eBioServerLibrary.Data.Master.Company

        Try
            ' Spaces and single quotes are removed from both filter texts before they reach the
            ' query.
            Dim EmpCode As String = txt_Employeecode.Text.Replace(" ", "").Replace("'", "")
            Dim DeviceName As String = txt_DeviceName.Text.Replace(" ", "").Replace("'", "")

            Dim eObj As New eBioServerLibrary.Data.Common.ErrorObj
            Dim ds As New DataSet
            Dim IsEmployeeReport As Boolean = False
            ' The report type chooses between the employee and device variants of the query.
            If drpReportType.SelectedValue.ToLower.Contains("employee") Then
                IsEmployeeReport = True
            End If

            eBioServerLibrary.Manage.DeviceManagement.GetLDevicePunchesDataSet(Company, ds, drpLocation.SelectedValue, DeviceName, EmpCode, FromDate, ToDate, IsEmployeeReport, eObj, " asc")
            If eObj.Message <> "" Then Throw New Exception(eObj.Message)
            Dim dt2 As DataTable = ds.Tables("dtPunches")

            For i As Integer = 0 To dt2.Rows.Count - 1
                Dim row As DailyReportDS.RecordsRow = dt.NewRecordsRow()
                row("EmployeeCode") = dt2.Rows(i)("EmployeeCode")
                ' LogDate is shown in the FromDate column, formatted with seconds.
                row("FromDate") = CDate(dt2.Rows(i)("LogDate")).ToString("dd-MMM-yyyy HH:mm:ss")
                row("EmployeeName") = dt2.Rows(i)("EmployeeName")
                row("Department") = dt2.Rows(i)("Department")
                row("Designation") = dt2.Rows(i)("Designation")
                row("Device") = dt2.Rows(i)("DeviceName")
                Try
                    ' LastPing goes into ToDate. If it cannot be converted, such as a DBNull
                    ' value, the cell is left empty and the row is still added.
                    row("ToDate") = CDate(dt2.Rows(i)("LastPing")).ToString("dd-MMM-yyyy HH:mm:ss")
                Catch ex As Exception
                    row("ToDate") = ""
                End Try


                row("VerificationType") = dt2.Rows(i)("VerificationType")
                ' A DeviceDirection of "DEVICE" means the punch's own Direction is used. Any other
                ' value is the device's fixed direction and overrides it.
                If dt2.Rows(i)("DeviceDirection") = "DEVICE" Then

                    row("Direction") = dt2.Rows(i)("Direction")
                Else
                    row("Direction") = dt2.Rows(i)("DeviceDirection")
                End If
                dt.Rows.Add(row)
            Next

        Catch ex As Exception
            SyncLock ReportSessionLock
                Session("Error" & ThreadName) = ex.Message
            End SyncLock
        End Try
        ' The results are stored before Pointer is set to "". Timer1_Tick treats an empty Pointer
        ' as finished, so this order means data is always present when it is read. These lines
        ' also run when the gathering step throws, so the poll still ends and reports the recorded
        ' error.
        SyncLock ReportSessionLock
            Session("Company" & ThreadName) = Company
            Session("dt" & ThreadName) = dt
            Session("Pointer" & ThreadName) = ""
        End SyncLock
    End Sub

    ''' <summary>
    ''' Polls the worker's session entries. A missing Pointer means the run is still going, an empty
    ''' Pointer means it finished, and any other Pointer text is shown as progress. A recorded error
    ''' throws on purpose, so the catch block resets the page.
    ''' </summary>
    Protected Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            SyncLock ReportSessionLock
            If Session("Pointer" & hiddenThreadId.Text) Is Nothing Then
                Return
            End If
            If Session("Pointer" & hiddenThreadId.Text).ToString = "" Then
                ' The stored error text is not shown. The catch below replaces it with a generic
                ' failure message.
                If Session("Error" & hiddenThreadId.Text) IsNot Nothing Then Throw New Exception()
                tblReport.Visible = True

                btnOk.Enabled = True

                Label1.Text = "Report Generated Successfully."


                Dim Company As Company = Session("Company" & hiddenThreadId.Text)
                Dim dt As DailyReportDS.RecordsDataTable = Session("dt" & hiddenThreadId.Text)

                ' The data source name "Punches" must match the dataset name defined inside the
                ' .rdlc files, or the viewer cannot bind the rows.
                Dim ds As New ReportDataSource

                ds.Name = "Punches"
                ds.Value = dt

                ReportViewer1.ProcessingMode = ProcessingMode.Local
                ReportViewer1.PageCountMode = PageCountMode.Estimate
                ' This check is case-sensitive, unlike the lower-cased check in CalculateProcess.
                If drpReportType.SelectedValue.Contains("Employee") Then
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Punch_Records_Employee.rdlc"
                Else
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Punch_Records_Device.rdlc"
                End If

                ' This is the fallback logo value, kept whenever the company logo cannot be split.
                Dim logoValue As String = "R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw=="

                Try
                    ' Logo is expected in the form "prefix,data", and the part after the first
                    ' comma is used. If there is no comma or no logo, the exception is swallowed
                    ' and the fallback stays.
                    logoValue = Company.Logo.Split(","c)(1)
                Catch ex As Exception

                End Try


                Dim list As New List(Of ReportParameter)
                Dim paramLogo As New ReportParameter("Logo", logoValue)
                list.Add(paramLogo)
                Dim paramTitle As New ReportParameter("ReportName", "Punch Records Report")
                list.Add(paramTitle)
                ' The company name and the selected location text make up the report's heading.
                Dim paramName As New ReportParameter("CompanyName", Company.Name + " - " + drpLocation.SelectedItem.Text)
                list.Add(paramName)
                Dim paramDateRange As New ReportParameter("AttendanceDate", CStr(Session("Range" & hiddenThreadId.Text)))
                list.Add(paramDateRange)

                Dim paramReportTaken As New ReportParameter("Footer", "Report taken by " + CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Login + " on " + Now.ToString("dd-MMM-yyyy HH:mm"))
                list.Add(paramReportTaken)

                ReportViewer1.LocalReport.SetParameters(list)

                ReportViewer1.LocalReport.DataSources.Clear()
                ReportViewer1.LocalReport.DataSources.Add(ds)
                ReportViewer1.BackColor = Color.White

                ' Once the report is bound, the timer stops and the per-run session entries are
                ' removed so they do not build up across runs.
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
            ' Any failure, including a recorded worker error, stops polling, re-enables the button
            ' and keeps the report table hidden.
            Timer1.Enabled = False
            btnOk.Enabled = True
            tblReport.Visible = False
            Label1.Text = "Report could not be generated."
        End Try
    End Sub

    ''' <summary>
    ''' These are control fields matched by ID to the page markup. WithEvents lets the Handles
    ''' clauses above attach to them.
    ''' </summary>
    Protected WithEvents Head1 As System.Web.UI.HtmlControls.HtmlHead

    Protected WithEvents Header1 As header

    Protected WithEvents ScriptManager1 As System.Web.UI.ScriptManager

    Protected WithEvents trHeader As System.Web.UI.HtmlControls.HtmlTableRow

    Protected WithEvents ReportViewer1 As Microsoft.Reporting.WebForms.ReportViewer

    Protected WithEvents tblReport As System.Web.UI.HtmlControls.HtmlTable

    Protected WithEvents ddlFromDays As System.Web.UI.WebControls.DropDownList

    Protected WithEvents ddlFromMonths As System.Web.UI.WebControls.DropDownList

    Protected WithEvents ddlFromYears As System.Web.UI.WebControls.DropDownList

    Protected WithEvents ddlToDays As System.Web.UI.WebControls.DropDownList

    Protected WithEvents ddlToMonths As System.Web.UI.WebControls.DropDownList

    Protected WithEvents ddlToYears As System.Web.UI.WebControls.DropDownList

    Protected WithEvents drpLocation As System.Web.UI.WebControls.DropDownList

    Protected WithEvents txt_DeviceName As System.Web.UI.WebControls.TextBox

    Protected WithEvents txt_Employeecode As System.Web.UI.WebControls.TextBox

    Protected WithEvents drpReportType As System.Web.UI.WebControls.DropDownList

    ''' <summary>
    ''' This holds the current run key across postbacks. Every per-run session key is built by
    ''' prefixing this text.
    ''' </summary>
    Protected WithEvents hiddenThreadId As System.Web.UI.WebControls.Label

    ''' <summary>
    ''' This is the polling timer that btnOk_Click enables and Timer1_Tick disables.
    ''' </summary>
    Protected WithEvents Timer1 As System.Web.UI.Timer

    Protected WithEvents Lbl_InvalidError As System.Web.UI.WebControls.Label

    Protected WithEvents Label1 As System.Web.UI.WebControls.Label

    Protected WithEvents btnOk As System.Web.UI.WebControls.Button

    Protected WithEvents WndCommand0 As OboutInc.Window.Window

    Protected WithEvents UpdatePanel3 As System.Web.UI.UpdatePanel

    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm


End Class
