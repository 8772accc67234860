Imports System.Data
Imports System.Globalization
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Utilities

Partial Class ess_CompOffs
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' On first load, sets up the filters, restores any passed in by a back link, and shows the
    ''' matching comp offs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim CurrentYear As Integer
            Dim CurrentMonth As String
            Dim CurrentDate As String
            CurrentYear = DateAndTime.Now.Year
            CurrentMonth = DateAndTime.Now.Month
            CurrentDate = DateAndTime.Now.Day
            If DateAndTime.Now.Month < 10 Then
                CurrentMonth = "0" & CurrentMonth
            End If
            If DateAndTime.Now.Day < 10 Then
                CurrentDate = "0" & CurrentDate
            End If
            ' The year list holds the previous, current and next year with equal text and value,
            ' e.g. 2023, 2024 and 2025 when run in 2024.
            ddlYears.Items.Add(New ListItem(CurrentYear - 1, CurrentYear - 1))
            ddlYears.Items.Add(New ListItem(CurrentYear, CurrentYear))
            ddlYears.Items.Add(New ListItem(CurrentYear + 1, CurrentYear + 1))
            ddlYears.SelectedValue = CurrentYear
            ' A query value is applied only when FindByValue finds a matching item, so an unknown
            ' Status or Year leaves the default selection instead of failing on SelectedValue.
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

    ''' <summary>
    ''' Rebuilds the table body as one HTML string from the session employee's comp offs for the
    ''' selected year and status, sorted ascending; the literal is cleared first so pressing Go does
    ''' not repeat rows.
    ''' </summary>
    Public Sub DisplayLogs()
        ltlRows.Text = ""
        Dim ErrorObj As New ErrorObj
        Dim dt As New DataTable

        CompOffManagement.GetEmployeeCompOffs(dt, Session("EmployeeId"), ddlYears.SelectedValue, ddlStatus.SelectedValue, ErrorObj, " asc")
        Dim href As String
        Dim htmlrow As String
        Dim Approved As String = "<span class='badge bg-primary'>Approved</span>"
        Dim Rejected As String = "<span class='badge bg-danger'>Rejected</span>"
        Dim Pending As String = "<span class='badge bg-secondary'>Pending</span>"

        For Each row In dt.Rows
            ' Packs the record id and the current session id into one encoded value, which the
            ' view page decodes and checks against its own session.
            href = "Id=" & URLEncodeDecode.Encode("id=" & row("Id") & ("&sessionid=" & Session.SessionID))
            htmlrow = "<tr>"
            ' Spaces become non-breaking so the date stays on one line in its cell; the duration
            ' gets the same treatment below.
            htmlrow += ("<td>" & CDate(row("Date")).ToString("dd MMM yyyy", CultureInfo.InvariantCulture) & "</td>").Replace(" ", "&nbsp;")
            htmlrow += ("<td>" & row("Duration").ToString.Replace(" ", "&nbsp;") & "</td>")
            ' Status text is turned into a colored badge by plain string replacement, so a status
            ' other than the three words is shown as plain text.
            htmlrow += ("<td>" & row("Status").ToString.Replace("Approved", Approved).Replace("Rejected", Rejected).Replace("Pending", Pending) & "</td>")

            ' The View link carries the current Status and Year so the next page can send the user
            ' back to this same filtered list.
            htmlrow += "<td><a  class='card-link' href='?Page=ViewCompOff" & "&Status=" & ddlStatus.SelectedValue & "&Year=" & ddlYears.SelectedValue & "&" & href & "' style='display:inline-block;'>" & "View" & "</a></td>"
            htmlrow += "</tr>"
            ltlRows.Text = ltlRows.Text & htmlrow
        Next
    End Sub

    Protected Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        ' The apply link also forwards the current filters.
        Response.Redirect("Main.aspx?Page=ApplyCompOff&Status=" & ddlStatus.SelectedValue & "&Year=" & ddlYears.SelectedValue)
    End Sub
End Class
