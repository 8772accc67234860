' Shows a manager the leave balances, per leave type and year, of one employee picked from the
' team. On first load it fills the year list and then the employee list, leaving the empty
' placeholder selected, so the first DisplayLogs call writes nothing. The Go button rebuilds the
' table. DisplayLogs fetches a DataSet holding dtEmployees and dtLeaveSummary, fills
' dtLeaveSummary for each employee row and writes its rows, then clears it before the next
' employee.
Imports eBioServerLibrary

Partial Class ess_TeamLeaveSummary
    Inherits System.Web.UI.UserControl

    Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim intYear As Integer
            Dim strMonth As String
            Dim strDay As String
            intYear = Now.Year
            strMonth = Now.Month
            strDay = Now.Day
            If Now.Month < 10 Then
                strMonth = "0" + strMonth
            End If
            If Now.Day < 10 Then
                strDay = "0" + strDay
            End If
            ddlYears.Items.Add(New ListItem(intYear - 1, intYear - 1))
            ddlYears.Items.Add(New ListItem(intYear, intYear))
            ddlYears.Items.Add(New ListItem(intYear + 1, intYear + 1))
            ddlYears.SelectedValue = intYear
            ' LoadEmployees must run before DisplayLogs, because DisplayLogs reads
            ' ddlEmployees.SelectedValue.
            LoadEmployees()
            DisplayLogs()
        End If
    End Sub

    Sub DisplayLogs()
        ltlRows.Text = ""
        Dim dtEmployees As DataTable
        Dim dtLeaveSummary As DataTable
        Dim intRow As Integer
        Dim intRowCount As Integer
        Dim strDetail As String
        Dim strEmployeeId As String

        ' The empty value belongs to the "--Select--" entry, so while no employee is chosen the
        ' table stays empty.
        If ddlEmployees.SelectedValue = "" Then Exit Sub

        Dim objCompany As New Data.Master.Company
        ' The list value is the EmployeeCode set in LoadEmployees, not a numeric id.
        strEmployeeId = ddlEmployees.SelectedValue
        Dim objEmployee As Data.Master.Employee

        Dim objErrorObj As New Data.Common.ErrorObj
        Dim ds As New DataSet


        ' The tables are read back by the names dtEmployees and dtLeaveSummary, so the DataSet
        ' must be filled with tables of exactly those names.
        Manage.LeaveManagement.GetLeaveSummaryDataSet(objCompany, ds, "", strEmployeeId, ddlYears.SelectedValue, objErrorObj, " asc")
        dtEmployees = ds.Tables("dtEmployees")
        dtLeaveSummary = ds.Tables("dtLeaveSummary")


        ' One Employee object is reused, and each loop pass overwrites its fields.
        objEmployee = New Data.Master.Employee

        For intRow = 0 To dtEmployees.Rows.Count - 1
            objEmployee.EmployeeId = dtEmployees.Rows(intRow).Item("EmployeeId")
            objEmployee.EmployeeCode = dtEmployees.Rows(intRow).Item("EmployeeCode")
            objEmployee.EmployeeName = dtEmployees.Rows(intRow).Item("EmployeeName")

            ' A DBNull Department or Designation becomes "".
            objEmployee.Department = IIf(IsDBNull(dtEmployees.Rows(intRow).Item("Department")) = True, "", dtEmployees.Rows(intRow).Item("Department"))
            objEmployee.Designation = IIf(IsDBNull(dtEmployees.Rows(intRow).Item("Designation")) = True, "", dtEmployees.Rows(intRow).Item("Designation"))

            ' CalculateLeaveSummary is expected to fill dtLeaveSummary for this employee, since
            ' the loop below reads only that table.
            Manage.LeaveManagement.CalculateLeaveSummary(objCompany, dtLeaveSummary, objEmployee.EmployeeId, ds, ddlYears.SelectedValue)

            strDetail = ""
            For intRowCount = 0 To dtLeaveSummary.Rows.Count - 1
                Dim html As String

                html = "<tr>"
                ' Spaces become &nbsp; so cells do not wrap; the td tags hold no spaces, so only
                ' the value changes.
                html += ("<td>" & dtLeaveSummary.Rows(intRowCount).Item("LeaveTypeCode") & "</td>").Replace(" ", "&nbsp;")
                ' Allotted, taken and balance are written exactly as the table holds them, with no
                ' arithmetic here.
                html += ("<td>" & dtLeaveSummary.Rows(intRowCount).Item("LeavesAlloted") & "</td>").Replace(" ", "&nbsp;")
                html += ("<td>" & dtLeaveSummary.Rows(intRowCount).Item("LeavesTaken") & "</td>").Replace(" ", "&nbsp;")
                html += ("<td>" & dtLeaveSummary.Rows(intRowCount).Item("LeavesBalance") & "</td>").Replace(" ", "&nbsp;")
                html += "</tr>"
                ltlRows.Text += html

            Next

            If strDetail <> "" Then
                strDetail += vbCrLf + vbCrLf
            End If
            ' Clearing the rows stops one employee's leave types from being written again under
            ' the next employee.
            dtLeaveSummary.Rows.Clear()
        Next

    End Sub

    Protected Sub BtnGo_Click(sender As Object, e As EventArgs) Handles BtnGo.Click
        DisplayLogs()
    End Sub
    Sub LoadEmployees()
        ' This placeholder's empty value is the one DisplayLogs checks for.
        ddlEmployees.Items.Add(New ListItem("--Select--", ""))
        Dim dtEmployees As DataTable
        Dim objErrorObj As New Data.Common.ErrorObj
        Dim drEmployee As Object
        dtEmployees = New DataTable

        Manage.EmployeeManagement.GetManagerEmployeeCodes(dtEmployees, Session("EmployeeId"), objErrorObj)

        For Each drEmployee In dtEmployees.Rows
            ' The text shows "code: name", for example "E01: <name>", while the value holds the
            ' code alone.
            ddlEmployees.Items.Add(New ListItem(drEmployee("EmployeeCode").ToString + ": " + drEmployee("EmployeeName").ToString, drEmployee("EmployeeCode").ToString))

        Next
        ' Selecting the placeholder means nothing is shown until the manager picks an employee.
        ddlEmployees.SelectedValue = ""
    End Sub
End Class
