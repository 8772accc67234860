' Produces a leave summary report per employee for a chosen location and year. Page_Load checks
' that the session token matches the cookie and that the user has the "Reports" permission, then
' fills the location and year lists. btnOk_Click starts CalculateProcess on a worker thread, which
' writes progress, the result table and the company into Session under keys suffixed with a random
' run id. Timer1_Tick polls those keys and, once progress reads "", binds the table to
' ReportViewer1 and removes the run's entries. Every Session access on these keys is wrapped in
' ReportSessionLock.
Imports System.Threading
Imports System.Data
Imports eBioServerLibrary
Imports System.Drawing

Partial Public Class Reports_LeaveSummary
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared by every instance of the page, so request threads and worker threads take the same
    ''' lock around the run-id Session keys.
    ''' </summary>
    Private Shared ReadOnly ReportSessionLock As New Object

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setup runs only on first load; postbacks from the button and timer keep the user's
        ' selections.
        If Not IsPostBack Then
            ' A missing session token, a missing cookie or a mismatch between them all send the
            ' user to LogOut.
            If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
                If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                    Response.Redirect("~/LogOut.aspx")
                End If
            Else
                Response.Redirect("~/LogOut.aspx")
            End If
            If Not CType(Session("LoginUser"), Data.Admin.User).PermissionList.Contains("Reports") Then
                Response.Redirect("~/UserPermissions.aspx")
            Else
                Dim Result As Data.Common.ErrorObj = New Data.Common.ErrorObj()
                Dim dt As DataTable = New DataTable()
                ' Locations are limited by the user's location and id and sorted ascending; any
                ' failure comes back in Result.Message rather than as an exception.
                Manage.LocationManagement.GetLocationsByUserId(dt, CType(Session("LoginUser"), Data.Admin.User).Location, CType(Session("LoginUser"), Data.Admin.User).UserId, Result, " asc")
                ' Placeholder row with Id "0"; btnOk_Click refuses to run while this value is
                ' selected.
                Dim drw As DataRow = dt.NewRow()
                drw("Id") = "0"
                drw("Code") = "-- Select Location --"
                dt.Rows.Add(drw)
                If Result.Message <> "" Then
                    Lbl_InvalidError.Text = Result.Message
                    btnOk.Enabled = False
                Else
                    drpLocation.DataTextField = "Code"
                    drpLocation.DataValueField = "Id"
                    drpLocation.DataSource = dt
                    drpLocation.DataBind()
                End If
                drpLocation.SelectedValue = "0"

                ' Six entries from three years back to two years ahead, with the current year
                ' selected.
                Dim year As Integer = Now.Year
                ddlYears.Items.Add(New ListItem(year - 3, year - 3))
                ddlYears.Items.Add(New ListItem(year - 2, year - 2))
                ddlYears.Items.Add(New ListItem(year - 1, year - 1))
                ddlYears.Items.Add(New ListItem(year, year))
                ddlYears.Items.Add(New ListItem(year + 1, year + 1))
                ddlYears.Items.Add(New ListItem(year + 2, year + 2))
                ddlYears.SelectedValue = year

                ' The report table stays hidden until a run finishes without error.
                WndCommand0.VisibleOnLoad = True
                tblReport.Visible = False
            End If
        End If
    End Sub

    Protected Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Label1.Text = ""
        Lbl_InvalidError.Text = ""
        If drpLocation.SelectedValue = "0" Then
            Lbl_InvalidError.Text = "Please Select Location"
            Exit Sub
        End If

        tblReport.Visible = False

        ' Random run id from 0 to 999999, kept in a page control so it survives the timer's
        ' postbacks and suffixes every Session key for this run.
        hiddenThreadId.Text = New Random().Next(1000000)
        ' The timer polls for progress every 200 ms.
        Timer1.Interval = 200
        Timer1.Enabled = True
        Dim thread As Thread
        thread = New Thread(Sub() CalculateProcess(hiddenThreadId.Text, ddlYears.SelectedValue))

        thread.Start()
        SyncLock ReportSessionLock
            ' The thread is kept in Session under the bare run id; Timer1_Tick clears it when the
            ' run completes.
            Session(hiddenThreadId.Text) = thread
        End SyncLock
        ' Re-enabled by Timer1_Tick when the run ends, so only one run is started per page at a
        ' time.
        btnOk.Enabled = False
    End Sub

    ''' <summary>
    ''' Builds one LeaveSummary row per employee. Completion is signalled by setting "Pointer" to ""
    ''' after the table and company are stored. On an exception it also sets the "Error" flag, and
    ''' the partly filled table is still stored.
    ''' </summary>
    Private Sub CalculateProcess(ByVal ThreadName As String, ByVal LeaveYear As String)
        Dim dt As New DailyReportDS.LeaveSummaryDataTable
        Dim Cls_Company As New Data.Master.Company()
        Try

            ' Spaces and apostrophes are stripped from the typed employee codes before they are
            ' passed on.
            Dim EmployeeCodes As String = txt_Employeecode.Text.Replace(" ", "").Replace("'", "")
            Dim ErrObj As New Data.Common.ErrorObj()
            Dim ds As New DataSet
            ' Fills ds with the tables "dtEmployees" and "dtLeaveSummary" and fills Cls_Company.
            ' An error message is rethrown so that the catch block sets the Error flag.
            Manage.LeaveManagement.GetLeaveSummaryDataSet(Cls_Company, ds, drpLocation.SelectedValue, EmployeeCodes, LeaveYear, ErrObj, " asc")
            If ErrObj.Message <> "" Then
                Throw New Exception(ErrObj.Message)
            End If

            Dim dtEmp As DataTable = ds.Tables("dtEmployees")
            Dim dtLeaveSummary As DataTable = ds.Tables("dtLeaveSummary")
            Dim EmployeeClass As New Data.Master.Employee()

            ' Progress counts completed employees: with 50 rows it shows "0 of 50" first and at
            ' most "49 of 50".
            Dim count As Integer = 0
            For Each row As DataRow In dtEmp.Rows
                SyncLock ReportSessionLock
                    Session("Pointer" & ThreadName) = "Calculating Leaves " & count & " of " & dtEmp.Rows.Count & " Employees"
                End SyncLock
                ' One Employee object is reused and its fields overwritten for each row; null
                ' Department or Designation becomes "".
                EmployeeClass.EmployeeId = row("EmployeeId")
                EmployeeClass.EmployeeCode = row("EmployeeCode")
                EmployeeClass.EmployeeName = row("EmployeeName")
                EmployeeClass.Department = IIf(IsDBNull(row("Department")), "", row("Department"))
                EmployeeClass.Designation = IIf(IsDBNull(row("Designation")), "", row("Designation"))
                ' Fills dtLeaveSummary for this employee only; the rows are cleared after use so
                ' the next employee starts empty.
                Manage.LeaveManagement.CalculateLeaveSummary(Cls_Company, dtLeaveSummary, EmployeeClass.EmployeeId, ds, LeaveYear)
                Dim LeaveSummary As String = ""
                ' Each leave type adds a line that begins with CRLF and has tab-separated fields.
                ' Non-empty text gets two trailing CRLFs. An employee with no leave rows gets "".
                For Each row1 As DataRow In dtLeaveSummary.Rows
                    LeaveSummary = LeaveSummary & vbCrLf & "Leave Type: " & row1("LeaveTypeCode") & vbTab
                    LeaveSummary = LeaveSummary & "Leaves Alloted: " & row1("LeavesAlloted") & vbTab
                    LeaveSummary = LeaveSummary & "Leaves Taken: " & row1("LeavesTaken") & vbTab
                    LeaveSummary = LeaveSummary & "Leave Balance: " & row1("LeavesBalance")
                Next
                If LeaveSummary <> "" Then
                    LeaveSummary = LeaveSummary & vbCrLf & vbCrLf
                End If
                dtLeaveSummary.Rows.Clear()
                dt.AddLeaveSummaryRow(EmployeeClass.EmployeeCode, EmployeeClass.EmployeeName, EmployeeClass.Department, EmployeeClass.Designation, LeaveSummary)
                count += 1
            Next


        Catch ex As Exception
            ' Only flags the failure; the block below still runs so the poller sees the run as
            ' finished.
            SyncLock ReportSessionLock
                Session("Error" & ThreadName) = True
            End SyncLock
        End Try
        ' "Pointer" is written last, under the same lock as the data, so a tick that sees "" also
        ' finds dt and Company. With zero employees this is the first time "Pointer" is set.
        SyncLock ReportSessionLock
            Session("Company" & ThreadName) = Cls_Company
            Session("dt" & ThreadName) = dt
            Session("Pointer" & ThreadName) = ""
        End SyncLock

    End Sub

    ''' <summary>
    ''' An empty input returns "00:00" when DisplayZero is set, otherwise "". The string is compared
    ''' and converted numerically. 1500 gives "01:01:00" in day:hour:minute form, and 90 gives
    ''' "01:30". A zero result is returned as "" unless DisplayZero is set.
    ''' </summary>
    Public Function convertMinutesToHHMM(minutes As String, Optional DisplayZero As Boolean = False) As String
        If minutes = "" Then
            Return If(DisplayZero, "00:00", "")
        End If
        Dim strReturn As String = ""
        If minutes >= 1440 Then
            strReturn = TimeSpan.FromMinutes(minutes).ToString("dd\:hh\:mm")
        Else
            strReturn = TimeSpan.FromMinutes(minutes).ToString("hh\:mm")
        End If

        If strReturn = "00:00" And DisplayZero = False Then
            Return ""
        Else
            Return strReturn
        End If
    End Function

    Protected Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            SyncLock ReportSessionLock
            ' Nothing means the worker has not yet reported; Exit Sub inside SyncLock still
            ' releases the lock.
            If Session("Pointer" & hiddenThreadId.Text) Is Nothing Then Exit Sub
            If Session("Pointer" & hiddenThreadId.Text).ToString = "" Then
                ' The report table is shown only when the run set no Error flag.
                tblReport.Visible = Session("Error" & hiddenThreadId.Text) Is Nothing
                btnOk.Enabled = True
                Label1.Text = If(Session("Error" & hiddenThreadId.Text) Is Nothing, "Report Generated Successfully.", "Report could not be generated.")

                Dim Cls_Company As Data.Master.Company = CType(Session("Company" & hiddenThreadId.Text), Data.Master.Company)
                Dim dt As DailyReportDS.LeaveSummaryDataTable = CType(Session("dt" & hiddenThreadId.Text), DailyReportDS.LeaveSummaryDataTable)
                Dim rd As Microsoft.Reporting.WebForms.ReportDataSource = New Microsoft.Reporting.WebForms.ReportDataSource()
                ' This name has to match the dataset name declared in the RDLC file.
                rd.Name = "Leave_Summary"
                rd.Value = dt
                ReportViewer1.ProcessingMode = Microsoft.Reporting.WebForms.ProcessingMode.Local
                ReportViewer1.PageCountMode = Microsoft.Reporting.WebForms.PageCountMode.Estimate
                ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Leave_Summary.rdlc"
                ' A group-by value containing "Department" selects the department layout; any
                ' other value selects the designation layout.
                If drpGroupBy.SelectedValue.Contains("Department") Then
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Leave_Summary_Department.rdlc"
                Else
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Leave_Summary_Designation.rdlc"
                End If

                ' Kept when Logo is missing or has no comma; otherwise the text after the first
                ' comma of Logo is used.
                Dim LogoSrc As String = "R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw=="
                Try
                    LogoSrc = Cls_Company.Logo.Split(",")(1)
                Catch ex As Exception

                End Try

                Dim rptParams As New List(Of Microsoft.Reporting.WebForms.ReportParameter)()
                Dim prmLogo As New Microsoft.Reporting.WebForms.ReportParameter("Logo", LogoSrc)
                rptParams.Add(prmLogo)
                Dim prmReportName As New Microsoft.Reporting.WebForms.ReportParameter("ReportName", "Leave Summary Report")
                rptParams.Add(prmReportName)
                ' The company name is combined with the selected location's text, and the
                ' AttendanceDate parameter carries the selected year.
                Dim prmCompanyName As New Microsoft.Reporting.WebForms.ReportParameter("CompanyName", Cls_Company.Name & " - " & drpLocation.SelectedItem.Text)
                rptParams.Add(prmCompanyName)
                Dim prmAttendanceDate As New Microsoft.Reporting.WebForms.ReportParameter("AttendanceDate", ddlYears.SelectedValue)
                rptParams.Add(prmAttendanceDate)
                Dim prmFooter As New Microsoft.Reporting.WebForms.ReportParameter("Footer", "Report taken by " & CType(Session("LoginUser"), Data.Admin.User).Login & " on " & Now.ToString("dd-MMM-yyyy HH:mm"))
                rptParams.Add(prmFooter)
                ReportViewer1.LocalReport.SetParameters(rptParams)
                ReportViewer1.LocalReport.DataSources.Clear()
                ReportViewer1.LocalReport.DataSources.Add(rd)
                ReportViewer1.BackColor = Color.White

                ' Stops polling and clears every Session entry for this run so finished runs do
                ' not build up in the session.
                Timer1.Enabled = False
                Session(hiddenThreadId.Text) = Nothing
                Session("Pointer" & hiddenThreadId.Text) = Nothing
                Session("dt" & hiddenThreadId.Text) = Nothing
                Session("Company" & hiddenThreadId.Text) = Nothing
                Session("Error" & hiddenThreadId.Text) = Nothing
            Else
                ' Still running: shows the worker's latest progress text.
                Label1.Text = Session("Pointer" & hiddenThreadId.Text)
            End If
            End SyncLock
        Catch ex As Exception
            ' Any failure while binding ends polling, re-enables the button and hides the report.
            Timer1.Enabled = False
            btnOk.Enabled = True
            tblReport.Visible = False
            Label1.Text = "Report could not be generated."
        End Try
    End Sub

End Class
