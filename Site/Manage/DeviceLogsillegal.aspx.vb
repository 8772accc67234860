' Shows illegal device log entries for a date range inside one chosen month and year. Each request
' first checks that the session and cookie tokens match and that the user holds the "DeviceLogs"
' permission. The date controls then take today's values and any query-string values, and
' PopulateGrid binds the results. The Go button puts the choices into the query string, so the
' reloaded page applies them as a first load.
Imports eBioServerLibrary
Imports System.Globalization

Partial Class Manage_DeviceLogsillegal
    Inherits System.Web.UI.Page


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Both tokens must be present and equal; a missing or different value sends the user to
        ' log out.
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        CheckPermission()
        If Not IsPostBack Then
            ' Today fills both day lists as the default, and any query-string values below replace
            ' it.
            ddlToDate.SelectedValue = Now.ToString("dd", CultureInfo.InvariantCulture)
            ddlFromDate.SelectedValue = Now.ToString("dd", CultureInfo.InvariantCulture)
            ddlMonth.SelectedValue = Now.ToString("MM", CultureInfo.InvariantCulture)
            txtYear.Text = Now.ToString("yyyy", CultureInfo.InvariantCulture)

            If Request.QueryString("FromDay") IsNot Nothing Then
                ddlFromDate.SelectedValue = Request.QueryString("FromDay")
            End If
            If Request.QueryString("ToDay") IsNot Nothing Then
                ddlToDate.SelectedValue = Request.QueryString("ToDay")
            End If
            If Request.QueryString("Month") IsNot Nothing Then
                ddlMonth.SelectedValue = Request.QueryString("Month")
            End If
            If Request.QueryString("Year") IsNot Nothing Then
                txtYear.Text = Request.QueryString("Year")
            End If
        Else
            Try
                ' A postback with a non-empty hidSourceID value returns before the grid is bound;
                ' any error from this check is ignored.
                If Request.Form(hidSourceID.UniqueID) <> "" Then
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        End If

        PopulateGrid()


    End Sub
    Sub CheckPermission()
        Dim LoginUser As Data.Admin.User = Session("LoginUser")
        If Not LoginUser.PermissionList.Contains("DeviceLogs") Then
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub
    Protected Sub btnGo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGo.Click

        ' The reload keeps the filter in the URL, so the first-load branch of Page_Load restores
        ' the selections.
        Response.Redirect("DeviceLogsillegal.aspx?FromDay=" & ddlFromDate.SelectedValue & "&ToDay=" & ddlToDate.SelectedValue & "&Month=" & ddlMonth.SelectedValue & "&Year=" & txtYear.Text)
    End Sub
    Private Sub PopulateGrid()
        Dim FromDate As String, ToDate As String

        Dim ErrMessage As String = GetDates(FromDate, ToDate)
        Dim ErrorLog As New Data.Common.ErrorObj


        ' A date error appears as a browser alert and leaves the grid unbound.
        If ErrMessage <> "" Then
            Dim strScript As String = "<script language=JavaScript> alert('" & ErrMessage & "'); </script>"
            Me.Page.RegisterStartupScript("regJSval", strScript)
            Exit Sub
        End If


        Dim dt As New DataTable
        ' The user's Location and UserId from the session go to the query with the date range.
        Manage.DeviceManagement.GetDeviceIllegalLogs(dt, "0", CType(Session("LoginUser"), Data.Admin.User).Location, CType(Session("LoginUser"), Data.Admin.User).UserId, FromDate, ToDate, ErrorLog)
        Dg_DeviceLogs1.DataSource = dt
        Dg_DeviceLogs1.DataBind()
    End Sub
    Private Function GetDates(ByRef FromDate As String, ByRef ToDate As String) As String
        Try
            FromDate = CDate(txtYear.Text & "-" & ddlMonth.SelectedValue & "-" & ddlFromDate.SelectedValue).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
            ' The end date is one day past the chosen day, for example 2024-01-31 gives
            ' 2024-02-01. A day the month lacks, such as 31 in month 04, throws and yields
            ' "Invalid Dates".
            ToDate = CDate(txtYear.Text & "-" & ddlMonth.SelectedValue & "-" & ddlToDate.SelectedValue).AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            Return "Invalid Dates"
        End Try
        ' An empty string means both dates were set.
        Return ""
    End Function
End Class
