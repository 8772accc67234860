' Lists visitor logs for a chosen location and a day range within one month. The page needs a
' session AuthToken that matches the cookie and the VisitorLogs permission. On a first request,
' the location list and date filters are filled with defaults, and any query parameters then
' override them. The Go button requests the page again with the filters in the query string, so
' that path rebuilds the state. PopulateGrid turns the filters into a date range and binds the
' grid.
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage

Partial Class Visitor_VisitorLogs
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Each failed check redirects to LogOut, and Response.Redirect ends the response, so the
        ' code below never runs for that request.
        If Not (Session("AuthToken") Is Nothing) Then
            If Not (Request.Cookies("AuthToken") Is Nothing) Then
                If Not (Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value)) Then
                    Response.Redirect("~/LogOut.aspx")
                End If
            Else
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        CheckPermission()

        If Not Page.IsPostBack Then
            Dim ds As DataTable
            Dim ErrObj As New ErrorObj
            ds = New DataTable
            LocationManagement.GetLocationsByUserId(ds, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, ErrObj, " asc")
            Dim dr As DataRow
            ' The row with Id 0 is added after the user's locations as the all-locations choice.
            ' It is added even when the lookup fails, but the list is bound only when
            ' ErrObj.Message is empty.
            dr = ds.NewRow()
            dr("Id") = "0"
            dr("Code") = "-- All Locations --"
            ds.Rows.Add(dr)
            If ErrObj.Message <> "" Then
            Else
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = ds
                drpLocation.DataBind()
            End If
            ' By default the range runs from the literal day "01" to today, in the current month
            ' and year.
            ddlToDate.SelectedValue = Now.ToString("dd", System.Globalization.CultureInfo.InvariantCulture)
            ddlFromDate.SelectedValue = Now.ToString("01", System.Globalization.CultureInfo.InvariantCulture)
            ddlMonth.SelectedValue = Now.ToString("MM", System.Globalization.CultureInfo.InvariantCulture)
            txtYear.Text = Now.ToString("yyyy", System.Globalization.CultureInfo.InvariantCulture)
            If Not (Request.QueryString("FromDay") Is Nothing) Then
                ddlFromDate.SelectedValue = Request.QueryString("FromDay")
            End If
            If Not (Request.QueryString("ToDay") Is Nothing) Then
                ddlToDate.SelectedValue = Request.QueryString("ToDay")
            End If
            If Not (Request.QueryString("Month") Is Nothing) Then
                ddlMonth.SelectedValue = Request.QueryString("Month")
            End If
            If Not (Request.QueryString("Year") Is Nothing) Then
                txtYear.Text = Request.QueryString("Year")
            End If
            ' Only Location is checked against the bound items, and a missing or unknown value
            ' falls back to 0.
            If Not (Request.QueryString("Location") Is Nothing) AndAlso Not (drpLocation.Items.FindByValue(Request.QueryString("Location")) Is Nothing) Then
                drpLocation.SelectedValue = Request.QueryString("Location")
            Else
                drpLocation.SelectedValue = "0"
            End If
        Else
            Try
                ' On postback, a non-empty hidSourceID form value ends the load before the grid is
                ' rebound. Any exception while reading it is swallowed, and the grid is then
                ' populated.
                If Request.Form(hidSourceID.UniqueID) <> "" Then
                    Exit Sub
                End If

            Catch ex As Exception

            End Try
        End If
        PopulateGrid()

    End Sub
    Public Sub CheckPermission()
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("VisitorLogs") Then
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub
    Protected Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        ' The filters go into the query string so that the non-postback branch of Page_Load can
        ' restore them.
        Response.Redirect("VisitorLogs.aspx?Location=" + drpLocation.SelectedValue + "&FromDay=" + ddlFromDate.SelectedValue + "&ToDay=" + ddlToDate.SelectedValue + "&Month=" + ddlMonth.SelectedValue + "&Year=" + txtYear.Text)
    End Sub
    Private Sub PopulateGrid()
        Dim fromdate As String
        Dim todate As String
        Dim fromDT As String
        Dim toDT As String
        Dim ErrObj As ErrorObj
        ' GetDates returns an empty string on success and fills fromDT and toDT through ByRef.
        fromdate = GetDates(fromDT, toDT)
        ErrObj = New ErrorObj
        If fromdate <> "" Then
            ' A bad date shows an alert and skips the query, so the grid keeps its previous
            ' contents.
            Dim msg As String = "<script language=JavaScript> alert('" & fromdate & "'); </script>"
            Page.RegisterStartupScript("regJSval", msg)
            Exit Sub
        End If

        Dim ds As New DataTable
        VisitorLogsManagement.GetVisitorLogs(ds, drpLocation.SelectedValue, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, fromDT, toDT, "", ErrObj)
        Dg_List.DataSource = ds
        Dg_List.DataBind()
        ' The grid is bound before the error check. Both alerts use the key regJSval.
        If ErrObj.Message <> "" Then
            Dim errMsg As String = "<script language=JavaScript> alert('Unable to load visitor logs.'); </script>"
            Page.RegisterStartupScript("regJSval", errMsg)
        End If
    End Sub
    ''' <summary>
    ''' Each date string is built as year-month-day, parsed with CDate and rewritten as yyyy-MM-dd.
    ''' ToDate is one day past the chosen to-day, so to-day 31 in month 01 becomes day 01 of month
    ''' 02. A day that doesn't exist in the month, or a non-numeric year, makes CDate throw, and the
    ''' function returns "Invalid Dates".
    ''' </summary>
    Private Function GetDates(ByRef FromDate As String, ByRef ToDate As String) As String
        Try
            FromDate = CDate(txtYear.Text + "-" + ddlMonth.SelectedValue + "-" + ddlFromDate.SelectedValue).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
            ToDate = CDate(txtYear.Text + "-" + ddlMonth.SelectedValue + "-" + ddlToDate.SelectedValue).AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            Return "Invalid Dates"
        End Try
        Return ""
    End Function

End Class
