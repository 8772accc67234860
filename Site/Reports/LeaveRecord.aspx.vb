' Leave-records report page: the first load checks the session token and the "Reports" permission,
' then fills the location list and the date pickers. The OK button validates the inputs and starts
' a background thread that loads the leave rows. A timer then polls the session every 200 ms until
' the rows are ready and binds them to a local report. The thread and the timer ticks meet only
' through Session entries whose keys end with a random run id kept in hiddenThreadId. Every access
' to those entries goes through the shared lock.
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data

Partial Public Class Reports_LeaveRecord
    Inherits System.Web.UI.Page

    ' Guards the run's Session entries shared between the background thread and timer postbacks.
    Private Shared ReadOnly ReportSessionLock As New Object

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' Check the authentication token in session 
            If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
                If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                    Response.Redirect("~/LogOut.aspx")
                End If
            Else
                Response.Redirect("~/LogOut.aspx")
            End If

            If Not DirectCast(Session("LoginUser"), Admin.User).PermissionList.Contains("Reports") Then

                Response.Redirect("~/UserPermissions.aspx")

            Else

                Dim Err As New ErrorObj
                Dim StartDate As String
                Dim StartMonth As String
                Dim StartyYear As Integer

                Dim AttendanceYearStart As DateTime

                Dim dt As New DataTable


                ' The placeholder row is added after the fetch, so it comes last in the list. Its
                ' Id "0" is what btnOk_Click rejects as "no location chosen".
                LocationManagement.GetLocationsByUserId(dt, DirectCast(Session("LoginUser"), Admin.User).Location, DirectCast(Session("LoginUser"), Admin.User).UserId, Err, " asc")
                Dim dr As DataRow = dt.NewRow
                dr.Item("Id") = "0"
                dr.Item("Code") = "-- Select Location --"
                dt.Rows.Add(dr)
                ' The list is bound only when the lookup leaves Err.Message empty.
                If Err.Message <> "" Then
                Else
                    drpLocation.DataTextField = "Code"
                    drpLocation.DataValueField = "Id"
                    drpLocation.DataSource = dt
                    drpLocation.DataBind()
                End If
                drpLocation.SelectedValue = "0"

                StartyYear = Now.Year
                StartMonth = Now.Month
                StartDate = Now.Day

                Dim cc As Master.Company = New Master.Company
                CompanyManagement.GetCompanyDetails(cc, Err)

                ' The string is converted to a DateTime implicitly. For example, with an
                ' attendance month of 4, a day of 1 and today in month 3 of year Y, Y-4-1 is still
                ' ahead, so the start moves back to (Y-1)-4-1. The result is the most recent
                ' attendance-year start that is not after now.
                AttendanceYearStart = StartyYear & "-" & cc.AttendanceMonth & "-" & cc.AttendanceDay

                If AttendanceYearStart > Now Then
                    AttendanceYearStart = AttendanceYearStart.AddYears(-1)
                End If


                Dim yr As Integer = AttendanceYearStart.Year
                Dim mnth As String = AttendanceYearStart.Month
                Dim dy As String = AttendanceYearStart.Day

                ' Single-digit month and day values are padded to two characters (3 becomes "03")
                ' before they are used as SelectedValue of the month and day lists.
                If Now.Month < 10 Then
                    StartMonth = "0" & StartMonth
                End If
                If Now.Day < 10 Then
                    StartDate = "0" & StartDate
                End If
                If AttendanceYearStart.Month < 10 Then
                    mnth = "0" & mnth
                End If
                If AttendanceYearStart.Day < 10 Then
                    dy = "0" & dy
                End If
                ' The From years span three years before to two after the attendance-year start,
                ' and the To years do the same around the current year. When the start was moved
                ' back, the two ranges are offset by one year.
                ddlFromYears.Items.Add(New System.Web.UI.WebControls.ListItem(yr - 3, yr - 3))
                ddlFromYears.Items.Add(New System.Web.UI.WebControls.ListItem(yr - 2, yr - 2))
                ddlFromYears.Items.Add(New System.Web.UI.WebControls.ListItem(yr - 1, yr - 1))
                ddlFromYears.Items.Add(New System.Web.UI.WebControls.ListItem(yr, yr))
                ddlFromYears.Items.Add(New System.Web.UI.WebControls.ListItem(yr + 1, yr + 1))
                ddlFromYears.Items.Add(New System.Web.UI.WebControls.ListItem(yr + 2, yr + 2))
                ddlToYears.Items.Add(New System.Web.UI.WebControls.ListItem(StartyYear - 3, StartyYear - 3))
                ddlToYears.Items.Add(New System.Web.UI.WebControls.ListItem(StartyYear - 2, StartyYear - 2))
                ddlToYears.Items.Add(New System.Web.UI.WebControls.ListItem(StartyYear - 1, StartyYear - 1))
                ddlToYears.Items.Add(New System.Web.UI.WebControls.ListItem(StartyYear, StartyYear))
                ddlToYears.Items.Add(New System.Web.UI.WebControls.ListItem(StartyYear + 1, StartyYear + 1))
                ddlToYears.Items.Add(New System.Web.UI.WebControls.ListItem(StartyYear + 2, StartyYear + 2))
                ddlFromYears.SelectedValue = yr
                ddlFromMonths.SelectedValue = mnth
                ddlFromDays.SelectedValue = dy
                ddlToYears.SelectedValue = StartyYear
                ddlToMonths.SelectedValue = StartMonth
                ddlToDays.SelectedValue = StartDate


                WndCommand0.VisibleOnLoad = True
                ' The report table stays hidden until a timer tick binds a finished run.
                tblReport.Visible = False
            End If
        End If
    End Sub

    Protected Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim FromDate As Date
        Dim ToDate As Date
        Label1.Text = ""

        Try
            ' The dropdown values are concatenated and converted implicitly. An impossible date
            ' such as day 31 in month 2 throws, and the catch reports it.
            FromDate = ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid From Date"
            Exit Sub
        End Try

        Try
            ToDate = ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid To Date"
            Exit Sub
        End Try

        ' Equal From and To dates are accepted, so a single-day range is allowed.
        If ToDate < FromDate Then
            Lbl_InvalidError.Text = "Invalid To Date"
            Exit Sub
        End If
        If drpLocation.SelectedValue = "0" Then
            Lbl_InvalidError.Text = "Please Select Location"
            Exit Sub
        End If


        tblReport.Visible = False
        ' A random number from 0 to 999999 names this run. The timer reads it back from the
        ' control, and it is the suffix of the Pointer, dt, Company and Error session keys.
        hiddenThreadId.Text = New Random().Next(1000000)
        Timer1.Interval = 200
        Timer1.Enabled = True

        ' The lambda's arguments, including hiddenThreadId.Text, are evaluated only when the new
        ' thread runs the lambda, not when the Thread object is created.
        Dim thr As System.Threading.Thread = New System.Threading.Thread(Sub() Me.CalculateProcess(Me.hiddenThreadId.Text, "" & ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue, "" & ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue))
        thr.Start()
        SyncLock ReportSessionLock
            Session(hiddenThreadId.Text) = thr
        End SyncLock
        ' The button stays disabled until a tick finishes the run or fails it.
        btnOk.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs on the background thread and reads the filter controls directly. It copies each fetched
    ''' leave row into the report table, with both dates formatted as dd-MMM-yyyy and LeaveTypeCode
    ''' renamed to Code.
    ''' </summary>
    Private Sub CalculateProcess(ByVal ThreadName As String, ByVal FromDate As String, ByVal ToDate As String)

        Dim dt As New DailyReportDS.RecordsDataTable
        Dim company As New Master.Company
        Dim Failed As Boolean = False

        ' Any exception is recorded here. The rows copied so far, possibly none, are still
        ' published and marked done below, together with the error flag.
        Try
            Dim dttmp As DataTable
            ' Spaces and apostrophes are removed from the employee code and status filters before
            ' they are passed on.
            Dim EmpCode As String = txt_Employeecode.Text.Replace(" ", "").Replace("'", "")
            Dim Status As String = drp_Status.Text.Replace(" ", "").Replace("'", "")

            Dim Err As New ErrorObj
            Dim ds As New DataSet
            Dim i As Integer

            ' The company object is passed into the fetch and is later published as the source of
            ' the report's name and logo.
            LeaveManagement.GetLeavesDataSet(company, ds, drpLocation.SelectedValue, Status, EmpCode, FromDate, ToDate, Err, " asc")
            ' A non-empty error message becomes an exception, so it takes the same path as any
            ' other failure and sets Failed.
            If Err.Message <> "" Then Throw New Exception(Err.Message)
            dttmp = ds.Tables("dtLeaves")
            For i = 0 To dttmp.Rows.Count - 1
                Dim r As DataRow
                r = dt.NewRecordsRow
                r.Item("EmployeeCode") = dttmp.Rows(i).Item("EmployeeCode")
                ' A value that CDate cannot convert throws here and ends the loop, so only the
                ' rows copied before it get published.
                r.Item("FromDate") = CDate(dttmp.Rows(i).Item("FromDate")).ToString("dd-MMM-yyyy")
                r.Item("ToDate") = CDate(dttmp.Rows(i).Item("ToDate")).ToString("dd-MMM-yyyy")
                r.Item("EmployeeName") = dttmp.Rows(i).Item("EmployeeName")
                r.Item("Department") = dttmp.Rows(i).Item("Department")
                r.Item("Designation") = dttmp.Rows(i).Item("Designation")


                r.Item("Code") = dttmp.Rows(i).Item("LeaveTypeCode")
                r.Item("Duration") = dttmp.Rows(i).Item("Duration")
                r.Item("Status") = dttmp.Rows(i).Item("Status")


                dt.Rows.Add(r)

            Next

        Catch ex As Exception
            Failed = True
        End Try
        ' All results are written inside one lock and an empty Pointer marks the run as finished.
        ' A tick holding the same lock therefore sees either none of these entries or all of them.
        SyncLock ReportSessionLock
            If Failed Then Session("Error" & ThreadName) = "1"
            Session("Company" & ThreadName) = company
            Session("dt" & ThreadName) = dt
            Session("Pointer" & ThreadName) = ""
        End SyncLock
    End Sub

    ''' <summary>
    ''' A Pointer of Nothing means the thread is still running, so the tick returns and the timer
    ''' stays enabled. An empty Pointer means the run is finished and the report is bound. Any other
    ''' value is shown as status text.
    ''' </summary>
    Protected Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        SyncLock ReportSessionLock
        Try
            If Session("Pointer" & hiddenThreadId.Text) Is Nothing Then
                Return
            End If
            If Session("Pointer" & hiddenThreadId.Text).ToString = "" Then
                ' Throwing here sends a failed run to the catch below, which stops polling and
                ' shows the failure message.
                If Session("Error" & hiddenThreadId.Text) IsNot Nothing Then Throw New Exception()
                tblReport.Visible = True
                btnOk.Enabled = True
                Label1.Text = "Report Generated Successfully."
                Dim cmp As Master.Company = Session("Company" & hiddenThreadId.Text)

                Dim dt As DailyReportDS.RecordsDataTable = Session("dt" & hiddenThreadId.Text)
                Dim Datasource1 As New Microsoft.Reporting.WebForms.ReportDataSource()

                ' The name has to match the dataset name inside the RDLC files chosen below.
                Datasource1.Name = "Punches"
                Datasource1.Value = dt
                ReportViewer1.ProcessingMode = Microsoft.Reporting.WebForms.ProcessingMode.Local
                ReportViewer1.PageCountMode = Microsoft.Reporting.WebForms.PageCountMode.Estimate

                ' Only the group-by choice picks the layout. Any value containing "Department"
                ' selects the department file, and every other value gets the designation file.
                If drpGroupBy.SelectedValue.Contains("Department") = True Then
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Leave_Records_Department.rdlc"
                Else
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/Leave_Records_Designation.rdlc"
                End If


                ' This value is kept when the company logo is missing or has no comma. In either
                ' case the split or the index throws and the empty catch ignores it; otherwise the
                ' text after the first comma is used.
                Dim PLogo As String = "R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw=="
                Try
                    PLogo = cmp.Logo.Split(",")(1)
                Catch ex As Exception

                End Try
                Dim ReportParameterCollection As New System.Collections.Generic.List(Of Microsoft.Reporting.WebForms.ReportParameter)()
                Dim p1 As New Microsoft.Reporting.WebForms.ReportParameter("Logo", PLogo)
                ReportParameterCollection.Add(p1)
                Dim p2 As New Microsoft.Reporting.WebForms.ReportParameter("ReportName", "Leave Records Report")
                ReportParameterCollection.Add(p2)
                Dim p3 As New Microsoft.Reporting.WebForms.ReportParameter("CompanyName", "" & cmp.Name & " - " & drpLocation.SelectedItem.Text)
                ReportParameterCollection.Add(p3)
                ' The date range shown in the header is rebuilt from the dropdown values posted
                ' with this tick.
                Dim p4 As New Microsoft.Reporting.WebForms.ReportParameter("AttendanceDate", "" & CDate(ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue).ToString("dd-MMM-yyyy") & " - " & CDate(ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue).ToString("dd-MMM-yyyy"))
                ReportParameterCollection.Add(p4)
                Dim p5 As New Microsoft.Reporting.WebForms.ReportParameter("Footer", "Report taken by " & DirectCast(Session("LoginUser"), Admin.User).Login & " on " & Now.ToString("dd-MMM-yyyy HH:mm"))
                ReportParameterCollection.Add(p5)

                ReportViewer1.LocalReport.SetParameters(ReportParameterCollection)

                ' The sources are cleared first, so a second run on the same page binds only its
                ' own table.
                ReportViewer1.LocalReport.DataSources.Clear()
                ReportViewer1.LocalReport.DataSources.Add(Datasource1)
                ReportViewer1.BackColor = System.Drawing.Color.White
                ' Polling stops and this run's entries are removed, including the stored Thread
                ' object.
                Timer1.Enabled = False
                Session(hiddenThreadId.Text) = Nothing
                Session("Pointer" & hiddenThreadId.Text) = Nothing
                Session("dt" & hiddenThreadId.Text) = Nothing
                Session("Company" & hiddenThreadId.Text) = Nothing


            Else
                Label1.Text = Session("Pointer" & hiddenThreadId.Text)
            End If
        Catch ex As Exception
            ' This catches the Error flag as well as any failure while binding, and it resets the
            ' page so another run can be started.
            Timer1.Enabled = False
            btnOk.Enabled = True
            tblReport.Visible = False
            Label1.Text = "Report could not be generated."
        End Try
        End SyncLock
    End Sub

End Class
