' An ASP.NET page that lets a user holding the ExportSalaryStructures permission download a CSV of
' each matching employee's salary structure as of a chosen date. Page_Load checks the session
' token against the AuthToken cookie and the permission list. On first load it fills the location
' list and the year, month and day lists, defaulting to today. SearchEmployees feeds the
' employee-code autocomplete with "code:name" strings, which btn_OK_Click splits back into a code
' before writing one CSV row per employee.
Imports eBioServerLibrary
Imports eBioServerLibrary.Utilities
Imports obout
Imports System.Web.Services.WebService
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Globalization
Imports System.Data.DataTable
Imports System
Imports System.Text
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class Payroll_ExportSalaryStructures
  Inherits System.Web.UI.Page

  Protected WithEvents Head1 As System.Web.UI.HtmlControls.HtmlHead
  Protected WithEvents Header1 As header
  Protected WithEvents MyHeader As header
  Protected WithEvents ddlFromDays As System.Web.UI.WebControls.DropDownList
  Protected WithEvents ddlFromMonths As System.Web.UI.WebControls.DropDownList
  Protected WithEvents ddlFromYears As System.Web.UI.WebControls.DropDownList
  Protected WithEvents drpLocation As System.Web.UI.WebControls.DropDownList
  Protected WithEvents txt_EmployeeCode As System.Web.UI.WebControls.TextBox
  Protected WithEvents ScriptManager As System.Web.UI.ScriptManager
  Protected WithEvents AutoCompleteExtender1 As AjaxControlToolkit.AutoCompleteExtender
  Protected WithEvents lblError As System.Web.UI.WebControls.Label
  Protected WithEvents btn_OK As System.Web.UI.WebControls.Button
  Protected WithEvents wnd_AddUpdate As OboutInc.Window.Window
  Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

  Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' The session token and the AuthToken cookie must both exist and be equal. Otherwise the user
    ' is sent to the logout page before anything else runs.
    If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
      If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
        Response.Redirect("~/LogOut.aspx")
      End If
    Else
      Response.Redirect("~/LogOut.aspx")
    End If
    If CType(Me.Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ExportSalaryStructures") = False Then
      Response.Redirect("~/UserPermissions.aspx")
    Else
      If Not IsPostBack Then
        Dim ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
        Dim dtLocation As DataTable = New DataTable()
        eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(dtLocation, CType(Me.Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Me.Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, ErrorObj, " asc")
        Dim row As DataRow
        ' The "-- All Locations --" row is added after the fetch, so it comes last in the list.
        ' Its Id of "0" is the value selected by default further down.
        row = dtLocation.NewRow()
        row.Item("Id") = "0"
        row.Item("Code") = "-- All Locations --"
        dtLocation.Rows.Add(row)
        If ErrorObj.Message = "" Then
          drpLocation.DataTextField = "Code"
          drpLocation.DataValueField = "Id"
          drpLocation.DataSource = dtLocation
          drpLocation.DataBind()
        Else
          lblError.Text = ErrorObj.Message
        End If
        drpLocation.SelectedValue = "0"

        Dim currentYear As Integer = Now.Year
        ' Month and day are padded to two digits, so 3 becomes "03". The SelectedValue assignments
        ' below must match an existing item value exactly.
        Dim currentMonth As String = Now.Month
        If Now.Month < 10 Then
          currentMonth = "0" & currentMonth
        End If
        Dim CurrentDay As String = Now.Day
        If Now.Day < 10 Then
          CurrentDay = "0" & CurrentDay
        End If
        ' The year list covers six years, from Y-3 to Y+2 around the current year Y, in ascending
        ' order.
        ddlFromYears.Items.Add(New ListItem(currentYear - 3, currentYear - 3))
        ddlFromYears.Items.Add(New ListItem(currentYear - 2, currentYear - 2))
        ddlFromYears.Items.Add(New ListItem(currentYear - 1, currentYear - 1))
        ddlFromYears.Items.Add(New ListItem(currentYear, currentYear))
        ddlFromYears.Items.Add(New ListItem(currentYear + 1, currentYear + 1))
        ddlFromYears.Items.Add(New ListItem(currentYear + 2, currentYear + 2))
        ddlFromYears.SelectedValue = currentYear
        ddlFromMonths.SelectedValue = currentMonth
        ddlFromDays.SelectedValue = CurrentDay
      End If
    End If
  End Sub
  ''' <summary>
  ''' This shared web method serves the autocomplete, so it has no page instance and reads the login
  ''' user through HttpContext. Each result has the form "EmployeeCode:EmployeeName".
  ''' </summary>
  <WebMethod()> _
Public Shared Function SearchEmployees(ByVal prefixText As String, ByVal count As Integer) As List(Of String)
    Dim ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
    Dim dtEmployee As DataTable = New DataTable()
    eBioServerLibrary.Manage.EmployeeManagement.SearchEmployee(dtEmployee, prefixText, count, "0", CType(System.Web.HttpContext.Current.Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(System.Web.HttpContext.Current.Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, ErrorObj)
    Dim Employees As New List(Of String)
    For Each dr As Object In dtEmployee.Rows
      Employees.Add(dr("EmployeeCode").ToString() + ":" + dr("EmployeeName").ToString())
    Next
    Return Employees
  End Function
  Protected Sub btn_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_OK.Click
    Dim dtEmployeeTemp, dtSalaryStructure As DataTable
    Dim employeeCode As String = ""
    Dim strCsv As StringBuilder
    Dim locationId As String = drpLocation.SelectedValue
    Dim AttendanceDate As Date
    ' With an empty box, employeeCode stays "" when it is passed to GetAttendanceEmployees.
    ' Otherwise apostrophes are removed and only the text before the first colon is kept, so
    ' "E102:Name" gives "E102".
    If txt_EmployeeCode.Text.Trim <> "" And txt_EmployeeCode.Text.Trim <> " " Then
      employeeCode = txt_EmployeeCode.Text.Replace("'", "").Split(":")(0)
    End If
    Try
      ' The three selections are joined into text such as "yyyy-02-30" and implicitly converted to
      ' a Date. An impossible day throws, and the handler below reports it as "Invalid Date".
      AttendanceDate = ddlFromYears.SelectedValue + "-" + ddlFromMonths.SelectedValue + "-" + ddlFromDays.SelectedValue
    Catch ex As Exception
      lblError.Text = "Invalid Date"
      Exit Sub
    End Try
    Dim ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
    Dim csvRow As String
    dtEmployeeTemp = New DataTable()
    strCsv = New StringBuilder()
    ' The fixed leading columns are followed by one column per pay component, then Gross Salary,
    ' Net Salary and Remarks.
    Dim header As String = "Employee Code,Employee Name,Location,Effective Date,"
    Dim dtPayComponent As New DataTable
    eBioServerLibrary.Manage.PayComponentManagement.GetPayComponents(dtPayComponent, ErrorObj, " asc")
    ' The header columns follow the order of the pay-component rows. The component loop below walks the
    ' same table, so each value lands under its header.
    For Each item As Object In dtPayComponent.Rows
      header = header + CommonFunctions.CsvField(item("Name")) + ","
    Next
    header = header + "Gross Salary, Net Salary, Remarks"
    strCsv.AppendLine(header)
    eBioServerLibrary.Manage.EmployeeManagement.GetAttendanceEmployees(dtEmployeeTemp, employeeCode, locationId, CType(Me.Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Me.Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, ErrorObj, " asc")
    For Each item As Object In dtEmployeeTemp.Rows
      dtSalaryStructure = New DataTable
      ' The date is passed as invariant "yyyy-MM-dd" text. Only the first returned row is used for
      ' the employee.
      eBioServerLibrary.Manage.SalaryStructureManagement.GetSalaryStructureByEmployeeId(dtSalaryStructure, AttendanceDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), item("EmployeeId"), ErrorObj)
      csvRow = item("EmployeeCode") + "," + CommonFunctions.CsvField(item("EmployeeName")) + "," + CommonFunctions.CsvField(item("AttendanceLocation")) + ","
      ' An employee with no structure for the date still gets a line, holding only code, name and
      ' location.
      If dtSalaryStructure.Rows.Count > 0 Then
        csvRow &= CDate(dtSalaryStructure.Rows(0)("EffectiveDate")).ToString("dd MMM yyyy", CultureInfo.InvariantCulture) & ","
        For Each itemComponent As Object In dtPayComponent.Rows
          ' The structure row has a column named after each pay component's Id, so each value is
          ' looked up by that Id. Values go in header order.
          csvRow = csvRow + dtSalaryStructure.Rows(0)(itemComponent("Id").ToString()) + ","
        Next
        csvRow = csvRow + dtSalaryStructure.Rows(0)("GrossSalary") + "," + dtSalaryStructure.Rows(0)("NetSalary") + "," + CommonFunctions.CsvField(dtSalaryStructure.Rows(0)("Remarks"))
      End If
        strCsv.AppendLine(csvRow)
    Next
    ' One ErrorObj is shared by every lookup above and checked only after the loop. Any error
    ' message left on it cancels the download and is shown on the page instead.
    If ErrorObj.Message <> "" Then
      lblError.Text = ErrorObj.Message
      Exit Sub
    End If
    ' The CSV is sent as an attachment, and Response.End stops the rest of the page from rendering
    ' into the file.
    Response.AddHeader("Content-Disposition", "attachment; filename=SalaryStructures.csv")
    Response.ContentType = "application/vnd.ms-excel"
    Response.Write(strCsv.ToString())
    Response.Flush()
    Response.End()
  End Sub

End Class
