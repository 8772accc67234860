Imports System.Data
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Utilities

Partial Class ess_payslips
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' On first load, offers the previous, current and next year, selects the current one, restores
    ''' a valid Year from the query string and lists that year's payslips.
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
            ddlYears.Items.Add(New ListItem(CurrentYear - 1, CurrentYear - 1))
            ddlYears.Items.Add(New ListItem(CurrentYear, CurrentYear))
            ddlYears.Items.Add(New ListItem(CurrentYear + 1, CurrentYear + 1))
            ddlYears.SelectedValue = CurrentYear

            If Request.QueryString("Year") IsNot Nothing AndAlso ddlYears.Items.FindByValue(Request.QueryString("Year").ToString()) IsNot Nothing Then
                ddlYears.SelectedValue = Request.QueryString("Year").ToString()
            End If
            DisplayLogs()
        End If
    End Sub

    Public Sub DisplayLogs()
        ltlRows.Text = ""
        Dim ErrorObj As New ErrorObj
        Dim dt As New DataTable
        ' The selected year becomes a whole-year text range, e.g. 2024 gives "2024-01-01" to
        ' "2024-12-31".
        eBioServerLibrary.Manage.PayCycleManagement.GetPayslipsByEmployeeId(dt, ddlYears.SelectedValue & "-01-01", ddlYears.SelectedValue & "-12-31", Session("EmployeeId"), ErrorObj, False)
        Dim href As String
        Dim htmlrow As String
        For Each row In dt.Rows
            ' Packs the payslip id, pay cycle id, pay cycle name and current session id into one
            ' encoded value for the details page.
            href = "Id=" & URLEncodeDecode.Encode("id=" & row("Id") & "&PayCycleId=" & row("PayCycleId") & "&PayCycle=" & row("PayCycle") & ("&sessionid=" & Session.SessionID))
            htmlrow = "<tr>"
            ' Spaces in the pay cycle name become non-breaking so it stays on one line.
            htmlrow += ("<td>" & row("PayCycle") & "</td>").Replace(" ", "&nbsp;")
            ' The Year value rides along in the link so the details page can return to the same
            ' year.
            htmlrow += "<td><a  class='card-link' href='?Page=payslipsdetails" & "&Year=" & ddlYears.SelectedValue & "&" & href & "' style='display:inline-block;'>" & "View" & "</a></td>"
            htmlrow += "</tr>"
            ltlRows.Text = ltlRows.Text & htmlrow
        Next
    End Sub

    ''' <summary>
    ''' Go reloads the table for the newly selected year.
    ''' </summary>
    Protected Sub BtnGo_Click(sender As Object, e As EventArgs) Handles BtnGo.Click
        DisplayLogs()
    End Sub
End Class
