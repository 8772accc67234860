' Serves a page that exports device logs as a CSV download. Page_Load requires the session
' AuthToken to match the AuthToken cookie and the user to hold the ExportLogs permission, and
' redirects otherwise. On first load it fills the location list with the user's locations plus an
' all-locations entry and sets both dates to today. The OK handler checks the date range, fetches
' logs for the chosen location within the user's scope, and streams them as a CSV attachment.
Imports eBioServerLibrary.Manage
Imports System.Text
Imports System.Globalization

Partial Class Utilities_ExportLogs
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Security
        If Not Session("AuthToken") Is Nothing Then
            If Not Request.Cookies("AuthToken") Is Nothing Then
                ' A missing session token, a missing cookie or a mismatch all lead to the logout
                ' page.
                If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                    Response.Redirect("~/LogOut.aspx")
                End If
            Else
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If


        ' Users whose permission list lacks ExportLogs are sent to the permissions page.
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ExportLogs") Then
            Response.Redirect("~/UserPermissions.aspx")
        End If

        'If the page has already been loaded
        If IsPostBack Then

        Else
            Dim err As New eBioServerLibrary.Data.Common.ErrorObj
            Dim list As New DataTable
            Dim row As DataRow

            LocationManagement.GetLocationsByUserId(list, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, err, " asc")

            ' The Id 0 row is the all-locations choice. It is appended after the query, so it sits
            ' last in the list, and it is the default selection below.
            row = list.NewRow
            row("Id") = "0"
            row("Code") = "-- All Locations --"
            list.Rows.Add(row)

            If Not (err.Message = "") Then
                'Security violation, the user is trying to modify the data of a device out of his scope
                lblError.Text = err.Message
            Else
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = list
                drpLocation.DataBind()
            End If
            drpLocation.SelectedValue = "0"
            txt_FromDate.Text = Now.ToString("yyyy-MM-dd", CultureInfo.InstalledUICulture)
            txt_ToDate.Text = Now.ToString("yyyy-MM-dd", CultureInfo.InstalledUICulture)
        End If
    End Sub

    Protected Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        lblError.Text = ""
        Dim fromDate As DateTime
        Dim fromDateTxt As String

        Try
            ' CType throws on text that is not a date. The Catch turns that into an error message
            ' and stops the export.
            fromDate = CType(txt_FromDate.Text, DateTime)
            ' The From date goes to the query in invariant yyyy-MM-dd, like the upper bound.
            fromDateTxt = fromDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        Catch ex As Exception
            lblError.Text = "Invalid From Date"
            Exit Sub
        End Try

        Dim toDate As DateTime
        Dim toDateTxt As String

        Try
            toDate = CType(txt_ToDate.Text, DateTime)
            ' The upper bound is the day after the To date, so a To date of the 10th sends the
            ' 11th and logs during the 10th fall before it.
            toDateTxt = toDate.AddDays(1).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        Catch ex As Exception
            lblError.Text = "Invalid To Date"
            Exit Sub
        End Try

        ' Equal dates pass, giving a one-day range.
        If fromDate > toDate Then
            lblError.Text = "Invalid Dates"
            Exit Sub
        End If

        Dim row As DataRow
        Dim direction As String

        Dim err As New eBioServerLibrary.Data.Common.ErrorObj
        Dim list As New DataTable
        DeviceManagement.GetDeviceLogs(list, drpLocation.SelectedValue, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, fromDateTxt, toDateTxt, err)

        Dim i As Int32 = 0
        Dim sb As New StringBuilder

        sb.AppendLine("Log Date,Employee Code,Employee Name,Device Name,Direction,Location,Work Code,Verification Type,GPS")
        For Each row In list.Rows
            Try
                ' If DeviceDirection is "DEVICE", each log's own Direction is used; otherwise the
                ' device's fixed direction is used. Any failure, such as a null value, leaves the
                ' column empty.
                If row.Item("DeviceDirection") = "DEVICE" Then
                    direction = row.Item("Direction")
                Else
                    direction = row.Item("DeviceDirection")
                End If
            Catch ex As Exception
                direction = ""
            End Try


            ' The name, work code, verification type and GPS fields are wrapped in double quotes
            ' so that commas inside them stay in one column.
            sb.AppendLine(row.Item("LogDate") + "," + row.Item("EmployeeCode") + "," + """" + row.Item("EmployeeName") + """" + "," + row.Item("DeviceName") + "," + direction + "," + row.Item("Location") + "," + """" + row.Item("WorkCode") + """" + "," + """" + row.Item("VerificationTypeName") + """" + "," + """" + row.Item("GPS") + """")

            i = i + 1
        Next
        ' Response.End stops the page, so no page markup follows the CSV data.
        Response.AddHeader("Content-Disposition", "attachment; filename=DeviceLogs.csv")
        Response.ContentType = "application/vnd.ms-excel"
        Response.Write(sb.ToString())
        Response.Flush()
        Response.End()
    End Sub
End Class
