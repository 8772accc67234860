Imports System.Data

Partial Class ess_TeamOutDuties
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' On the first request only, this fills the year list, applies any valid Status and Year
    ''' values from the query string, and renders the table.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim currentYear As Integer = Now.Year
            Dim currentMonth As String = Now.Month
            Dim currentDay As String = Now.Day
            If Now.Month < 10 Then
                currentMonth = ("0" & currentMonth)
            End If
            If Now.Day < 10 Then
                currentDay = ("0" & currentDay)
            End If


            ' The list holds three years: the previous, current and next. The current year is
            ' preselected.
            ddlYears.Items.Add(New Web.UI.WebControls.ListItem(currentYear - 1, currentYear - 1))
            ddlYears.Items.Add(New Web.UI.WebControls.ListItem(currentYear, currentYear))
            ddlYears.Items.Add(New Web.UI.WebControls.ListItem(currentYear + 1, currentYear + 1))
            ddlYears.SelectedValue = currentYear

            ' A query value is applied only if it exists in the list. Assigning a missing value to
            ' SelectedValue would throw ArgumentOutOfRangeException.
            If Not Request.QueryString("Status") Is Nothing AndAlso Not ddlStatus.Items.FindByValue(Request.QueryString("Status").ToString) Is Nothing Then
                ddlStatus.SelectedValue = Request.QueryString("Status").ToString
            End If

            If Not Request.QueryString("Year") Is Nothing AndAlso Not ddlYears.Items.FindByValue(Request.QueryString("Year").ToString) Is Nothing Then
                ddlYears.SelectedValue = Request.QueryString("Year").ToString
            End If

            DisplayLogs()

        End If
    End Sub
    ''' <summary>
    ''' Clears ltlRows and loads the out-duties for the signed-in employee by the selected year and
    ''' status. It then builds one HTML row per record by string concatenation.
    ''' </summary>
    Sub DisplayLogs()
        ltlRows.Text = ""
        Dim sErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
        Dim dt As New Data.DataTable
        ' Errors land in sErrorObj and are not displayed. No records means an empty table body.
        eBioServerLibrary.Manage.OutDutyManagement.GetManagerOutDuties(dt, Session("EmployeeId"), ddlYears.SelectedValue, ddlStatus.SelectedValue, sErrorObj, " asc")
        Dim sApprovedIcon As String = "<span class='badge bg-primary'>Approved</span>"
        Dim sRejectedIcon As String = "<span class='badge bg-danger'>Rejected</span>"
        Dim sPendingIcon As String = "<span class='badge bg-secondary'>Pending</span>"
        For Each drEmp In dt.Rows
            Dim sHalfOrFull As String = ""

            ' A Duration containing "Half" gets a "½ " marker in front of the duration text.
            If drEmp("Duration").ToString.Contains("Half") Then
                sHalfOrFull = "½" & " "
            End If
            ' Encodes the record id together with the current SessionID. ess_ViewLeave reads such
            ' a pair back and rejects a session mismatch.
            Dim urlparams As String = "Id=" & eBioServerLibrary.Utilities.URLEncodeDecode.Encode("id=" & drEmp("Id") & "&sessionid=" & Session.SessionID)

            Dim sRow As String = "<tr>"
            ' Out-duties have a single Date column, formatted in the invariant culture with
            ' non-breaking spaces.
            sRow &= "<td style='text-align:left;'>" & CDate(drEmp("Date")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture).Replace(" ", "&nbsp;") & "</td>"
            sRow &= "<td >" & Server.HtmlEncode(drEmp("EmployeeCode").ToString).Replace(" ", "&nbsp;") & "</td>"
            sRow &= "<td >" & Server.HtmlEncode(drEmp("EmployeeName").ToString) & "</td>"

            ' For example, a Duration of "Half Day" renders as "½&nbsp;Half&nbsp;Day", because
            ' both Replace calls turn every space into &nbsp;.
            sRow &= "<td>" & (sHalfOrFull & Server.HtmlEncode(drEmp("Duration").ToString).Replace(" ", "&nbsp;") & "</td>").Replace(" ", "&nbsp;")
            ' Approved, Rejected and Pending become badges. Any other status text is shown as is.
            sRow &= "<td>" & drEmp("Status").ToString.Replace("Approved", sApprovedIcon).Replace("Rejected", sRejectedIcon).Replace("Pending", sPendingIcon) & "</td>"
            ' The link passes the active filters along so they can be restored on return.
            sRow &= "<td><a  class='card-link' href='?Page=EditOutDuty&Status=" & ddlStatus.SelectedValue & "&Year=" & ddlYears.SelectedValue & "&" & urlparams & "' style='display:inline-block;'>View</a></td>"

            sRow &= "</tr>"

            ltlRows.Text &= sRow
        Next



    End Sub
    ''' <summary>
    ''' Go redraws the table with the current dropdown selections.
    ''' </summary>
    Protected Sub BtnGo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGo.Click
        DisplayLogs()
    End Sub
End Class
