Imports System.Data
Imports eBioServerLibrary
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Collections.Generic
Imports System.Linq
Imports System.Web.Services

Partial Class Attendance_ODs
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Checks the session token against the matching cookie, applies permission rules, and on a
    ''' first load fills the location list, the three year lists and the hidden date fields from the
    ''' query string. It then rebinds the grid on every request that gets past the hidSourceID
    ''' check.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Both the session value and the cookie must be present, and the check below requires them
        ' to be equal; failing either sends the user to the logout page.
        If Not ((Not Session("AuthToken") Is Nothing) AndAlso (Not Request.Cookies("AuthToken") Is Nothing)) Then
            Response.Redirect("~/LogOut.aspx")
        Else
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        End If
        ' This runs on postbacks too, so the Edit and Delete columns are hidden again before any
        ' binding happens.
        CheckPermission()

        Try
            ' A non-empty hidSourceID field ends the request here, with no dropdown setup and no
            ' grid binding; an exception while reading the form is ignored and loading continues.
            If Not Request.Form(hidSourceID.UniqueID) = "" Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If Not IsPostBack Then
            Dim Err As New eBioServerLibrary.Data.Common.ErrorObj
            Dim tmpTable As New DataTable
            Dim intCurYear As Integer
            Dim strCurDay, strCurMonth As String

            ' A made-up row with Id "0" and Code "-- All Locations --" is added after the user's
            ' locations, so it is listed last and serves as the default selection.
            Manage.LocationManagement.GetLocationsByUserId(tmpTable, CType(Session("LoginUser"), Data.Admin.User).Location, CType(Session("LoginUser"), Data.Admin.User).UserId, Err, " asc")
            Dim newRowLocations As DataRow = tmpTable.NewRow()
            newRowLocations("Id") = "0"
            newRowLocations("Code") = "-- All Locations --"
            tmpTable.Rows.Add(newRowLocations)
            ' The location dropdown is bound only when the lookup reported no error; otherwise the
            ' message is shown in lblError instead.
            If Not Err.Message = "" Then
                lblError.Text = Err.Message
            Else
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"

                drpLocation.DataSource = tmpTable
                drpLocation.DataBind()
            End If

            ' A Location query value is used only when it matches a bound item; otherwise "0" (all
            ' locations) is selected.
            If Request.QueryString("Location") Is Nothing OrElse drpLocation.Items.FindByValue(Request.QueryString("Location")) Is Nothing Then
                drpLocation.SelectedValue = "0"

            Else
                drpLocation.SelectedValue = Request.QueryString("Location")
            End If


            ' Month and day are padded to two characters, so month 3 becomes "03" and day 9
            ' becomes "09", before they go into the hidden fields.
            intCurYear = Now.Year
            strCurMonth = Now.Month
            If Now.Month < 10 Then strCurMonth = "0" + strCurMonth
            strCurDay = Now.Day
            If Now.Day < 10 Then strCurDay = "0" + strCurDay


            ' Each of the three year lists gets the same six entries: for a current year Y, that
            ' is Y-3 through Y+2, with text equal to value.
            ddlYears.Items.Add(New ListItem(intCurYear - 3, intCurYear - 3))
            ddlYears.Items.Add(New ListItem(intCurYear - 2, intCurYear - 2))
            ddlYears.Items.Add(New ListItem(intCurYear - 1, intCurYear - 1))
            ddlYears.Items.Add(New ListItem(intCurYear, intCurYear))
            ddlYears.Items.Add(New ListItem(intCurYear + 1, intCurYear + 1))
            ddlYears.Items.Add(New ListItem(intCurYear + 2, intCurYear + 2))

            drpFYear.Items.Add(New ListItem(intCurYear - 3, intCurYear - 3))
            drpFYear.Items.Add(New ListItem(intCurYear - 2, intCurYear - 2))
            drpFYear.Items.Add(New ListItem(intCurYear - 1, intCurYear - 1))
            drpFYear.Items.Add(New ListItem(intCurYear, intCurYear))
            drpFYear.Items.Add(New ListItem(intCurYear + 1, intCurYear + 1))
            drpFYear.Items.Add(New ListItem(intCurYear + 2, intCurYear + 2))

            drpAYear.Items.Add(New ListItem(intCurYear - 3, intCurYear - 3))
            drpAYear.Items.Add(New ListItem(intCurYear - 2, intCurYear - 2))
            drpAYear.Items.Add(New ListItem(intCurYear - 1, intCurYear - 1))
            drpAYear.Items.Add(New ListItem(intCurYear, intCurYear))
            drpAYear.Items.Add(New ListItem(intCurYear + 1, intCurYear + 1))
            drpAYear.Items.Add(New ListItem(intCurYear + 2, intCurYear + 2))

            ' A Year query value replaces the default only if it is one of the six listed years,
            ' and it then becomes the selection for all three year lists. The Status value is
            ' applied without a matching check.
            If Not Request.QueryString("Year") Is Nothing AndAlso ddlYears.Items.FindByValue(Request.QueryString("Year")) IsNot Nothing Then
                intCurYear = Request.QueryString("Year")
            End If
            If Not Request.QueryString("Status") Is Nothing Then

                ddlStatus.SelectedValue = Request.QueryString("Status")
            End If
            drpFYear.SelectedValue = intCurYear
            drpAYear.SelectedValue = intCurYear

            ddlYears.SelectedValue = intCurYear

            Hdn_Day.Value = strCurDay
            Hdn_Month.Value = strCurMonth

            ' Hdn_Year always holds the real current year, even when a Year query value changed
            ' the list selections.
            Hdn_Year.Value = Now.Year
        End If

        PopulateDatagrid()
    End Sub
    ''' <summary>
    ''' Users without the view permission are redirected. Without the edit or delete permission, the
    ''' first grid column with that header text is hidden. The final loop clears the "Edit" and
    ''' "Delete" header texts on every column.
    ''' </summary>
    Sub CheckPermission()
        If Not (CType(Session("LoginUser"), Data.Admin.User).PermissionList.Contains("ViewOutDutyRocords")) Then
            Response.Redirect("~/UserPermissions.aspx")
            Exit Sub
        End If
        If Not (CType(Session("LoginUser"), Data.Admin.User).PermissionList.Contains("EditOutDutyRocords")) Then
            For i As Integer = 0 To Dg_List.Columns.Count - 1

                If Dg_List.Columns.Item(i).HeaderText = "Edit" Then

                    Dg_List.Columns.Item(i).HeaderText = ""
                    Dg_List.Columns.Item(i).Visible = False
                    Exit For
                End If
            Next
        End If

        If Not (CType(Session("LoginUser"), Data.Admin.User).PermissionList.Contains("DeleteOutDutyRocords")) Then
            For i As Integer = 0 To Dg_List.Columns.Count - 1

                If Dg_List.Columns.Item(i).HeaderText = "Delete" Then

                    Dg_List.Columns.Item(i).HeaderText = ""
                    Dg_List.Columns.Item(i).Visible = False
                    Exit For
                End If
            Next

        End If
        For i As Integer = 0 To Dg_List.Columns.Count - 1

            ' This clearing must come after the permission loops, because they find the columns by
            ' these same header texts.
            If Dg_List.Columns.Item(i).HeaderText = "Delete" Or Dg_List.Columns.Item(i).HeaderText = "Edit" Then

                Dg_List.Columns.Item(i).HeaderText = ""

            End If
        Next

    End Sub

    ''' <summary>
    ''' Fetches out-duty records filtered by the chosen location, the user's location and id, the
    ''' year and the status (single quotes stripped), then binds a table copy of the view. With no
    ''' table or a non-empty error message, nothing is bound.
    ''' </summary>
    Private Sub PopulateDatagrid()
        Dim Err As New eBioServerLibrary.Data.Common.ErrorObj
        Dim dvOutDuties As DataView

        dvOutDuties = New DataView

        eBioServerLibrary.Manage.OutDutyManagement.GetOutDuties(dvOutDuties, drpLocation.SelectedValue, CType(Session("LoginUser"), Data.Admin.User).Location, CType(Session("LoginUser"), Data.Admin.User).UserId, ddlYears.SelectedValue.Replace("'", ""), ddlStatus.SelectedValue.Replace("'", ""), Err, " asc")
        If Not dvOutDuties.Table Is Nothing Then
            If Not Err.Message = "" Then
                Exit Sub
            Else
                Dg_List.DataSource = dvOutDuties.ToTable
                Dg_List.DataBind()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts go through the same routine as edits; a hidden Id of 0 is what makes it an add.
    ''' </summary>
    Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        AddOrUpdateOutDutyDetails(e)
    End Sub
    ''' <summary>
    ''' Builds an OutDuty from the edit form. Dates are joined as year-month-day from the dropdown
    ''' values, for example "2024", "05" and "09" give "2024-05-09". The employee code keeps only
    ''' the text before the first colon of the "code:name" string. Every outcome, success included,
    ''' goes back through e.Record("Error").
    ''' </summary>
    Sub AddOrUpdateOutDutyDetails(ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim Err As New eBioServerLibrary.Data.Common.ErrorObj
        Dim objOutDuty As New eBioServerLibrary.Data.Master.OutDuty
        Dim strStatus As String

        objOutDuty.Id = Hdn_Id.Value

        objOutDuty.OutDutyDate = drpFYear.SelectedValue + "-" + drpFMonth.SelectedValue + "-" + drpFDay.SelectedValue

        objOutDuty.EmployeeCode = txt_EmployeeCode.Text.Replace("'", "").Split(":")(0)
        objOutDuty.Status = drpStatus.SelectedValue.Replace("'", "")
        objOutDuty.Duration = txt_Duration.Text.Replace("'", "")
        objOutDuty.ApprovedByCode = txt_ApproverCode.Text.Replace("'", "")
        objOutDuty.ApprovedDate = drpAYear.SelectedValue + "-" + drpAMonth.SelectedValue + "-" + drpADay.SelectedValue

        objOutDuty.Remarks = txt_Remarks.Text.Replace("'", "")
        strStatus = "Updated"
        ' An Id of 0 marks a new record, which changes only the wording of the success message.
        If objOutDuty.Id = 0 Then
            strStatus = "Added"
        End If
        ' The edit permission is checked only after the object is built, and it applies to both
        ' adds and updates.
        If Not (CType(Session("LoginUser"), Data.Admin.User).PermissionList.Contains("EditOutDutyRocords")) Then
            e.Record("Error") = "You do not have permission to edit out duty records."
            Exit Sub
        End If
        eBioServerLibrary.Manage.OutDutyManagement.AddUpdateOutDuty(objOutDuty, CType(Session("LoginUser"), Data.Admin.User).Location, CType(Session("LoginUser"), Data.Admin.User).UserId, Err)

        If Not Err.Message = "" Then
            e.Record("Error") = Err.Message
        Else
            e.Record("Error") = "Out Duty " & strStatus & " Successfully."
        End If

    End Sub



    ''' <summary>
    ''' Requires the delete permission. The record id comes from Hdn_Id, not from the grid event.
    ''' Success and failure messages are both returned in the "Error" field.
    ''' </summary>
    Sub DeleteRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        If Not (CType(Session("LoginUser"), Data.Admin.User).PermissionList.Contains("DeleteOutDutyRocords")) Then
            e.Record("Error") = "You do not have permission to delete out duty records."
            Exit Sub
        End If
        Dim Err As New eBioServerLibrary.Data.Common.ErrorObj
        Dim intId As Integer
        intId = Hdn_Id.Value
        eBioServerLibrary.Manage.OutDutyManagement.DeleteOutDuty(intId, Err)

        If Not Err.Message = "" Then
            e.Record("Error") = Err.Message
        Else
            e.Record("Error") = "Out Duty Deleted Successfully. "
        End If
    End Sub

    ''' <summary>
    ''' Reloads the page with only the location, year and status in the query string; Page_Load
    ''' applies them again on the fresh load, and all other form state is lost.
    ''' </summary>
    Protected Sub btlReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btlReset.Click
        Response.Redirect("ODs.aspx?Location=" + drpLocation.SelectedValue + "&Year=" + ddlYears.SelectedValue + "&Status=" + ddlStatus.SelectedValue)
    End Sub
    ''' <summary>
    ''' A shared page method, so it reads the logged-in user from HttpContext.Current.Session. It
    ''' returns "code:name" strings, which AddOrUpdateOutDutyDetails splits at the colon. Err is
    ''' never checked, so any rows that were filled are returned as they are.
    ''' </summary>
    <WebMethod()>
    Public Shared Function SearchEmployees(ByVal prefixText As String, ByVal count As Integer) As List(Of String)

        Dim Err As New eBioServerLibrary.Data.Common.ErrorObj
        Dim dtEmployees As DataTable
        Dim items As List(Of String)

        dtEmployees = New DataTable
        eBioServerLibrary.Manage.EmployeeManagement.SearchEmployee(dtEmployees, prefixText, count, "0", CType(HttpContext.Current.Session("LoginUser"), Data.Admin.User).Location, CType(HttpContext.Current.Session("LoginUser"), Data.Admin.User).UserId, Err)
        items = New List(Of String)
        For Each row As Object In dtEmployees.Rows
            items.Add(row("EmployeeCode").ToString() & ":" & row("EmployeeName").ToString())
        Next
        Return items
    End Function
End Class
