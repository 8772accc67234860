' Lists the logged-in employee's out-duty requests for a chosen year and status as HTML table
' rows, each with a View link, plus an Apply button. Page_Load fills the year list, restores
' filters passed back in the query string and shows the first listing. The Go button re-runs
' DisplayLogs with the current selections. Both the View links and the Apply redirect carry Status
' and Year so that the following page can hand them back.
Imports System.Web.UI.WebControls
Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Utilities
Imports System.Globalization

Public Class ess_OutDuties
    Inherits System.Web.UI.UserControl

    Protected WithEvents ddlStatus As DropDownList
    Protected WithEvents ddlYears As DropDownList
    Protected WithEvents BtnGo As Button
    Protected WithEvents btnApply As Button
    Protected WithEvents ltlRows As Literal

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' Initializing the list of the years
            Dim currentDay, currentMonth As String
            Dim currentYear As Integer = DateAndTime.Now.Year
            currentMonth = DateAndTime.Now.Month
            currentDay = DateAndTime.Now.Day

            If DateAndTime.Now.Month < 10 Then
                currentMonth = "0" + currentMonth
            End If
            If DateAndTime.Now.Day < 10 Then
                currentDay = "0" + currentDay
            End If
            ' The year list offers the previous, current and next year, for example Y-1, Y and
            ' Y+1, with Y selected.
            ddlYears.Items.Add(New ListItem(CStr(currentYear - 1), CStr(currentYear - 1)))
            ddlYears.Items.Add(New ListItem(CStr(currentYear), CStr(currentYear)))
            ddlYears.Items.Add(New ListItem(CStr(currentYear + 1), CStr(currentYear + 1)))
            ddlYears.SelectedValue = currentYear

            ' Status and Year come back from the View and Apply links so the earlier filters are
            ' restored; a value that matches no item in its list is ignored.
            If Request.QueryString("Status") IsNot Nothing AndAlso ddlStatus.Items.FindByValue(Request.QueryString("Status").ToString()) IsNot Nothing Then
                ddlStatus.SelectedValue = Request.QueryString("Status").ToString()
            End If
            If Request.QueryString("Year") IsNot Nothing AndAlso ddlYears.Items.FindByValue(Request.QueryString("Year").ToString()) IsNot Nothing Then
                ddlYears.SelectedValue = Request.QueryString("Year").ToString()
            End If
            DisplayLogs()
        End If
    End Sub
    Protected Sub BtnGo_Click(sender As Object, e As EventArgs) Handles BtnGo.Click
        DisplayLogs()
    End Sub
    Public Sub DisplayLogs()
        ' Clearing the literal first makes each call rebuild the table instead of appending to
        ' earlier rows.
        ltlRows.Text = ""
        Dim ErrObj As New ErrorObj
        Dim transactionData As New DataTable
        ' Rows come for the employee id stored in session at login and are filtered by the
        ' selected year and status, with " asc" passed as the sort argument.
        Manage.OutDutyManagement.GetEmployeeOutDuties(transactionData, Session("EmployeeId"), ddlYears.SelectedValue, ddlStatus.SelectedValue, ErrObj, " asc")
        Dim statusApproved As String = "<span class='badge bg-primary'>Approved</span>"
        Dim statusRejected As String = "<span class='badge bg-danger'>Rejected</span>"
        Dim statusPending As String = "<span class='badge bg-secondary'>Pending</span>"
        For Each obj In transactionData.Rows
            ' Each row's Id parameter is built from the record id and the current session id,
            ' passed through URLEncodeDecode.Encode.
            Dim link As String = "Id=" + URLEncodeDecode.Encode("id=" & obj("Id") & "&sessionid=" + Session.SessionID)
            Dim row As String = "<tr>"
            ' Spaces become &nbsp; so that cells do not wrap; in the text cells this replacement
            ' comes after HtmlEncode, so the inserted entities are not escaped again.
            row += ("<td>" + CDate(obj("Date")).ToString("dd MMM yyyy", CultureInfo.InvariantCulture) + "</td>").Replace(" ", "&nbsp;")
            row += "<td>" + Server.HtmlEncode(obj("Duration").ToString()).Replace(" ", "&nbsp;") + "</td>"
            ' The status is encoded first, and then the words Approved, Rejected and Pending are
            ' swapped for badge spans; any other status shows as plain text.
            row += "<td>" + Server.HtmlEncode(obj("Status").ToString()).Replace("Approved", statusApproved).Replace("Rejected", statusRejected).Replace("Pending", statusPending) + "</td>"
            row += "<td><a  class='card-link' href='?Page=ViewOutDuty&Status=" + ddlStatus.SelectedValue + "&Year=" + ddlYears.SelectedValue + "&" + link + "' style='display:inline-block;'>View</a></td>"
            row += "</tr>"

            ltlRows.Text += row
        Next
    End Sub

    Protected Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Response.Redirect("Main.aspx?Page=ApplyOutDuty&Status=" + ddlStatus.SelectedValue + "&Year=" + ddlYears.SelectedValue)
    End Sub
End Class
