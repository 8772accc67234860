' Lists the signed-in employee's leave figures for a chosen year, with one HTML row per leave type
' showing allotted, taken and balance. Page_Load fills the year list and preselects the current
' year on first load only, and BtnGo_Click rebuilds for the selected year. DisplayLogs gets the
' year's data set for the session's employee code. For each employee row it calls
' LeaveManagement.CalculateLeaveSummary and renders whatever rows that call leaves in
' dtLeaveSummary, then empties the table before the next employee.
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Manage
Imports System.Data
Imports System.Web.UI.WebControls

Partial Public Class ess_LeaveSummary
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not (IsPostBack) Then
            Dim Year As Integer
            Dim Month, Day As String

            Year = Now.Year
            Month = Now.Month
            Day = Now.Day
            If Now.Month < 10 Then Month = "0" & Month
            If Now.Day < 10 Then Day = "0" & Day

            ' The list offers the previous, current and next year; this page has no month
            ' selection.
            ddlYears.Items.Add(New ListItem(Year - 1, Year - 1))
            ddlYears.Items.Add(New ListItem(Year, Year))
            ddlYears.Items.Add(New ListItem(Year + 1, Year + 1))
            ddlYears.SelectedValue = Year

            DisplayLogs()
        End If
    End Sub

    Sub DisplayLogs()
        ' The literal is cleared first because rows are appended, so a Go click replaces the list
        ' rather than extending it.
        ltlRows.Text = ""
        Dim dtLeaveSummary As DataTable
        Dim dtEmployees As DataTable
        Dim Company As New Company
        Dim EmployeeCode As String = Session("EmployeeCode")
        Dim result As New ErrorObj
        Dim Employee As Employee
        Dim EmpLoopIndex As Integer
        Dim LoopIndex As Integer
        Dim CommandTextLeave As String = ""
        Dim ds As New DataSet

        LeaveManagement.GetLeaveSummaryDataSet(Company, ds, "", EmployeeCode, ddlYears.SelectedValue, result, " asc")
        dtEmployees = ds.Tables("dtEmployees")
        dtLeaveSummary = ds.Tables("dtLeaveSummary")

        'FOR EACH EMPLOYEE
        Employee = New Employee
        ' One Employee instance is reused, and its fields are overwritten for each employee row.
        For EmpLoopIndex = 0 To dtEmployees.Rows.Count - 1
            Employee.EmployeeId = dtEmployees.Rows(EmpLoopIndex)("EmployeeId")
            Employee.EmployeeCode = dtEmployees.Rows(EmpLoopIndex)("EmployeeCode")
            Employee.EmployeeName = dtEmployees.Rows(EmpLoopIndex)("EmployeeName")
            Employee.Department = IIf(IsDBNull(dtEmployees.Rows(EmpLoopIndex)("Department")), "", dtEmployees.Rows(EmpLoopIndex)("Department"))
            Employee.Designation = IIf(IsDBNull(dtEmployees.Rows(EmpLoopIndex)("Designation")), "", dtEmployees.Rows(EmpLoopIndex)("Designation"))

            ' The call works on the shared dtLeaveSummary, so the loop below reads the rows it
            ' leaves there for this employee.
            LeaveManagement.CalculateLeaveSummary(Company, dtLeaveSummary, Employee.EmployeeId, ds, ddlYears.SelectedValue) 'CALCULATE THE LEAVE SUMMARY

            Dim row As String
            CommandTextLeave = ""
            'FOR EACH LEAVE
            For LoopIndex = 0 To dtLeaveSummary.Rows.Count - 1

                row = "<tr>"
                ' Spaces become &nbsp; so a cell's text stays on one line.
                row += ("<td>" & dtLeaveSummary.Rows(LoopIndex)("LeaveTypeCode") & "</td>").Replace(" ", "&nbsp;")
                row += ("<td>" & dtLeaveSummary.Rows(LoopIndex)("LeavesAlloted") & "</td>").Replace(" ", "&nbsp;")
                row += ("<td>" & dtLeaveSummary.Rows(LoopIndex)("LeavesTaken") & "</td>").Replace(" ", "&nbsp;")
                row += ("<td>" & dtLeaveSummary.Rows(LoopIndex)("LeavesBalance") & "</td>").Replace(" ", "&nbsp;")
                row += "</tr>"

                ltlRows.Text += row

            Next

            If CommandTextLeave <> "" Then
                CommandTextLeave += vbNewLine + vbNewLine
            End If
            ' The table is emptied after rendering so this employee's rows do not remain when the
            ' next employee's summary is calculated.
            dtLeaveSummary.Rows.Clear()

        Next EmpLoopIndex

    End Sub

    ''' <summary>
    ''' Rebuilds the list for the year now selected.
    ''' </summary>
    Protected Sub BtnGo_Click(sender As Object, e As EventArgs) Handles BtnGo.Click
        DisplayLogs()
    End Sub
End Class
