Imports System.Data
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master


Partial Class Attendance_ShiftSchedule
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Both the session value and the cookie must be present and equal. A missing one or a
        ' mismatch sends the user to the logout page before any other work is done.
        If (Session("AuthToken") IsNot Nothing) AndAlso (Request.Cookies("AuthToken") IsNot Nothing) Then

            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If

        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' This runs on postbacks as well as first loads, so the Edit and Delete column changes are
        ' reapplied before the grid is bound at the end of Page_Load.
        CheckPermission()

        Try
            ' A non-empty hidden source value ends the request here, so the dropdown setup and the
            ' grid binding are both skipped. The empty Catch lets the request go on if reading the
            ' form throws.
            If Request.Form(hidSourceID.UniqueID) <> "" Then Return
        Catch ex As Exception
        End Try

        If Not IsPostBack Then
            Dim objErr As ErrorObj = New ErrorObj

            Dim objLocationDt As DataTable = New DataTable
            ' The location list holds only what is returned for the logged-in user. The session
            ' entry must hold a User, or the cast fails.
            LocationManagement.GetLocationsByUserId(objLocationDt, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, objErr, " asc")

            Dim objLocDr As DataRow
            ' The extra row is appended after the query results, so "-- All Locations --" shows
            ' last in the list. Its value "0" is the default selection and is passed on to the
            ' schedule query as the location.
            objLocDr = objLocationDt.NewRow
            objLocDr.Item("Id") = "0"
            objLocDr.Item("Code") = "-- All Locations --"
            objLocationDt.Rows.Add(objLocDr)

            If objErr.Message <> "" Then
                lblError.Text = objErr.Message
            Else
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = objLocationDt
                drpLocation.DataBind()

            End If

            ' A Location from the query string is used only when it matches an existing item;
            ' otherwise "0" is selected.
            If Request.QueryString("Location") IsNot Nothing AndAlso drpLocation.Items.FindByValue(Request.QueryString("Location")) IsNot Nothing Then
                drpLocation.SelectedValue = Request.QueryString("Location")
            Else
                drpLocation.SelectedValue = "0"
            End If

            ' Year and month are kept as strings. The month is zero-padded so it matches two-digit
            ' dropdown values; for example, month 7 becomes "07".
            Dim aStrCurrentYear As String = Now.Year
            Dim aStrCurrentMonth As String = Now.Month

            If Now.Month < 10 Then aStrCurrentMonth = "0" & aStrCurrentMonth

            ' Unlike Year and Location, the Month query value is assigned below without first
            ' checking that it exists in the list.
            If Request.QueryString("Month") IsNot Nothing Then aStrCurrentMonth = Request.QueryString("Month")

            ' VB converts the string year to a number for this arithmetic. The result is six
            ' items, running from three below to two above the current year.
            ddlYears.Items.Add(New ListItem(aStrCurrentYear - 3, aStrCurrentYear - 3))
            ddlYears.Items.Add(New ListItem(aStrCurrentYear - 2, aStrCurrentYear - 2))
            ddlYears.Items.Add(New ListItem(aStrCurrentYear - 1, aStrCurrentYear - 1))
            ddlYears.Items.Add(New ListItem(aStrCurrentYear, aStrCurrentYear))
            ddlYears.Items.Add(New ListItem(aStrCurrentYear + 1, aStrCurrentYear + 1))
            ddlYears.Items.Add(New ListItem(aStrCurrentYear + 2, aStrCurrentYear + 2))

            ' A Year from the query string is accepted only if it is one of those six items.
            If Request.QueryString("Year") IsNot Nothing AndAlso ddlYears.Items.FindByValue(Request.QueryString("Year")) IsNot Nothing Then aStrCurrentYear = Request.QueryString("Year")

            ddlYears.SelectedValue = aStrCurrentYear

            ddlMonth.SelectedValue = aStrCurrentMonth
            ' Days 29–31 are first shown and labelled, then hidden according to the month's
            ' length. This restores them when a short month is followed by a long one.
            Day31.Visible = True
            Day30.Visible = True
            Day30.Visible = True
            txt_Day31.Visible = True
            td_Day31.InnerHtml = "31"
            txt_Day30.Visible = True
            td_Day30.InnerHtml = "30"
            txt_Day29.Visible = True
            td_Day29.InnerHtml = "29"

            ' DaysInMonth, given the selected strings converted to integers, decides how many of
            ' the last three columns stay. A 28-day February fails none of the three checks'
            ' conditions for staying, so 29, 30 and 31 are all hidden. A 30-day month hides only
            ' 31.
            If DateTime.DaysInMonth(ddlYears.SelectedValue, ddlMonth.SelectedValue) < 31 Then
                Day31.Visible = False
                txt_Day31.Visible = False
                td_Day31.InnerHtml = ""
            End If

            If DateTime.DaysInMonth(ddlYears.SelectedValue, ddlMonth.SelectedValue) < 30 Then
                Day30.Visible = False
                txt_Day30.Visible = False
                td_Day30.InnerHtml = ""
            End If

            If DateTime.DaysInMonth(ddlYears.SelectedValue, ddlMonth.SelectedValue) < 29 Then
                Day29.Visible = False
                txt_Day29.Visible = False
                td_Day29.InnerHtml = ""
            End If

        End If

        ' The grid is rebound on every request that was not stopped by the early return, including
        ' postbacks that change the filters.
        PopulateDatagrid()

    End Sub

    ''' <summary>
    ''' Without ViewShiftSchedule, the user is redirected away. Without EditShiftSchedule, the first
    ''' column headed "Edit" is hidden. For every permitted viewer, the remaining "Edit" or "Delete"
    ''' headers are then blanked, and those columns stay visible.
    ''' </summary>
    Sub CheckPermission()
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("ViewShiftSchedule") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            If Not CType(Session("LoginUser"), User).PermissionList.Contains("EditShiftSchedule") Then
                Dim i = 0
                ' Exit While stops at the first match, so only one "Edit" column is hidden.
                While i < Dg_Shifts.Columns.Count
                    If Dg_Shifts.Columns.Item(i).HeaderText = "Edit" Then
                        Dg_Shifts.Columns.Item(i).HeaderText = ""
                        Dg_Shifts.Columns.Item(i).Visible = False
                        Exit While
                    End If
                    i += 1
                End While
            End If

            Dim j = 0
            While j < Dg_Shifts.Columns.Count
                If Dg_Shifts.Columns.Item(j).HeaderText = "Delete" Or Dg_Shifts.Columns.Item(j).HeaderText = "Edit" Then
                    Dg_Shifts.Columns.Item(j).HeaderText = ""
                End If
                j += 1
            End While

        End If

    End Sub

    ''' <summary>
    ''' Loads the schedule for the selected location, month and year, scoped to the user's location
    ''' and id. Single quotes are removed from the month and year before the call.
    ''' </summary>
    Private Sub PopulateDatagrid()
        Dim objErr As ErrorObj = New ErrorObj

        Dim dView As DataView = New DataView()
        ShiftManagement.GetShiftSchedule(dView, drpLocation.SelectedValue, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, ddlMonth.SelectedValue.Replace("'", ""), ddlYears.SelectedValue.Replace("'", ""), objErr, " asc")

        ' When no table is returned or an error message is set, nothing is bound and the grid
        ' keeps its previous data. ToTable gives the grid a table built from the view's rows.
        If Not dView.Table Is Nothing Then
            If objErr.Message <> "" Then
                Return
            Else
                Dg_Shifts.DataSource = dView.ToTable
                Dg_Shifts.DataBind()
            End If
        End If

    End Sub

    ''' <summary>
    ''' This is the grid's insert handler. The record's "Error" field carries every outcome,
    ''' including the permission refusal, a failure message or the success text.
    ''' </summary>
    Public Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("EditShiftSchedule") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        AddOrUpdateShiftDetails(e)
    End Sub

    ''' <summary>
    ''' Builds one ShiftSchedule for the employee id held in the hidden field and the first day of
    ''' the selected month. For example, month "03" of year Y gives "Y-03-01".
    ''' </summary>
    Public Sub AddOrUpdateShiftDetails(ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim objShiftSchedule As ShiftSchedule = New ShiftSchedule
        Dim strAction As String

        Dim objError As ErrorObj = New ErrorObj
        objShiftSchedule.EmployeeId = Hdn_Id.Value
        objShiftSchedule.ShiftDate = ddlYears.SelectedValue & "-" & ddlMonth.SelectedValue & "-01"

        ' Each day's text has its single quotes removed. Days 29–31 are read even when their boxes
        ' were hidden for a shorter month.
        objShiftSchedule.Day1 = txt_Day1.Text.Replace("'", "")
        objShiftSchedule.Day2 = txt_Day2.Text.Replace("'", "")
        objShiftSchedule.Day3 = txt_Day3.Text.Replace("'", "")
        objShiftSchedule.Day4 = txt_Day4.Text.Replace("'", "")
        objShiftSchedule.Day5 = txt_Day5.Text.Replace("'", "")
        objShiftSchedule.Day6 = txt_Day6.Text.Replace("'", "")
        objShiftSchedule.Day7 = txt_Day7.Text.Replace("'", "")
        objShiftSchedule.Day8 = txt_Day8.Text.Replace("'", "")
        objShiftSchedule.Day9 = txt_Day9.Text.Replace("'", "")
        objShiftSchedule.Day10 = txt_Day10.Text.Replace("'", "")
        objShiftSchedule.Day11 = txt_Day11.Text.Replace("'", "")
        objShiftSchedule.Day12 = txt_Day12.Text.Replace("'", "")
        objShiftSchedule.Day13 = txt_Day13.Text.Replace("'", "")
        objShiftSchedule.Day14 = txt_Day14.Text.Replace("'", "")
        objShiftSchedule.Day15 = txt_Day15.Text.Replace("'", "")
        objShiftSchedule.Day16 = txt_Day16.Text.Replace("'", "")
        objShiftSchedule.Day17 = txt_Day17.Text.Replace("'", "")
        objShiftSchedule.Day18 = txt_Day18.Text.Replace("'", "")
        objShiftSchedule.Day19 = txt_Day19.Text.Replace("'", "")
        objShiftSchedule.Day20 = txt_Day20.Text.Replace("'", "")
        objShiftSchedule.Day21 = txt_Day21.Text.Replace("'", "")
        objShiftSchedule.Day22 = txt_Day22.Text.Replace("'", "")
        objShiftSchedule.Day23 = txt_Day23.Text.Replace("'", "")
        objShiftSchedule.Day24 = txt_Day24.Text.Replace("'", "")
        objShiftSchedule.Day25 = txt_Day25.Text.Replace("'", "")
        objShiftSchedule.Day26 = txt_Day26.Text.Replace("'", "")
        objShiftSchedule.Day27 = txt_Day27.Text.Replace("'", "")
        objShiftSchedule.Day28 = txt_Day28.Text.Replace("'", "")
        objShiftSchedule.Day29 = txt_Day29.Text.Replace("'", "")
        objShiftSchedule.Day30 = txt_Day30.Text.Replace("'", "")
        objShiftSchedule.Day31 = txt_Day31.Text.Replace("'", "")

        ' Every call reports "Updated", since the insert handler also saves through the update
        ' call below.
        strAction = "Updated"
        'last parameter set to false not to commit the trans inside sp
        ShiftManagement.UpdateShiftSchedule(objShiftSchedule, objError, False)

        ' A returned error message replaces the success text and ends the method.
        If objError.Message <> "" Then
            e.Record("Error") = objError.Message
            Exit Sub
        Else
            e.Record("Error") = "Shifts " & strAction & " Successfully."
        End If

    End Sub

    ''' <summary>
    ''' Reset reloads the page with the current selections in the query string. On that fresh load,
    ''' the first-load branch of Page_Load rebuilds the dropdowns and day columns from those values.
    ''' </summary>
    Protected Sub btlReset_Click(sender As Object, e As EventArgs) Handles btlReset.Click
        Response.Redirect("ShiftSchedule.aspx?Month=" & ddlMonth.SelectedValue & "&Year=" & ddlYears.SelectedValue & "&Location=" & drpLocation.SelectedValue)
    End Sub

End Class
