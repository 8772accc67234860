Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Manage

Partial Class Manage_DeviceOPLogs
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The token check here is the same as on the other manage pages: a missing or mismatched
        ' AuthToken cookie or session value redirects to LogOut.aspx.
        If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        'Check Permissions
        CheckPermission()

        ' On the first load the From and To days default to today and the month and year to the
        ' current ones; query string values from btnGo then override them.
        If Not IsPostBack Then

            ' "dd" gives a zero-padded day such as "05", so the dropdown item values must match
            ' that form or SelectedValue will not find them.
            ddlToDate.SelectedValue = Now.ToString("dd", System.Globalization.CultureInfo.InvariantCulture)
            ddlFromDate.SelectedValue = Now.ToString("dd", System.Globalization.CultureInfo.InvariantCulture)
            ddlMonth.SelectedValue = Now.ToString("MM", System.Globalization.CultureInfo.InvariantCulture)
            txtYear.Text = Now.ToString("yyyy", System.Globalization.CultureInfo.InvariantCulture)

            If Not Request.QueryString("FromDay") Is Nothing Then
                ddlFromDate.SelectedValue = Request.QueryString("FromDay")
            End If

            If Not Request.QueryString("ToDay") Is Nothing Then
                ddlToDate.SelectedValue = Request.QueryString("ToDay")
            End If

            If Not Request.QueryString("Month") Is Nothing Then
                ddlMonth.SelectedValue = Request.QueryString("Month")
            End If

            If Not Request.QueryString("Year") Is Nothing Then
                txtYear.Text = Request.QueryString("Year")
            End If

        Else
            ' On postback, a non-empty posted hidSourceID value skips reloading the grid. Any
            ' exception while reading it is swallowed and the grid is reloaded.
            Try
                If Request.Form(hidSourceID.UniqueID) <> "" Then
                    Exit Sub
                End If
            Catch ex As Exception

            End Try
        End If

        PopulateGrid()
    End Sub

    Public Sub CheckPermission()
        'Check Permissions
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeviceOPLogs") Then
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub

    ''' <summary>
    ''' Redirects with the selections in the query string, so the filter is applied on a fresh first
    ''' load through the branch above.
    ''' </summary>
    Protected Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        Response.Redirect("DeviceOPLogs.aspx?FromDay=" & ddlFromDate.SelectedValue & "&ToDay=" & ddlToDate.SelectedValue & "&Month=" & ddlMonth.SelectedValue & "&Year=" & txtYear.Text)
    End Sub

    ''' <summary>
    ''' Builds the date range first; if the dates are invalid, an alert is shown and the grid is not
    ''' bound.
    ''' </summary>
    Private Sub PopulateGrid()
        Dim FromDate As String
        Dim ToDate As String
        Dim Msg As String = GetDates(FromDate, ToDate)
        Dim Err As New ErrorObj()
        If Msg <> "" Then
            Msg = "<script language=JavaScript> alert('" & Msg & "'); </script>"
            Page.RegisterStartupScript("regJSval", Msg)
            Exit Sub
        End If

        Dim ObjDT As New DataTable


        ' The logged-in user's location and user id narrow the logs, and both dates are passed as
        ' yyyy-MM-dd strings.
        DeviceManagement.GetDeviceOPLogs(ObjDT, "0", CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, FromDate, ToDate, Err)


        Dg_DeviceLogs1.DataSource = ObjDT
        Dg_DeviceLogs1.DataBind()
    End Sub

    ''' <summary>
    ''' Combines year, month and the two days into dates. ToDate is one day after the chosen To day,
    ''' giving an exclusive upper bound: To day 31 in month 12 yields day 01 of month 01 of the next
    ''' year.
    ''' </summary>
    Private Function GetDates(ByRef FromDate As String, ByRef ToDate As String) As String
        Try
            FromDate = (CDate(txtYear.Text & "-" & ddlMonth.SelectedValue & "-" & ddlFromDate.SelectedValue).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture))
            ToDate = (CDate(txtYear.Text & "-" & ddlMonth.SelectedValue & "-" & ddlToDate.SelectedValue)).AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            ' Any unparseable combination, such as day 30 in month 02, ends up here.
            Return "Invalid Dates"
        End Try
        Return ""
    End Function

End Class
