' An ASP.NET page that exports payslips for a chosen date range as a CSV download. Page_Load first
' checks that the session auth token matches the AuthToken cookie and that the user holds the
' ExportPaySlips permission. On the first request it also fills the location list and the year
' lists, and preselects today's date. The shared SearchEmployees web method supplies "code:name"
' suggestions for the employee box. The OK handler parses and orders the two dates, builds a
' header from the pay components, then writes one CSV line for each payslip of each matching
' employee before ending the response.
Imports System.Data
Imports System.Text
Imports eBioServerLibrary
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Admin
Imports OboutInc.Window
Imports System.Web.Services
Imports System.Globalization

Partial Class Payroll_ExportPayslips
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each suggestion is "EmployeeCode:EmployeeName", and btn_OK_Click keeps only the text before
    ''' the first ":", so the two formats must stay in step. The session LoginUser is cast without a
    ''' check, so a live login session is assumed.
    ''' </summary>
    <WebMethod()>
    Public Shared Function SearchEmployees(prefixText As String, count As Integer) As List(Of String)
        Dim ErrorObj As New ErrorObj()
        Dim DtResult As New DataTable
        Manage.EmployeeManagement.SearchEmployee(DtResult, prefixText, count, "0", CType(HttpContext.Current.Session("LoginUser"), User).Location, CType(HttpContext.Current.Session("LoginUser"), User).UserId, ErrorObj)
        Dim Employees As New List(Of String)()

        For Each Row In DtResult.Rows
            Employees.Add(Row("EmployeeCode").ToString + ":" + Row("EmployeeName").ToString)
        Next
        Return Employees
    End Function

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' The request continues only when the session token and the cookie token both exist and
        ' are equal. Response.Redirect with a single argument ends the current response.
        If (Session("AuthToken") IsNot Nothing And Request.Cookies("AuthToken") IsNot Nothing) Then
            If Not (Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value)) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        If (Not CType(Session("LoginUser"), User).PermissionList.Contains("ExportPaySlips")) Then
            Response.Redirect("~/UserPermissions.aspx")
        ElseIf (Not IsPostBack) Then
            Dim ErrorObj As New ErrorObj()
            Dim DtData As New DataTable
            Manage.LocationManagement.GetLocationsByUserId(DtData, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, ErrorObj, " asc")
            ' The "All Locations" row with Id "0" is appended after the ascending load, so it
            ' appears last in the list. Its "0" value is later passed to GetAttendanceEmployees as
            ' the location filter.
            Dim newRow As DataRow = DtData.NewRow()
            newRow("Id") = "0"
            newRow("Code") = "-- All Locations --"
            DtData.Rows.Add(newRow)
            If (ErrorObj.Message <> "") Then
                lblError.Text = ErrorObj.Message
            Else
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = DtData
                drpLocation.DataBind()
            End If
            drpLocation.SelectedValue = "0"
            Dim PayYear As Integer
            Dim PayMonth, PayDay As String
            PayYear = Now.Year
            PayMonth = Now.Month
            ' Month and day are made two-digit strings so they can select the matching dropdown
            ' values. For example, month 7 becomes "07".
            PayMonth = If(Now.Month < 10, "0" & PayMonth, PayMonth)
            PayDay = Now.Day
            PayDay = If(Now.Day < 10, "0" & PayDay, PayDay)

            ' Both year lists hold six years, running from three years before the current year to
            ' two years after it.
            ddlFromYears.Items.Add(New ListItem(PayYear - 3, PayYear - 3))
            ddlFromYears.Items.Add(New ListItem(PayYear - 2, PayYear - 2))
            ddlFromYears.Items.Add(New ListItem(PayYear - 1, PayYear - 1))
            ddlFromYears.Items.Add(New ListItem(PayYear, PayYear))
            ddlFromYears.Items.Add(New ListItem(PayYear + 1, PayYear + 1))
            ddlFromYears.Items.Add(New ListItem(PayYear + 2, PayYear + 2))

            ddlToYears.Items.Add(New ListItem(PayYear - 3, PayYear - 3))
            ddlToYears.Items.Add(New ListItem(PayYear - 2, PayYear - 2))
            ddlToYears.Items.Add(New ListItem(PayYear - 1, PayYear - 1))
            ddlToYears.Items.Add(New ListItem(PayYear, PayYear))
            ddlToYears.Items.Add(New ListItem(PayYear + 1, PayYear + 1))
            ddlToYears.Items.Add(New ListItem(PayYear + 2, PayYear + 2))

            ' Both ends of the range default to today's date.
            ddlFromYears.SelectedValue = PayYear
            ddlFromMonths.SelectedValue = PayMonth
            ddlFromDays.SelectedValue = PayDay
            ddlToYears.SelectedValue = PayYear
            ddlToMonths.SelectedValue = PayMonth
            ddlToDays.SelectedValue = PayDay

        End If
    End Sub
    Protected Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim EmployeeCode As String = ""
        Dim LocationId As String = drpLocation.SelectedValue
        ' Single quotes are stripped and only the code part before ":" is kept, so "E001:Name"
        ' gives "E001". A blank box leaves EmployeeCode empty.
        If (txt_EmployeeCode.Text.Trim <> "" And txt_EmployeeCode.Text.Trim <> " ") Then
            EmployeeCode = txt_EmployeeCode.Text.Replace("'", "").Split(":")(0)
        End If
        Dim FromDate As Date
        Dim ToDate As Date
        Try
            ' The parts are joined as year-month-day. An impossible date such as 2023-02-30 makes
            ' CDate throw, and the handler then stops with a message.
            FromDate = CDate(ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue)
        Catch ex As Exception
            lblError.Text = "Invalid From Date"
            Exit Sub
        End Try
        Try
            ToDate = CDate(ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue)
        Catch ex As Exception
            lblError.Text = "Invalid To Date"
            Exit Sub
        End Try

        ' A one-day range, where both dates are equal, is accepted.
        If (ToDate < FromDate) Then
            lblError.Text = "Invalid From/To Date"
            Exit Sub
        End If
        Dim ErrorObj As New ErrorObj()
        Dim DtEmployees As New DataTable
        Dim sb As New StringBuilder()
        Dim temp As String
        ' The header has fixed columns first, then one column per pay component, then Gross, Net
        ' and Remarks. The loop at the pay component values walks DtPayComponent in the same
        ' order, so the values line up under their headings.
        Dim header As String = "Employee Code,Employee Name,Department,Designation,Location,Pay Cycle, Pay Date,"
        Dim DtPayComponent As New DataTable
        Manage.PayComponentManagement.GetPayComponents(DtPayComponent, ErrorObj, " asc")
        For Each Row In DtPayComponent.Rows
            header = header + CommonFunctions.CsvField(Row("Name")) + ","
        Next
        header += "Gross Salary, Net Salary, Remarks"
        sb.AppendLine(header)
        Manage.EmployeeManagement.GetAttendanceEmployees(DtEmployees, EmployeeCode, LocationId, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, ErrorObj, " asc")
        For Each RowEmployee In DtEmployees.Rows
            Dim DtPayslips As New DataTable
            ' Dates are sent as invariant yyyy-MM-dd strings. The same ErrorObj is shared by every
            ' call and is checked only once, after all loops finish.
            Manage.PayCycleManagement.GetPayslipsByEmployeeId(DtPayslips, FromDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), ToDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), RowEmployee("EmployeeId"), ErrorObj, True)
            For Each Row In DtPayslips.Rows
                temp = RowEmployee("EmployeeCode") + "," + CommonFunctions.CsvField(RowEmployee("EmployeeName")) + "," + CommonFunctions.CsvField(RowEmployee("Department")) + "," + CommonFunctions.CsvField(RowEmployee("Designation")) + "," + CommonFunctions.CsvField(RowEmployee("AttendanceLocation")) + ","
                If (DtPayslips.Rows.Count > 0) Then
                    temp = temp + CommonFunctions.CsvField(Row("PayCycle")) + "," + CType(Row("PayDate"), Date).ToString("dd MMM yyyy", CultureInfo.InvariantCulture) + ","
                    For Each PayComponent In DtPayComponent.Rows
                        ' Each payslip row has a column named by the pay component Id. Only the
                        ' text before the first "|" is written, so "1500|5" writes 1500, and
                        ' DBNull gives an empty cell.
                        temp += IIf(IsDBNull(Row(PayComponent("Id").ToString)), "", Row(PayComponent("Id").ToString)).ToString.Split("|")(0) + ","
                    Next
                    temp = temp + Row("GrossSalary") + "," + Row("NetSalary") + "," + CommonFunctions.CsvField(Row("Remarks"))
                End If
                sb.AppendLine(temp)
            Next
        Next
        ' If any lookup reported an error, the message is shown and no file is sent.
        If ErrorObj.Message <> "" Then
            lblError.Text = ErrorObj.Message
            Exit Sub
        End If
        ' The CSV is sent as an attachment with an Excel content type. Response.End stops the page
        ' from rendering its normal markup after the data.
        Response.AddHeader("Content-Disposition", "attachment; filename=Payslips.csv")
        Response.ContentType = "application/vnd.ms-excel"
        Response.Write(sb.ToString())
        Response.Flush()
        Response.End()
    End Sub
End Class
