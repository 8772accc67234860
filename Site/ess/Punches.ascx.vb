' Shows the logged-in employee's device punches for one chosen day as HTML table rows. Page_Load
' preselects today in the year, month and day lists and loads that day, and the Go button reloads
' with the current selections. DisplayLogs relies on GetDates to turn the three lists into a
' one-day range. When the combination is not a valid date, it shows GetDates' error text instead
' of rows.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Globalization
Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Utilities

Public Class ess_Punches
    Inherits System.Web.UI.UserControl

    Protected WithEvents ddlDays As DropDownList
    Protected WithEvents ddlMonths As DropDownList
    Protected WithEvents ddlYears As DropDownList
    Protected WithEvents BtnGo As Button
    Protected WithEvents lblError As Label
    Protected WithEvents ltlRows As Literal

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' Initializing the list of the years
            Dim currentDay, currentMonth As String
            Dim currentYear As Integer = DateAndTime.Now.Year
            currentMonth = DateAndTime.Now.Month
            currentDay = DateAndTime.Now.Day

            ' Month and day are padded to two digits, so 3 becomes "03", before they are used as
            ' the selected values of the month and day lists.
            If DateAndTime.Now.Month < 10 Then
                currentMonth = "0" + currentMonth
            End If
            If DateAndTime.Now.Day < 10 Then
                currentDay = "0" + currentDay
            End If
            ddlYears.Items.Add(New ListItem(CStr(currentYear - 1), CStr(currentYear - 1)))
            ddlYears.Items.Add(New ListItem(CStr(currentYear), CStr(currentYear)))
            ddlYears.Items.Add(New ListItem(CStr(currentYear + 1), CStr(currentYear + 1)))
            ddlYears.SelectedValue = currentYear
            ddlMonths.SelectedValue = currentMonth
            ddlDays.SelectedValue = currentDay
            DisplayLogs()
        End If
    End Sub
    Public Sub DisplayLogs()
        ' Both outputs are reset first, so a bad date shows only the error and a good date keeps
        ' no earlier rows.
        lblError.Text = ""
        ltlRows.Text = ""
        Dim msg As String
        Dim ToDate As String = ""
        Dim FromDate As String = ""
        msg = GetDates(FromDate, ToDate)

        If msg <> "" Then
            lblError.Text = msg
        Else
            Dim ErrObj As New ErrorObj
            Dim LogsDataTable As New DataTable
            Dim row As String
            Dim direction As String
            Manage.DeviceManagement.GetEmployeeDeviceLogs(LogsDataTable, Session("EmployeeId"), True, FromDate, ToDate, ErrObj)
            For Each obj In LogsDataTable.Rows
                row = "<tr>"
                direction = ""
                ' When DeviceDirection is "DEVICE", the row's own Direction column is shown
                ' instead. Any exception while reading either value, such as a null that cannot
                ' become a string, leaves the direction cell empty.
                Try
                    If obj("DeviceDirection").ToString() = "DEVICE" Then
                        direction = obj("Direction")
                    Else
                        direction = obj("DeviceDirection")
                    End If
                Catch ex As Exception

                End Try

                ' LogDate is shown down to seconds in a culture-independent format.
                row += ("<td>" + CType(obj("LogDate"), Date).ToString("dd MMM yyyy HH:mm:ss", CultureInfo.InvariantCulture) + "</td>").Replace(" ", "&nbsp;")
                row += "<td>" + Server.HtmlEncode(obj("DeviceName").ToString()).Replace(" ", "&nbsp;") + "</td>"
                row += "<td>" + Server.HtmlEncode(obj("Location").ToString()).Replace(" ", "&nbsp;") + "</td>"
                row += "<td>" + Server.HtmlEncode(obj("VerificationTypeName").ToString()).Replace(" ", "&nbsp;") + "</td>"
                row += "<td>" + Server.HtmlEncode(direction).Replace(" ", "&nbsp;") + "</td>"
                row += "</tr>"

                ltlRows.Text += row
            Next
        End If
    End Sub
    Private Function GetDates(ByRef FromDate As String, ByRef ToDate As String) As String
        Try
            ' The range runs from the selected day to the following day, both as yyyy-MM-dd; day
            ' 31 of month 12 gives a ToDate of 01-01 in the next year.
            FromDate = CType(ddlYears.SelectedValue + "-" + ddlMonths.SelectedValue + "-" + ddlDays.SelectedValue, Date).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InstalledUICulture)
            ToDate = (CType(ddlYears.SelectedValue + "-" + ddlMonths.SelectedValue + "-" + ddlDays.SelectedValue, Date)).AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InstalledUICulture)
        Catch ex As Exception
            Return "Invalid Date"
        End Try
        Return ""
    End Function

    Protected Sub BtnGo_Click(sender As Object, e As EventArgs) Handles BtnGo.Click
        DisplayLogs()
    End Sub
End Class
