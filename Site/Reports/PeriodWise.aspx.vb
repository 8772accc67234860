' Builds a period-wise attendance report for one location and a date range of at most 31 days. The
' report is computed on a background thread and shown in a local ReportViewer. Page_Load checks
' the session token against the cookie and the "Reports" permission, then fills the location and
' date dropdowns. btnOk_Click validates the range, stores a random id in hiddenThreadId, starts
' CalculateProcess on a new thread and enables Timer1. The worker writes progress, errors and
' result tables to session keys suffixed with that id, and Timer1_Tick polls those keys under
' ReportSessionLock until the progress key becomes an empty string.
Imports System
Imports System.Data
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebParts
Imports System.Web.UI.HtmlControls

Imports System.Data.SqlClient

Imports System.Net.Sockets

Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Transactions
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.CustomModels
Imports System.Web.Services

Imports Microsoft.Reporting.WebForms
Imports System.Collections.Generic
Imports System.Drawing


Partial Class Reports_PeriodWise
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared, so one lock serializes session reads and writes between worker threads and timer
    ''' ticks across all requests to this page type, not just within one user's session.
    ''' </summary>
    Private Shared ReadOnly ReportSessionLock As New Object



    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsPostBack = False Then

            ' Both the session token and the AuthToken cookie must exist and be equal; a missing
            ' value or a mismatch sends the user to LogOut.
            If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
                If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                    Response.Redirect("~/LogOut.aspx")
                End If
            Else
                Response.Redirect("~/LogOut.aspx")
            End If
            ' Session("LoginUser") is cast to User without a null check, so this line relies on
            ' the redirects above having handled a missing login.
            If Not CType(Session("LoginUser"), User).PermissionList.Contains("Reports") Then
                Response.Redirect("~/UserPermissions.aspx")
            Else

                Dim Errobj As New ErrorObj

                Dim dtLocations As New DataTable
                LocationManagement.GetLocationsByUserId(dtLocations, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, Errobj, " asc")
                ' The placeholder row with Id "0" is appended after the query, so it is the last
                ' row in the table; btnOk_Click treats "0" as no location chosen.
                Dim dRow As DataRow = dtLocations.NewRow()
                dRow("Id") = "0"
                dRow("Code") = "-- Select Location --"
                dtLocations.Rows.Add(dRow)

                ' When the lookup reports an error, only the message is shown and the dropdown is
                ' not bound to the table.
                If Not Errobj.Message = "" Then
                    Lbl_InvalidError.Text = Errobj.Message
                Else
                    drpLocation.DataTextField = "Code"
                    drpLocation.DataValueField = "Id"
                    drpLocation.DataSource = dtLocations
                    drpLocation.DataBind()
                End If
                drpLocation.SelectedValue = "0"

                Dim CurrYear As Integer = Now.Year
                Dim CurrMonth As String = Now.Month
                Dim CurrDay As String = Now.Day

                Dim objCompany As New Company

                CompanyManagement.GetCompanyDetails(objCompany, Errobj)

                ' The default start is the company's AttendanceDay in the current month, clamped
                ' to the month's length. For example, AttendanceDay 31 in February 2023 gives 28
                ' Feb. Because Now includes the time of day, a start falling on today's midnight
                ' is not later than Now and is kept.
                Dim fromdate As DateTime = New Date(CurrYear, CInt(CurrMonth), Math.Min(CInt(objCompany.AttendanceDay), Date.DaysInMonth(CurrYear, CInt(CurrMonth))))
                ' A start still ahead of today moves back one month and uses the same clamped day.
                ' For example, on 10 Mar with AttendanceDay 26, 26 Mar is in the future, so it
                ' becomes 1 Feb plus 25 days, which is 26 Feb.
                If fromdate > Now Then
                    fromdate = New Date(CurrYear, CInt(CurrMonth), 1).AddMonths(-1)
                    fromdate = fromdate.AddDays(Math.Min(CInt(objCompany.AttendanceDay), Date.DaysInMonth(fromdate.Year, fromdate.Month)) - 1)
                End If

                Dim FromYear As Integer = fromdate.Year
                Dim FromMonth As String = fromdate.Month
                Dim FromDay As String = fromdate.Day

                ' Month and day are padded to two digits before being used as dropdown
                ' SelectedValue strings, so month 3 is looked up as "03".
                If Now.Month < 10 Then CurrMonth = "0" + CurrMonth
                If Now.Day < 10 Then CurrDay = "0" + CurrDay

                If fromdate.Month < 10 Then FromMonth = "0" + FromMonth
                If fromdate.Day < 10 Then FromDay = "0" + FromDay


                ' The from-year list spans three years before to two years after the default start
                ' year. The to-year list below is centred on the current year, so the two lists
                ' differ when the start falls in the previous year, for example 26 Dec 2023 on 10
                ' Jan 2024.
                ddlFromYears.Items.Add(New ListItem(FromYear - 3, FromYear - 3))
                ddlFromYears.Items.Add(New ListItem(FromYear - 2, FromYear - 2))
                ddlFromYears.Items.Add(New ListItem(FromYear - 1, FromYear - 1))
                ddlFromYears.Items.Add(New ListItem(FromYear, FromYear))
                ddlFromYears.Items.Add(New ListItem(FromYear + 1, FromYear + 1))
                ddlFromYears.Items.Add(New ListItem(FromYear + 2, FromYear + 2))

                ddlToYears.Items.Add(New ListItem(CurrYear - 3, CurrYear - 3))
                ddlToYears.Items.Add(New ListItem(CurrYear - 2, CurrYear - 2))
                ddlToYears.Items.Add(New ListItem(CurrYear - 1, CurrYear - 1))
                ddlToYears.Items.Add(New ListItem(CurrYear, CurrYear))
                ddlToYears.Items.Add(New ListItem(CurrYear + 1, CurrYear + 1))
                ddlToYears.Items.Add(New ListItem(CurrYear + 2, CurrYear + 2))


                ddlFromYears.SelectedValue = FromYear
                ddlFromMonths.SelectedValue = FromMonth
                ddlFromDays.SelectedValue = FromDay

                ddlToYears.SelectedValue = CurrYear
                ddlToMonths.SelectedValue = CurrMonth
                ddlToDays.SelectedValue = CurrDay


                ' The command window opens on first load, and the report table stays hidden until
                ' a tick finishes a run.
                WndCommand0.VisibleOnLoad = True
                tblReport.Visible = False

            End If

        End If

    End Sub


    Protected Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        Dim FromDateObj As Date
        Dim ToDateObj As Date

        Label1.Text = ""
        Lbl_InvalidError.Text = ""
        Try
            ' The selected parts are joined as year-month-day and parsed with CDate; an impossible
            ' date such as 2023-02-30 throws and is reported as invalid.
            FromDateObj = CDate(ddlFromYears.SelectedValue + "-" + ddlFromMonths.SelectedValue + "-" + ddlFromDays.SelectedValue)
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid From Date"
            Exit Sub
        End Try

        Try
            ToDateObj = CDate(ddlToYears.SelectedValue + "-" + ddlToMonths.SelectedValue + "-" + ddlToDays.SelectedValue)
        Catch ex As Exception
            Lbl_InvalidError.Text = "Invalid To Date"
            Exit Sub
        End Try

        If ToDateObj < FromDateObj Then
            Lbl_InvalidError.Text = "Invalid To Date"
        ElseIf (ToDateObj - FromDateObj).TotalDays > 30 Then
            Lbl_InvalidError.Text = "Maximum 31 days period allowed."
        ElseIf drpLocation.SelectedValue = "0" Then
            Lbl_InvalidError.Text = "Please Select Location"
        Else
            tblReport.Visible = False

            ' The random id, from 0 to 999999, keys every session entry for this run. It is kept
            ' in a page control so later timer postbacks can find the same keys.
            hiddenThreadId.Text = New Random().Next(1000000)
            Timer1.Interval = 200
            Timer1.Enabled = True
            ' The range text, such as "01-Jan-2024 - 31-Jan-2024", is saved for the AttendanceDate
            ' report parameter set on the final tick.
            Session("Range" + hiddenThreadId.Text) = FromDateObj.ToString("dd-MMM-yyyy") + " - " + ToDateObj.ToString("dd-MMM-yyyy")

            'Thread starting

            Dim Fromdate As String = ddlFromYears.SelectedValue + "-" + ddlFromMonths.SelectedValue + "-" + ddlFromDays.SelectedValue
            Dim ToDate As String = ddlToYears.SelectedValue + "-" + ddlToMonths.SelectedValue + "-" + ddlToDays.SelectedValue
            ' The worker receives the date strings built from the dropdowns rather than the parsed
            ' Date values, and it parses them again with CDate.
            Dim th As New System.Threading.Thread(Sub() CalculateProcess(hiddenThreadId.Text, Fromdate, ToDate))
            th.Start()
            SyncLock ReportSessionLock
                ' The Thread object is stored under the bare id key, and a successful tick clears
                ' that key.
                Session.Add(hiddenThreadId.Text, th)
            End SyncLock

            ' The button stays disabled until a tick either binds the report or hits the failure
            ' path.
            btnOk.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Works in two passes. The first adds one calculated row per employee per day to dtAttendance.
    ''' The second reads those rows back into a single wide report row per employee, with columns
    ''' suffixed by day index, and counts attendance per period. A single Days row then holds the
    ''' day-of-month labels.
    ''' </summary>
    Private Sub CalculateProcess(ThreadName As String, FromDate As String, ToDate As String)


        Dim dtPerReport As New DailyReportDS.PeriodReportDataTable
        Dim dtDays As New DailyReportDS.DaysDataTable

        Dim Errobj As New ErrorObj
        Dim PeriodSetObj As New PeriodSettings
        PeriodSettingsManagement.GetPeriodSettings(PeriodSetObj, Errobj)

        Try

            ' Spaces and single quotes are stripped from the employee code filter before it goes
            ' to the data layer.
            Dim EmpCodes As String = txt_Employeecode.Text.Replace(" ", "").Replace("'", "")

            Dim dsAttendance As New DataSet
            AttendanceManagement.GetPeriodAttendanceDataSet(dsAttendance, drpLocation.SelectedValue, EmpCodes, FromDate, ToDate, Errobj, " asc")
            ' A data-layer error becomes an exception, so the catch records it under the Error key
            ' for the polling tick.
            If Errobj.Message <> "" Then Throw New Exception(Errobj.Message)

            Dim dtEmployees As DataTable = dsAttendance.Tables("dtEmployees")
            Dim dtAttendance As DataTable = dsAttendance.Tables("dtAttendance")


            For I = 0 To dtEmployees.Rows.Count - 1

                SyncLock ReportSessionLock
                    ' The loop index is zero-based, so the first message reads "0 of N".
                    Session("Pointer" & ThreadName) = "Calculating Attendance " + I.ToString + " of " + dtEmployees.Rows.Count.ToString + " Employees"
                End SyncLock

                Dim EmployeeObj As New Employee

                EmployeeObj.EmployeeId = dtEmployees.Rows(I)("EmployeeId")
                EmployeeObj.EmployeeCode = dtEmployees.Rows(I)("EmployeeCode")
                EmployeeObj.EmployeeName = dtEmployees.Rows(I)("EmployeeName")
                EmployeeObj.Department = IIf(IsDBNull(dtEmployees.Rows(I)("Department")), "", dtEmployees.Rows(I)("Department"))
                EmployeeObj.Designation = IIf(IsDBNull(dtEmployees.Rows(I)("Designation")), "", dtEmployees.Rows(I)("Designation"))

                Dim date1 As Date = CDate(FromDate)

                ' The date loop is inclusive of both ends, so a 1–3 Jan range yields three rows
                ' per employee.
                While date1 <= CDate(ToDate)

                    Dim drAtt As DataRow = dtAttendance.NewRow()

                    ' Each new row is filled from the whole attendance dataset before it is added
                    ' to the same table it was created from.
                    AttendanceManagement.CalculatePeriodwiseAttendance(drAtt, date1, PeriodSetObj, EmployeeObj, dsAttendance, FromDate, FromDate)

                    dtAttendance.Rows.Add(drAtt)

                    date1 = date1.AddDays(1)

                End While


            Next

            Try
                ' Any failure to set the key, such as duplicate code-and-date pairs, is ignored;
                ' the Select lookups below work either way.
                dtAttendance.PrimaryKey = New DataColumn() {dtAttendance.Columns("EmployeeCode"), dtAttendance.Columns("AttendanceDate")}
            Catch ex As Exception

            End Try


            ' These totals are per employee and are reset at the start of each employee's loop.
            Dim P1Pre As Decimal = 0
            Dim P2Pre As Decimal = 0
            Dim P3Pre As Decimal = 0

            Dim Summary As String = ""

            For I = 0 To dtEmployees.Rows.Count - 1

                SyncLock ReportSessionLock
                    Session("Pointer" & ThreadName) = "Generating Report " + I.ToString + " of " + dtEmployees.Rows.Count.ToString + " Employees"
                End SyncLock


                Dim EmployeeObj As New Employee

                EmployeeObj.EmployeeId = dtEmployees.Rows(I)("EmployeeId")
                EmployeeObj.EmployeeCode = dtEmployees.Rows(I)("EmployeeCode")
                EmployeeObj.EmployeeName = dtEmployees.Rows(I)("EmployeeName")
                EmployeeObj.Department = IIf(IsDBNull(dtEmployees.Rows(I)("Department")), "", dtEmployees.Rows(I)("Department"))
                EmployeeObj.Designation = IIf(IsDBNull(dtEmployees.Rows(I)("Designation")), "", dtEmployees.Rows(I)("Designation"))

                Dim drReport As DataRow = dtPerReport.NewRow()


                drReport.Item("EmployeeCode") = EmployeeObj.EmployeeCode
                drReport.Item("EmployeeName") = EmployeeObj.EmployeeName
                drReport.Item("Department") = EmployeeObj.Department
                drReport.Item("Designation") = EmployeeObj.Designation

                Summary = ""
                P1Pre = 0 : P2Pre = 0 : P3Pre = 0
                Dim I1 As Integer = 1
                Dim date1 As Date = CDate(FromDate)
                While date1 <= CDate(ToDate)

                    ' Looks up the calculated row by code and ISO date. Only the first match is
                    ' used, and it is removed afterwards so later searches scan fewer rows.
                    Dim drSerachResult As DataRow() = dtAttendance.Select("EmployeeCode ='" + EmployeeObj.EmployeeCode + "' and AttendanceDate='" + date1.ToString("yyyy-MM-dd") + "'")

                    If drSerachResult.Length > 0 Then

                        ' I1 is the 1-based day index: the start date fills columns ending in 1,
                        ' so 1–31 Jan fills columns 1 to 31.
                        drReport.Item("P1InTime" & CStr(I1)) = drSerachResult(0).Item("P1InTime")
                        drReport.Item("P1OutTime" & CStr(I1)) = drSerachResult(0).Item("P1OutTime")
                        drReport.Item("P1Duration" & CStr(I1)) = convertMinutesToHHMM(drSerachResult(0).Item("P1Duration"))
                        ' Status "0" shows as A, "0.5" as ½P counting half a day, and any other
                        ' value as P counting a full day. For example, statuses 1, 0.5 and 0 total
                        ' 1.5 days.
                        If drSerachResult(0).Item("P1Status") = "0" Then
                            drReport.Item("P1Status" & CStr(I1)) = "A"
                        ElseIf drSerachResult(0).Item("P1Status") = "0.5" Then
                            drReport.Item("P1Status" & CStr(I1)) = "½P"
                            P1Pre += 0.5
                        Else
                            drReport.Item("P1Status" & CStr(I1)) = "P"
                            P1Pre += 1
                        End If

                        drReport.Item("P2InTime" & CStr(I1)) = drSerachResult(0).Item("P2InTime")
                        drReport.Item("P2OutTime" & CStr(I1)) = drSerachResult(0).Item("P2OutTime")
                        drReport.Item("P2Duration" & CStr(I1)) = convertMinutesToHHMM(drSerachResult(0).Item("P2Duration"))
                        If drSerachResult(0).Item("P2Status") = "0" Then
                            drReport.Item("P2Status" & CStr(I1)) = "A"
                        ElseIf drSerachResult(0).Item("P2Status") = "0.5" Then
                            drReport.Item("P2Status" & CStr(I1)) = "½P"
                            P2Pre += 0.5
                        Else
                            drReport.Item("P2Status" & CStr(I1)) = "P"
                            P2Pre += 1
                        End If

                        drReport.Item("P3InTime" & CStr(I1)) = drSerachResult(0).Item("P3InTime")
                        drReport.Item("P3OutTime" & CStr(I1)) = drSerachResult(0).Item("P3OutTime")
                        drReport.Item("P3Duration" & CStr(I1)) = convertMinutesToHHMM(drSerachResult(0).Item("P3Duration"))
                        If drSerachResult(0).Item("P3Status") = "0" Then
                            drReport.Item("P3Status" & CStr(I1)) = "A"
                        ElseIf drSerachResult(0).Item("P3Status") = "0.5" Then
                            drReport.Item("P3Status" & CStr(I1)) = "½P"
                            P3Pre += 0.5
                        Else
                            drReport.Item("P3Status" & CStr(I1)) = "P"
                            P3Pre += 1
                        End If

                        dtAttendance.Rows.Remove(drSerachResult(0))
                    End If

                    date1 = date1.AddDays(1)
                    I1 = I1 + 1

                End While

                ' Only periods whose status is "1" appear in the summary, each as name, begin–end
                ' times and the day total.
                If PeriodSetObj.Period1Status = "1" Then
                    Summary = Summary + PeriodSetObj.Period1Name + " (" + PeriodSetObj.Period1BeginTime + " - " + PeriodSetObj.Period1EndTime + ") : " + CStr(P1Pre) + " Days          "
                End If
                If PeriodSetObj.Period2Status = "1" Then
                    Summary = Summary + PeriodSetObj.Period2Name + " (" + PeriodSetObj.Period2BeginTime + " - " + PeriodSetObj.Period2EndTime + ") : " + CStr(P2Pre) + " Days          "
                End If
                If PeriodSetObj.Period3Status = "1" Then
                    Summary = Summary + PeriodSetObj.Period3Name + " (" + PeriodSetObj.Period3BeginTime + " - " + PeriodSetObj.Period3EndTime + ") : " + CStr(P3Pre) + " Days "
                End If

                drReport.Item("Summary") = Summary
                dtPerReport.Rows.Add(drReport)

            Next

            ' The one Days row stores the day of month in Day1, Day2, and so on. For example, 28
            ' Feb to 2 Mar 2024 gives 28, 29, 1, 2.
            Dim date2 As Date = CDate(FromDate)
            Dim I2 As Integer = 1

            Dim drDays As DataRow = dtDays.NewRow()

            While date2 <= CDate(ToDate)

                drDays.Item("Day" & CStr(I2)) = CStr(date2.Day)
                I2 = I2 + 1
                date2 = date2.AddDays(1)
            End While
            dtDays.Rows.Add(drDays)


        Catch ex As Exception
            SyncLock ReportSessionLock
                ' Only the message is kept; the tables are still written below, but the tick
                ' checks the Error key before using them.
                Session("Error" & ThreadName) = ex.Message
            End SyncLock
        End Try

        SyncLock ReportSessionLock
            Session("dt" & ThreadName) = dtPerReport
            Session("dtDays" & ThreadName) = dtDays
            ' This runs after the catch, so Pointer always ends as "" and the timer always stops, even
            ' when the calculation failed. In that case the tick reports the recorded error instead
            ' of the tables.
            Session("Pointer" & ThreadName) = ""
        End SyncLock

    End Sub


    ''' <summary>
    ''' The minutes text is converted implicitly for the comparison and for TimeSpan.FromMinutes.
    ''' Values of a full day or more add a day field: 90 gives "01:30", and 1500 gives "01:01:00". A
    ''' zero duration returns "" unless DisplayZero is True.
    ''' </summary>
    Function convertMinutesToHHMM(ByVal minutes As String, Optional ByVal DisplayZero As Boolean = False) As String
        If minutes = "" And DisplayZero = True Then
            convertMinutesToHHMM = "00:00"
            Exit Function
        End If
        Dim intMinutes As String = ""
        intMinutes = minutes

        Dim Duration As String = ""

        If intMinutes >= (60 * 24) Then

            Duration = TimeSpan.FromMinutes(intMinutes).ToString("dd\:hh\:mm")

        Else
            Duration = TimeSpan.FromMinutes(intMinutes).ToString("hh\:mm")
        End If

        If Duration = "00:00" And DisplayZero = False Then
            convertMinutesToHHMM = ""
        Else
            convertMinutesToHHMM = Duration
        End If

    End Function

    ''' <summary>
    ''' Each tick either exits while no progress exists yet, shows progress, binds the finished
    ''' report, or falls into the failure path.
    ''' </summary>
    Protected Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Try
            SyncLock ReportSessionLock

            ' The Pointer key is absent until the worker's first progress write; leaving the
            ' SyncLock through Exit Sub still releases the lock.
            If Session("Pointer" + hiddenThreadId.Text) Is Nothing Then
                Exit Sub
            End If

            If Session("Pointer" + hiddenThreadId.Text).ToString = "" Then
                ' A recorded worker error is turned into an exception so the catch below shows the
                ' failure message and stops polling.
                If Session("Error" + hiddenThreadId.Text) IsNot Nothing Then Throw New Exception()
                tblReport.Visible = True
                btnOk.Enabled = True
                Label1.Text = "Report Generated Successfully."

                Dim PeriodSetObj As New PeriodSettings
                Dim Errobj As New ErrorObj
                PeriodSettingsManagement.GetPeriodSettings(PeriodSetObj, Errobj)


                Dim CompanyObj As New Company
                CompanyManagement.GetCompanyDetails(CompanyObj, Errobj)


                Dim PeriodDT As DailyReportDS.PeriodReportDataTable = Session("dt" + hiddenThreadId.Text)
                Dim DaysDT As DailyReportDS.DaysDataTable = Session("dtDays" + hiddenThreadId.Text)

                Dim PeriodDS As New Microsoft.Reporting.WebForms.ReportDataSource()
                PeriodDS.Name = "PeriodDS"
                PeriodDS.Value = PeriodDT

                Dim DaysDS As New Microsoft.Reporting.WebForms.ReportDataSource()
                DaysDS.Name = "DaysDS"
                DaysDS.Value = DaysDT


                ReportViewer1.ProcessingMode = ProcessingMode.Local
                ReportViewer1.PageCountMode = PageCountMode.Estimate


                ' The group-by choice selects which RDLC layout renders the same two data sources.
                If drpGroupBy.SelectedValue.Contains("Department") Then
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/PeriodWise_Department.rdlc"
                Else
                    ReportViewer1.LocalReport.ReportPath = "Reports/rpt/PeriodWise_Designation.rdlc"
                End If

                ' The default value is used when the company logo cannot be split. The logo is
                ' treated as comma-separated text, and only the part after the first comma is
                ' passed.
                Dim Logo As String = "R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw=="
                Try
                    Logo = CompanyObj.Logo.Split(",")(1)
                Catch ex As Exception

                End Try


                Dim ReportParameterCollection As New List(Of ReportParameter)
                Dim p1 As New ReportParameter("Logo", Logo)
                ReportParameterCollection.Add(p1)

                Dim p12 As New ReportParameter("ReportName", "Period Wise Report")
                ReportParameterCollection.Add(p12)

                Dim p2 As New ReportParameter("CompanyName", CompanyObj.Name + " - " + drpLocation.SelectedItem.Text)
                ReportParameterCollection.Add(p2)

                Dim p22 As New ReportParameter("AttendanceDate", CStr(Session("Range" + hiddenThreadId.Text)))
                ReportParameterCollection.Add(p22)


                Dim p4 As New ReportParameter("Footer", "Report taken by " + CType(Session("LoginUser"), User).Login + " on " + Now.ToString("dd-MMM-yyyy HH:mm"))
                ReportParameterCollection.Add(p4)

                ' All three period-name parameters are always supplied, with empty text for
                ' periods whose status is not "1".
                If PeriodSetObj.Period1Status = "1" Then
                    Dim p5 As New ReportParameter("Period1Name", PeriodSetObj.Period1Name)
                    ReportParameterCollection.Add(p5)
                Else
                    Dim p5 As New ReportParameter("Period1Name", "")
                    ReportParameterCollection.Add(p5)
                End If

                If PeriodSetObj.Period2Status = "1" Then
                    Dim p6 As New ReportParameter("Period2Name", PeriodSetObj.Period2Name)
                    ReportParameterCollection.Add(p6)
                Else
                    Dim p6 As New ReportParameter("Period2Name", "")
                    ReportParameterCollection.Add(p6)
                End If

                If PeriodSetObj.Period3Status = "1" Then
                    Dim p7 As New ReportParameter("Period3Name", PeriodSetObj.Period3Name)
                    ReportParameterCollection.Add(p7)
                Else
                    Dim p7 As New ReportParameter("Period3Name", "")
                    ReportParameterCollection.Add(p7)
                End If

                ReportViewer1.LocalReport.SetParameters(ReportParameterCollection)

                ReportViewer1.LocalReport.DataSources.Clear()
                ReportViewer1.LocalReport.DataSources.Add(PeriodDS)
                ReportViewer1.LocalReport.DataSources.Add(DaysDS)
                ReportViewer1.BackColor = Color.White

                ' On success, polling stops and every session key for this run is cleared,
                ' releasing the stored tables and thread reference.
                Timer1.Enabled = False
                Session(hiddenThreadId.Text) = Nothing
                Session("Pointer" + hiddenThreadId.Text) = Nothing

                Session("dt" + hiddenThreadId.Text) = Nothing
                Session("dtDays" + hiddenThreadId.Text) = Nothing
                Session("Range" + hiddenThreadId.Text) = Nothing


            Else
                ' While the worker runs, the latest progress message is shown on each tick.
                Label1.Text = Session("Pointer" + hiddenThreadId.Text)
            End If
            End SyncLock
        Catch ex As Exception
            ' Any exception, including the one raised for a recorded worker error, stops the
            ' timer, re-enables the button and hides the report table.
            Timer1.Enabled = False
            btnOk.Enabled = True
            tblReport.Visible = False
            Label1.Text = "Report could not be generated."
        End Try

    End Sub

End Class
