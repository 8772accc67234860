Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web

Partial Class ess_TeamCompOffs
    Inherits System.Web.UI.UserControl

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return Context.Profile
        End Get
    End Property

    Protected Shadows ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim year As Integer = Now.Year
            Dim month As String = Now.Month
            Dim day As String = Now.Day

            If Now.Month < 10 Then month = "0" & month
            If Now.Day < 10 Then day = "0" & day

            ddlYears.Items.Add(New ListItem(year - 1, year - 1))
            ddlYears.Items.Add(New ListItem(year, year))
            ddlYears.Items.Add(New ListItem(year + 1, year + 1))

            ddlYears.SelectedValue = year

            ' A Status or Year from the query string is applied only when it matches an existing
            ' list item; unknown or missing values are ignored and the defaults stay, so a link
            ' back from a detail page reopens the same filtered view.
            If Not Request.QueryString("Status") Is Nothing AndAlso Not ddlStatus.Items.FindByValue(Request.QueryString("Status").ToString) Is Nothing Then ddlStatus.SelectedValue = Request.QueryString("Status").ToString
            If Not Request.QueryString("Year") Is Nothing AndAlso Not ddlYears.Items.FindByValue(Request.QueryString("Year").ToString) Is Nothing Then ddlYears.SelectedValue = Request.QueryString("Year").ToString
            DisplayLogs()
        End If
       
    End Sub
    ''' <summary>
    ''' Lists the comp offs for the manager whose employee id is in session, filtered by the
    ''' selected year and status, and writes them as raw table rows into ltlRows after clearing it.
    ''' </summary>
    Sub DisplayLogs()
        ltlRows.Text = ""
        Dim strOutput As String
        Dim objUserError As New eBioServerLibrary.Data.Common.ErrorObj
        Dim dtLogs As New Data.DataTable
        eBioServerLibrary.Manage.CompOffManagement.GetManagerCompOffs(dtLogs, Session("EmployeeId"), ddlYears.SelectedValue, ddlStatus.SelectedValue, objUserError, " asc")

        Dim statusApproved As String = "<span class='badge bg-primary'>Approved</span>"
        Dim statusRejected As String = "<span class='badge bg-danger'>Rejected</span>"
        Dim statusPending As String = "<span class='badge bg-secondary'>Pending</span>"

        Dim url As String
        For Each row In dtLogs.Rows
            ' The record id and the current session id are packed into one encoded Id value; the
            ' detail page decodes it and redirects when the session id differs, so a link copied
            ' into another session does not open the record.
            url = "Id=" & eBioServerLibrary.Utilities.URLEncodeDecode.Encode("id=" & row("Id") & "&sessionid=" & Session.SessionID)
            strOutput = "<tr>"
            strOutput += "<td style='text-align:left;'>" & CDate(row("Date")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture).Replace(" ", "&nbsp;") & "</td>"
            ' Employee fields are HTML-encoded before the spaces become &nbsp;, so the entity
            ' itself is not escaped.
            strOutput += "<td >" & HttpUtility.HtmlEncode(row("EmployeeCode").ToString()).Replace(" ", "&nbsp;") & "</td>"
            strOutput += "<td >" & HttpUtility.HtmlEncode(row("EmployeeName").ToString()) & "</td>"
            strOutput += ("<td>" & HttpUtility.HtmlEncode(row("Duration").ToString()).Replace(" ", "&nbsp;") & "</td>").Replace(" ", "&nbsp;")
            ' The status is encoded first and only then are the three known words swapped for
            ' badge markup, so the badge HTML is not escaped; any other status value shows as
            ' plain text.
            strOutput += "<td>" & HttpUtility.HtmlEncode(row("Status").ToString()).Replace("Approved", statusApproved).Replace("Rejected", statusRejected).Replace("Pending", statusPending) & "</td>"
            ' The View link carries the current status and year filters, so the target page can
            ' send them back when the user returns.
            strOutput += "<td><a  class='card-link' href='?Page=EditCompOff&Status=" & ddlStatus.SelectedValue & "&Year=" & ddlYears.SelectedValue & "&" & url & "' style='display:inline-block;'>View</a></td>"
            strOutput += "</tr>"
            ltlRows.Text = ltlRows.Text & strOutput
        Next
    End Sub
    ''' <summary>
    ''' Go re-renders the rows with the year and status now selected.
    ''' </summary>
    Protected Sub BtnGo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGo.Click
        DisplayLogs()
    End Sub
End Class
