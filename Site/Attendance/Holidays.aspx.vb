Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Class Attendance_Holidays
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The request continues only when the session and the cookie both hold an "AuthToken" and
        ' the two values are equal. Otherwise the user is sent to the logout page, and
        ' Response.Redirect ends the response there.
        If Session("AuthToken") Is Nothing OrElse Request.Cookies("AuthToken") Is Nothing OrElse Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then Response.Redirect("~/LogOut.aspx")
        ' Permissions are checked on every load, postbacks included, before any binding happens,
        ' so the Edit and Delete columns are hidden before the grid is filled.
        CheckPermission()

        ' When the posted form carries a non-empty value for hidSourceID, the rest of the load is
        ' skipped, grid rebinding included. Any exception raised while reading that value is
        ' swallowed, and loading carries on.
        Try
            If Request.Form(hidSourceID.UniqueID) <> "" Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If Not IsPostBack Then

            Dim Dim_Error As New eBioServerLibrary.Data.Common.ErrorObj
            Dim lDt_Locations As DataTable
            lDt_Locations = New DataTable
            'Get Locations
            Call eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(lDt_Locations, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CStr(CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId), Dim_Error, " asc")
            ' A pseudo-location with Id "0" and the text "-- All Locations --" is appended after
            ' the fetched rows. Both location dropdowns bind the same table, so both offer this
            ' entry.
            Dim Row As DataRow
            Row = lDt_Locations.NewRow
            Row("Id") = "0"
            Row("Code") = "-- All Locations --"
            lDt_Locations.Rows.Add(Row)
            If Dim_Error.Message = "" Then
                drpBaseLocation.DataTextField = "Code"
                drpBaseLocation.DataValueField = "Id"
                drpBaseLocation.DataSource = lDt_Locations
                drpBaseLocation.DataBind()
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"

                drpLocation.DataSource = lDt_Locations
                drpLocation.DataBind()
            Else
                lblError.Text = Dim_Error.Message
            End If

            ' The base location dropdown, used when saving, always starts on the "All Locations"
            ' entry.
            drpBaseLocation.SelectedValue = "0"

            ' A Location value in the query string is used only if it matches an item in the list.
            ' Otherwise the filter falls back to "0".
            If Not Request.QueryString("Location") Is Nothing AndAlso drpLocation.Items.FindByValue(Request.QueryString("Location")) IsNot Nothing Then
                drpLocation.SelectedValue = Request.QueryString("Location")
            Else
                drpLocation.SelectedValue = "0"
            End If

            ' Both year lists cover six years around the current year Y, running from Y-3 to Y+2.
            ' Each item uses the year as both its text and its value.
            Dim Cyear As Integer = Now.Year
            ddlYears.Items.Add(New ListItem(Cyear - 3, Cyear - 3))
            ddlYears.Items.Add(New ListItem(Cyear - 2, Cyear - 2))
            ddlYears.Items.Add(New ListItem(Cyear - 1, Cyear - 1))
            ddlYears.Items.Add(New ListItem(Cyear, Cyear))
            ddlYears.Items.Add(New ListItem(Cyear + 1, Cyear + 1))
            ddlYears.Items.Add(New ListItem(Cyear + 2, Cyear + 2))


            drpYear.Items.Add(New ListItem(Cyear - 3, Cyear - 3))
            drpYear.Items.Add(New ListItem(Cyear - 2, Cyear - 2))
            drpYear.Items.Add(New ListItem(Cyear - 1, Cyear - 1))
            drpYear.Items.Add(New ListItem(Cyear, Cyear))
            drpYear.Items.Add(New ListItem(Cyear + 1, Cyear + 1))
            drpYear.Items.Add(New ListItem(Cyear + 2, Cyear + 2))
            ' A Year value in the query string is accepted only if it is already one of the six
            ' listed years. Either way, both lists then select the same year.
            If Not Request.QueryString("Year") Is Nothing AndAlso ddlYears.Items.FindByValue(Request.QueryString("Year")) IsNot Nothing Then
                Cyear = CInt(Request.QueryString("Year"))
            End If
            drpYear.SelectedValue = Cyear
            ddlYears.SelectedValue = Cyear
        End If
        ' The grid is rebound on every load, so it always reflects the current location and year
        ' filters.
        PopulateDatagrid()

    End Sub

    Sub CheckPermission()
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ViewHolidays") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditHolidays") Then
                ' Each loop finds a column by its header text and hides only the first match. That
                ' is why the header blanking at the end must run last: blanking first would stop
                ' these loops from finding the columns.
                For Count As Integer = 0 To Dg_Holidays.Columns.Count - 1
                    If Dg_Holidays.Columns(Count).HeaderText = "Edit" Then
                        Dg_Holidays.Columns(Count).HeaderText = ""
                        Dg_Holidays.Columns(Count).Visible = False
                        Exit For
                    End If
                Next
            End If
            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteHolidays") Then
                For Count As Integer = 0 To Dg_Holidays.Columns.Count - 1
                    If Dg_Holidays.Columns(Count).HeaderText = "Delete" Then
                        Dg_Holidays.Columns(Count).HeaderText = ""
                        Dg_Holidays.Columns(Count).Visible = False
                        Exit For
                    End If
                Next
            End If
            For Count As Integer = 0 To Dg_Holidays.Columns.Count - 1
                If Dg_Holidays.Columns(Count).HeaderText = "Delete" Or Dg_Holidays.Columns(Count).HeaderText = "Edit" Then
                    Dg_Holidays.Columns(Count).HeaderText = ""
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Holidays are fetched for the location and year chosen in the filter lists, along with the
    ''' user's location and id, and apostrophes are stripped from the year. If no table comes back
    ''' or an error message is set, the grid is left unbound and no error is shown. ToTable binds a
    ''' new DataTable that holds the view's rows in view order.
    ''' </summary>
    Private Sub PopulateDatagrid()
        Dim Dim_Error As New eBioServerLibrary.Data.Common.ErrorObj
        Dim DtHolidays As DataView
        DtHolidays = New DataView
        Call eBioServerLibrary.Manage.HolidayManagement.GetHolidays(DtHolidays, drpLocation.SelectedValue, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CStr(CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId), ddlYears.SelectedValue.Replace("'", ""), Dim_Error, " asc")
        If DtHolidays.Table Is Nothing Then
            Exit Sub
        End If
        If (Dim_Error.Message <> "") Then
            Exit Sub
        End If
        Dg_Holidays.DataSource = DtHolidays.ToTable()
        Dg_Holidays.DataBind()
    End Sub

    Public Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        AddOrUpdateHolidayDetails(e)
    End Sub
    Public Sub AddOrUpdateHolidayDetails(ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim lObj_Holiday As New eBioServerLibrary.Data.Master.Holiday
        Dim Dim_ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
        Dim lStr_text As String
        ' Inserts also require the "EditHolidays" permission.
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditHolidays") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If

        ' Every field is read from the page's controls, not from e.Record. The record is used only
        ' to send a message back through its "Error" field.
        lObj_Holiday.Id = Hdn_Id.Value()
        lObj_Holiday.Name = Trim(txt_Name.Text).Replace("'", "")
        lObj_Holiday.LocationId = drpBaseLocation.SelectedValue
        ' The date is built as a year-month-day string from the dropdown values. For example, Y,
        ' "3" and "15" give "Y-3-15".
        lObj_Holiday.HolidayDate = drpYear.SelectedValue & "-" & drpMonth.SelectedValue & "-" & drpDay.SelectedValue
        ' A user tied to a location cannot save a holiday to the "All Locations" entry ("0").
        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location <> "" Then
            If lObj_Holiday.LocationId = "0" Then
                e.Record("Error") = "No Permission."
                Exit Sub
            End If
        End If
        lStr_text = "Updated"
        ' An Id of 0 means a new holiday, so the message says "Added"; any other Id means
        ' "Updated".
        If lObj_Holiday.Id = 0 Then
            lStr_text = "Added"
        End If

        ' The library reports failure through ErrorObj.Message. A non-empty message is returned to
        ' the grid in place of the success text.
        Call eBioServerLibrary.Manage.HolidayManagement.AddUpdateHoliday(lObj_Holiday, Dim_ErrorObj)
        If (Dim_ErrorObj.Message <> "") Then
            e.Record("Error") = Dim_ErrorObj.Message
            Exit Sub
        End If
        e.Record("Error") = "Holiday " & lStr_text & " Successfully."
    End Sub
    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim Dim_ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
        Dim lInt_HolidayId As Integer
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteHolidays") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        ' The hidden field's string value is converted to an Integer, so a non-numeric value
        ' throws here. The user's location is passed to the delete call along with the id.
        lInt_HolidayId = Hdn_Id.Value
        Call eBioServerLibrary.Manage.HolidayManagement.DeleteHoliday(lInt_HolidayId, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, Dim_ErrorObj)
        If (Dim_ErrorObj.Message <> "") Then
            e.Record("Error") = Dim_ErrorObj.Message
            Exit Sub
        End If
        e.Record("Error") = "Holiday Deleted Successfully. "
    End Sub

    Protected Sub btlReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btlReset.Click
        ' The page reloads with the current location and year in the query string. Page_Load
        ' reselects them if they match list items, while every other control returns to its
        ' default.
        Response.Redirect("Holidays.aspx?Location=" & drpLocation.SelectedValue & "&Year=" & ddlYears.SelectedValue)
    End Sub
End Class
