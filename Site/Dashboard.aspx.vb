' Shows an attendance dashboard for one chosen day and location: counts of present and absent
' employees, counts of online and offline devices, and a grid of either employees or devices.
' Page_Load checks that the session and cookie tokens match, then fills the year and location
' lists on the first request. With no Query string it shows today's present list; otherwise it
' restores the date, location and view from the encoded Query. Clicks never bind grids themselves;
' they call RedirectPage, which encodes the selection and redirects back here, so
' PopolateDashboard always runs on a fresh GET. Every data call reads Session("LoginUser") as a
' Data.Admin.User.
Imports eBioServerLibrary

Partial Class Dashboard
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Both tokens must exist and be equal; otherwise the user is sent to LogOut, and the
        ' one-argument Response.Redirect ends the request there.
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' Any request that posts a non-empty hidSourceID ends here, after the token check and
        ' before the lists are filled.
        If Not Request.Form(hidSourceID.UniqueID) = "" Then
            Exit Sub
        End If

        ' The lists and grids are filled only on the first request; on a postback only the click
        ' handlers run, and they redirect.
        If IsPostBack Then Exit Sub

        ' The year string is converted to Integer so the two earlier years can be subtracted,
        ' which gives three year items, newest first.
        Dim CurrentYear As Integer = Now.ToString("yyyy")

        Dim ListItem1 As New System.Web.UI.WebControls.ListItem
        ListItem1.Text = CurrentYear
        ListItem1.Value = CurrentYear
        drpYear.Items.Add(ListItem1)

        Dim ListItem2 As New System.Web.UI.WebControls.ListItem
        ListItem2.Text = CurrentYear - 1
        ListItem2.Value = CurrentYear - 1
        drpYear.Items.Add(ListItem2)

        Dim ListItem3 As New System.Web.UI.WebControls.ListItem
        ListItem3.Text = CurrentYear - 2
        ListItem3.Value = CurrentYear - 2
        drpYear.Items.Add(ListItem3)


        Dim objErr As New Data.Common.ErrorObj
        Dim dt As New DataTable

        Manage.LocationManagement.GetLocationsByUserId(dt, CType(Session("LoginUser"), Data.Admin.User).Location, CType(Session("LoginUser"), Data.Admin.User).UserId, objErr, " asc")

        Dim dr As DataRow
        ' The "All Locations" row with Id 0 is appended after the user's locations, so it lists
        ' last but is selected by default below.
        dr = dt.NewRow()
        dr("Id") = "0"
        dr("Code") = "-- All Locations --"
        dt.Rows.Add(dr)


        If objErr.Message = "" Then
            drpLocation.DataTextField = "Code"
            drpLocation.DataValueField = "Id"
            drpLocation.DataSource = dt
            drpLocation.DataBind()
        End If

        drpLocation.SelectedValue = "0"

        If Request.QueryString("Query") Is Nothing Then
            drpYear.Items.FindByValue(Now.ToString("yyyy")).Selected = True
            ' Day and month items must carry two-digit values such as "05" to match the "dd" and
            ' "MM" formats.
            drpday.Items.FindByValue(Now.ToString("dd")).Selected = True
            drpMonth.Items.FindByValue(Now.ToString("MM")).Selected = True

            PopolateDashboard("Present")
        Else
            Dim Date1 As Date
            ' Each field decodes the same Query again, and the "Date" value, written as yyyy-MM-dd
            ' by RedirectPage, is converted implicitly to Date.
            Date1 = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Query")), "Date")
            Dim ShowType As String = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Query")), "ShowType")
            Dim Location As String = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Query")), "Location")

            drpLocation.SelectedValue = Location

            Dim YearItem As System.Web.UI.WebControls.ListItem = drpYear.Items.FindByValue(Date1.ToString("yyyy"))
            ' A year outside the three listed is simply left unselected.
            If YearItem IsNot Nothing Then YearItem.Selected = True
            drpday.Items.FindByValue(Date1.ToString("dd")).Selected = True
            drpMonth.Items.FindByValue(Date1.ToString("MM")).Selected = True

            ' ShowType comes from the URL; values other than the four handled cases leave both
            ' grids untouched.
            PopolateDashboard(ShowType)
        End If

    End Sub

    Sub PopolateDashboard(Optional ByVal ShowType As String = "Present")

        lblError.Text = ""

        Dim Date1 As Date
        Try
            ' The date is assembled from the three lists and converted implicitly. An impossible
            ' day, such as 31 in a 30-day month, throws, and this is shown as Invalid Date.
            Date1 = drpYear.SelectedItem.Value & "-" & drpMonth.SelectedItem.Value & "-" & drpday.SelectedItem.Value
        Catch ex As Exception
            lblError.Text = "Invalid Date"
            Exit Sub
        End Try

        Dim FromDate As String = Date1.ToString("yyyy-MM-dd")
        ' The range covers one whole day. For example, month 12 and day 31 give a ToDate of the
        ' first of month 01 in the next year.
        Dim ToDate As String = Date1.AddDays(1).ToString("yyyy-MM-dd")

        Dim Present As String = "0"
        Dim Absent As String = "0"
        Dim ActiveDevices As String = "0"
        Dim InActiveDevices As String = "0"

        Dim Err As New Data.Common.ErrorObj

        Manage.DashboardManagement.GetDashboard(FromDate, ToDate, drpLocation.SelectedValue, CType(Session("LoginUser"), Data.Admin.User).UserId, CType(Session("LoginUser"), Data.Admin.User).Location, Present, Absent, ActiveDevices, InActiveDevices, Err)

        If Err.Message = "" Then

            lblPresent.Text = Present
            lblAbsent.Text = Absent
            lblOnline.Text = ActiveDevices
            lblOffline.Text = InActiveDevices
        Else
            ' On failure the error text replaces the present count, while the other three labels
            ' keep their previous text.
            lblPresent.Text = Err.Message
        End If


        Dim dt As New DataTable

        ' The employee lookup filters by the date range, but the device lookup takes no dates.
        ' Both reuse Err from the counts call.
        Select Case ShowType
            Case "Present", "Absent"

                Manage.DashboardManagement.GetEmployeeByStatus(FromDate, ToDate, drpLocation.SelectedValue, CType(Session("LoginUser"), Data.Admin.User).UserId, CType(Session("LoginUser"), Data.Admin.User).Location, ShowType, dt, Err)
                lblEmployeeStatus.Text = ShowType

                EmployeesRow.Visible = True
                DevicesRow.Visible = False

                Dg_Employee.DataSource = dt
                Dg_Employee.DataBind()

            Case "Online", "Offline"

                Manage.DashboardManagement.GetDeviceByStatus(drpLocation.SelectedValue, CType(Session("LoginUser"), Data.Admin.User).UserId, CType(Session("LoginUser"), Data.Admin.User).Location, ShowType, dt, Err)
                lblDeviceStatus.Text = ShowType

                EmployeesRow.Visible = False
                DevicesRow.Visible = True

                Dg_Devices.DataSource = dt
                Dg_Devices.DataBind()
        End Select

    End Sub

    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        RedirectPage("Present")
    End Sub

    Protected Sub LinkButtonPresent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LinkButtonPresent.Click
        RedirectPage("Present")
    End Sub

    Protected Sub LinkButtonAbsent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LinkButtonAbsent.Click
        RedirectPage("Absent")
    End Sub


    Protected Sub LinkOnline_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LinkOnline.Click
        RedirectPage("Online")
    End Sub

    Protected Sub LinkButtonOffline_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LinkButtonOffline.Click
        RedirectPage("Offline")
    End Sub

    ''' <summary>
    ''' Validates the selection, then redirects to this page with the encoded Query, so the result
    ''' can be bookmarked and reloaded without a postback.
    ''' </summary>
    Sub RedirectPage(ByVal ShowType As String)
        Dim Date1 As Date
        Try
            Date1 = drpYear.SelectedItem.Value & "-" & drpMonth.SelectedItem.Value & "-" & drpday.SelectedItem.Value
        Catch ex As Exception
            lblError.Text = "Invalid Date"
            Exit Sub
        End Try

        Dim Location As String = drpLocation.SelectedValue

        ' The location is the posted drop-down value and is put into Query verbatim, so it is
        ' rejected if it has special characters or is longer than 50 characters.
        If eBioServerLibrary.Utilities.CommonFunctions.CheckSpecialCharacters(Location) = True Then
            lblError.Text = "Invalid Location"
            Exit Sub
        Else
            If Location.Length > 50 Then
                lblError.Text = "Invalid Location"
                Exit Sub
            End If

        End If

        ' The session ID travels in the Query, although Page_Load does not read it back.
        Dim Cominedstring As String = "Date=" & Date1.ToString("yyyy-MM-dd") & "&Location=" & Location & "&ShowType=" & ShowType & "&sessionid=" & Session.SessionID

        Dim EncriptedQueryString As String = eBioServerLibrary.Utilities.URLEncodeDecode.Encode(Cominedstring)
        Response.Redirect("Dashboard.aspx?Query=" & EncriptedQueryString)
    End Sub

End Class
