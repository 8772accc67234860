''' <summary>
''' Lists device punch logs in a grid for a day range within one month, filtered by employee code,
''' device name and location. On load the date fields are set to today and PopulateData runs once,
''' and Button1 reruns it. PopulateData builds the date range, fetches the logs through the library,
''' filters and sorts them locally, then binds the result to the grid.
''' </summary>
Public Class frmPunchLogs
    Private isDataGridFormatted As Boolean

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PopulateData()
    End Sub

    Sub PopulateData()
        Dim FromDate As String
        Dim ToDate As String
        ' If the year, month and day text don't form a valid date, CDate throws, a message is
        ' shown, and nothing is fetched.
        Try
            FromDate = CDate(txtYear.Text + "-" + drpMonth.Text + "-" + drpFromDate.Text).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InstalledUICulture())
            ' The end passed is one day after the last selected day, so picking days 3 to 5 sends
            ' day 3 and day 6.
            ToDate = CDate(txtYear.Text + "-" + drpMonth.Text + "-" + drpToDate.Text).AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InstalledUICulture())
        Catch ex As Exception
            MessageBox.Show("Invalid Dates")
            Return
        End Try
        Dim Err As New eBioServerLibrary.Data.Common.ErrorObj
        Dim Tb As New DataTable
        eBioServerLibrary.Manage.DeviceManagement.GetDeviceLogs(Tb, "0", "", "", FromDate, ToDate, Err)
        ' An empty Err.Message means the fetch succeeded. On error the grid is cleared.
        If Err.Message <> "" Then
            Dg_PunnchLogs.DataSource = Nothing
            MessageBox.Show(Err.Message)
            Return
        End If

        ' CopyToDataTable throws on an empty row set, so the match count is checked first. Quotes
        ' are stripped because they would end the Select string literal, and wildcard and
        ' bracket characters are enclosed in brackets.
        If Tb.Select("EmployeeCode like '%" + EscapeLikeValue(txtCode.Text.Replace("'", "")) + "%' and DeviceName like '%" + EscapeLikeValue(txtDeviceName.Text.Replace("'", "")) + "%' and Location like '%" + EscapeLikeValue(txtLocation.Text.Replace("'", "")) + "%'", "LogDate Desc").Length > 0 Then
            Dim dtFiltered As DataTable = Tb.Select("EmployeeCode like '%" + EscapeLikeValue(txtCode.Text.Replace("'", "")) + "%' and DeviceName like '%" + EscapeLikeValue(txtDeviceName.Text.Replace("'", "")) + "%' and Location like '%" + EscapeLikeValue(txtLocation.Text.Replace("'", "")) + "%'", "LogDate Desc").CopyToDataTable()

            ' Populate Direction column with Device Direction
            For Each row As DataRow In dtFiltered.Rows
                Try
                    ' Rows whose DeviceDirection is "DEVICE" keep their own Direction. The empty
                    ' Catch skips rows where the comparison or assignment fails.
                    If row!DeviceDirection <> "DEVICE" Then
                        row!Direction = row!DeviceDirection
                    End If
                Catch
                End Try
            Next
            Dg_PunnchLogs.DataSource = dtFiltered
        Else
            Dg_PunnchLogs.DataSource = Nothing
        End If

    End Sub

    Private Function EscapeLikeValue(value As String) As String
        ' Each bracket, asterisk or percent sign is wrapped in brackets, so "50%" becomes "50[%]".
        Return System.Text.RegularExpressions.Regex.Replace(value, "[\[\]*%]", "[$0]")
    End Function

    Private Sub frmPunchLogs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both day fields are set to today, so the first load shows only today's logs.
        drpFromDate.Text = Now.Day
        drpToDate.Text = Now.Day
        drpMonth.Text = Now.Month
        txtYear.Text = Now.Year
        ' Only the columns defined on the grid are shown, not one for every table column.
        Dg_PunnchLogs.AutoGenerateColumns = False
        PopulateData()
    End Sub
End Class
