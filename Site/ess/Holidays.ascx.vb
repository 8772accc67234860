Imports System.Web.UI.WebControls

Partial Class ess_Holidays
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

    ''' <summary>
    ''' Only the first request fills the year list and renders the table, so postbacks do not add
    ''' the three years again.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim year As Integer = Now.Year
            Dim month As String = Now.Month
            Dim day As String = Now.Day

            If Now.Month < 10 Then month = "0" & month
            If Now.Day < 10 Then day = "0" & day

            ' The list always holds three years: for year Y it holds Y-1, Y and Y+1, with Y
            ' selected.
            ddlYears.Items.Add(New ListItem(year - 1, year - 1))
            ddlYears.Items.Add(New ListItem(year, year))
            ddlYears.Items.Add(New ListItem(year + 1, year + 1))

            ddlYears.SelectedValue = year
            DisplayLogs()
        End If
       
    End Sub
    ''' <summary>
    ''' Rebuilds the holiday table as raw row markup for the location stored in session and the
    ''' selected year; it clears the literal first so repeated calls replace the rows instead of
    ''' adding to them.
    ''' </summary>
    Sub DisplayLogs()
        ltlRows.Text = ""
        Dim strOutput As String
        Dim objUserError As New eBioServerLibrary.Data.Common.ErrorObj
        Dim dtLogs As New Data.DataTable
        eBioServerLibrary.Manage.HolidayManagement.GetEmployeeHolidays(dtLogs, Session("EmployeeLocationId"), ddlYears.SelectedValue, objUserError)
        For Each row In dtLogs.Rows
            strOutput = "<tr>"
            ' The invariant culture keeps the month abbreviations the same whatever the server
            ' culture, and the spaces become &nbsp; so the date never wraps inside its cell.
            strOutput += ("<td>" & CDate(row("Date")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture) & "</td>").Replace(" ", "&nbsp;")
            strOutput += "<td>" & row("Name").ToString().Replace(" ", "&nbsp;") & "</td>"
            strOutput += "</tr>"
            ltlRows.Text = ltlRows.Text & strOutput
        Next
    End Sub
    ''' <summary>
    ''' Go re-renders the table for whatever year is now selected in the list.
    ''' </summary>
    Protected Sub BtnGo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGo.Click
        DisplayLogs()
    End Sub
End Class
