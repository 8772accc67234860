' Lists the signed-in employee's leave requests for one year and status as HTML table rows. On
' first load it fills the year list and takes Status and Year from the query string when they
' match a list entry, then builds the rows. The Go button rebuilds them from the current
' selections, and Apply redirects to the apply page. Both the View links and that redirect carry
' Status and Year in the query string, so coming back here restores the same filter through
' Page_Load.
Imports System.Web.UI.WebControls
Imports System.Globalization
Imports eBioServerLibrary

Partial Public Class ess_Leaves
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
            ' Each year item uses the number as both text and value, so in 2024 the list holds
            ' 2023, 2024 and 2025, with 2024 preselected.
            ddlYears.Items.Add(New ListItem(intYear - 1, intYear - 1))
            ddlYears.Items.Add(New ListItem(intYear, intYear))
            ddlYears.Items.Add(New ListItem(intYear + 1, intYear + 1))
            ddlYears.SelectedValue = intYear
            ' A query-string value is applied only when a matching list item exists, because
            ' setting SelectedValue to a value not in the list throws; an unknown Status or Year
            ' keeps the default.
            If Request.QueryString("Status") IsNot Nothing AndAlso ddlStatus.Items.FindByValue(Request.QueryString("Status").ToString) IsNot Nothing Then
                ddlStatus.SelectedValue = Request.QueryString("Status").ToString
            End If
            If Request.QueryString("Year") IsNot Nothing AndAlso ddlYears.Items.FindByValue(Request.QueryString("Year").ToString) IsNot Nothing Then
                ddlYears.SelectedValue = Request.QueryString("Year").ToString
            End If
            DisplayLogs()
        End If
    End Sub

    Sub DisplayLogs()
        ' Rows are appended with +=, so clearing first keeps a repeat call from duplicating the
        ' table.
        ltlRows.Text = ""
        Dim objErrorObj As New Data.Common.ErrorObj
        Dim dtLeaves As DataTable
        Dim strParams As String

        dtLeaves = New DataTable

        Manage.LeaveManagement.GetEmployeeLeaves(dtLeaves, Session("EmployeeId"), ddlYears.SelectedValue, ddlStatus.SelectedValue, objErrorObj, " asc")
        Dim strApproved As String = "<span class='badge bg-primary'>Approved</span>"
        Dim strRejected As String = "<span class='badge bg-danger'>Rejected</span>"
        Dim strPending As String = "<span class='badge bg-secondary'>Pending</span>"
        For Each drLeave In dtLeaves.Rows
            Dim strOneDay = ""
            ' A Duration containing "Half" puts ½ before the leave type, for example "½ Sick
            ' Leave".
            If drLeave("Duration").ToString.Contains("Half") Then
                strOneDay = "½ "
            End If
            ' The row Id and the current session id are packed into one string,
            ' "id=42&sessionid=...", and encoded into the single Id parameter of the View link.
            strParams = "Id=" + Utilities.URLEncodeDecode.Encode(CStr("id=" & drLeave("Id") & "&sessionid=" + Session.SessionID))
            Dim strHTML As String
            strHTML = "<tr>"
            strHTML += "<td style='text-align:left;'>" & CDate(drLeave("FromDate")).ToString("dd MMM yyyy", CultureInfo.InvariantCulture).Replace(" ", "&nbsp;") & "</td>"
            ' The day count is inclusive: 1 Mar to 3 Mar gives 2 + 1 = 3, and a single-day leave
            ' gives 1.
            strHTML += ("<td>" + CStr((CDate(drLeave("ToDate")) - CDate(drLeave("FromDate"))).Days + 1) + "</td>").Replace(" ", "&nbsp;")
            strHTML += ("<td>" + strOneDay + drLeave("LeaveType").ToString.Replace(" ", "&nbsp;") + "</td>").Replace(" ", "&nbsp;")
            ' Each known status becomes a coloured badge; any other status text is shown as it is.
            strHTML += "<td>" + drLeave("Status").ToString.Replace("Approved", strApproved).Replace("Rejected", strRejected).Replace("Pending", strPending) + "</td>"
            strHTML += "<td><a  class='card-link' href='?Page=ViewLeave&Status=" + ddlStatus.SelectedValue + "&Year=" + ddlYears.SelectedValue + "&" + strParams + "' style='display:inline-block;'>View</a></td>"
            strHTML += "</tr>"
            ltlRows.Text += strHTML
        Next

    End Sub
    Protected Sub BtnGo_Click(sender As Object, e As EventArgs) Handles BtnGo.Click
        DisplayLogs()
    End Sub
    Protected Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Response.Redirect("Main.aspx?Page=ApplyLeave&Status=" + ddlStatus.SelectedValue + "&Year=" + ddlYears.SelectedValue)
    End Sub
End Class
