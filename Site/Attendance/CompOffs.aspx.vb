Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.UI.WebControls
Imports Obout.Grid
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

''' <summary>
''' Code-behind for a page that lists, adds, edits and deletes comp-off records in an Obout grid,
''' filtered by location, year and status. Each request checks the session auth token against the
''' cookie, applies view, edit and delete permissions to the grid, fills the filter lists on the
''' first load, and then rebinds the grid from CompOffManagement. Grid insert and delete callbacks
''' read the record from the page's form controls and hidden Id field, not from the grid record, and
''' return their outcome in the record's "Error" field. The SearchEmployees web method returns
''' "code:name" strings, and AddOrUpdateCompOffDetails splits them back into the employee code.
''' </summary>
Public Class Attendance_CompOff
    Inherits System.Web.UI.Page

    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents MyHeader As Global.header
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ddlYears As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents drpLocation As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents ddlStatus As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents btlReset As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' When the posted value of this field is non-empty, Page_Load exits before binding the filters
    ''' or the grid.
    ''' </summary>
    Protected WithEvents hidSourceID As Global.System.Web.UI.WebControls.HiddenField
    Protected Id As Global.Obout.Grid.Column
    Protected Column1 As Global.Obout.Grid.Column
    Protected Column4 As Global.Obout.Grid.Column
    Protected Column7 As Global.Obout.Grid.Column
    Protected Column5 As Global.Obout.Grid.Column
    Protected Column6 As Global.Obout.Grid.Column
    Protected Column8 As Global.Obout.Grid.Column
    Protected Column9 As Global.Obout.Grid.Column
    Protected Column15 As Global.Obout.Grid.Column
    Protected FDate As Global.Obout.Grid.Column
    Protected Column12 As Global.Obout.Grid.Column
    Protected Column13 As Global.Obout.Grid.Column
    Protected Column2 As Global.Obout.Grid.Column
    Protected WithEvents tplEditBtn As Global.Obout.Grid.GridTemplate
    Protected WithEvents tplAddBtn As Global.Obout.Grid.GridTemplate
    Protected WithEvents Dg_List As Global.Obout.Grid.Grid
    Protected WithEvents drpFDay As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents drpFMonth As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents drpFYear As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents drpDuration As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents txt_EmployeeCode As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ScriptManager As Global.System.Web.UI.ScriptManager
    Protected WithEvents AutoCompleteExtender1 As Global.AjaxControlToolkit.AutoCompleteExtender
    Protected WithEvents drpStatus As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents txt_ApproverCode As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents drpADay As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents drpAMonth As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents drpAYear As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents txt_Remarks As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Holds the Id of the record being saved or deleted; 0 means a new record.
    ''' </summary>
    Protected WithEvents Hdn_Id As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Lbl_InvalidError As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' These three hold today's day and month as two-digit strings and the current year; they are
    ''' set only on the first load.
    ''' </summary>
    Protected WithEvents Hdn_Day As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Hdn_Year As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Hdn_Month As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Flyout1 As Global.OboutInc.Flyout2.Flyout
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session token must exist and match the cookie's value; if either is missing or they
        ' differ, the user is sent to the logout page.
        If (Not Session("AuthToken") Is Nothing) AndAlso ((Not Request.Cookies("AuthToken") Is Nothing)) Then
            If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value()) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        CheckPermission()
        ' Any exception from reading the posted value is ignored, and loading then continues as
        ' normal.
        Try
            If Not Request.Form(hidSourceID.UniqueID) = "" Then Exit Sub
        Catch
        End Try

        If Page.IsPostBack = False Then
            Dim Day As String, Month As String, Year As Integer
            Dim Err As New ErrorObj
            Dim tblLocation As DataTable = New DataTable
            LocationManagement.GetLocationsByUserId(tblLocation, DirectCast(Session("LoginUser"), User).Location, DirectCast(Session("LoginUser"), User).UserId, Err, " asc")
            ' The "All Locations" row with Id "0" is appended after the user's locations, so it
            ' becomes the last list item and also the default selection.
            Dim drSourceLocation As DataRow = tblLocation.NewRow()
            drSourceLocation("Id") = "0"
            drSourceLocation("Code") = "-- All Locations --"
            tblLocation.Rows.Add(drSourceLocation)
            If Err.Message <> "" Then
                lblError.Text = Err.Message
            Else
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = tblLocation
                drpLocation.DataBind()
            End If

            ' A Location value from the query string is used only if it matches an existing list
            ' item, so an unknown value falls back to "0".
            If Request.QueryString("Location") IsNot Nothing AndAlso drpLocation.Items.FindByValue(Request.QueryString("Location")) IsNot Nothing Then
                drpLocation.SelectedValue = Request.QueryString("Location")
            Else
                drpLocation.SelectedValue = "0"
            End If

            Year = Now.Year
            Month = Now.Month
            ' Pads single digits to two characters, so month 7 becomes "07" and day 5 becomes
            ' "05".
            If Now.Month < 10 Then Month = "0" + Month
            Day = Now.Day
            If Now.Day < 10 Then Day = "0" + Day

            ' All three year lists hold the same six entries, from three years before the current
            ' year to two years after it.
            ddlYears.Items.Add(New ListItem(Year - 3, Year - 3))
            ddlYears.Items.Add(New ListItem(Year - 2, Year - 2))
            ddlYears.Items.Add(New ListItem(Year - 1, Year - 1))
            ddlYears.Items.Add(New ListItem(Year, Year))
            ddlYears.Items.Add(New ListItem(Year + 1, Year + 1))
            ddlYears.Items.Add(New ListItem(Year + 2, Year + 2))

            drpFYear.Items.Add(New ListItem(Year - 3, Year - 3))
            drpFYear.Items.Add(New ListItem(Year - 2, Year - 2))
            drpFYear.Items.Add(New ListItem(Year - 1, Year - 1))
            drpFYear.Items.Add(New ListItem(Year, Year))
            drpFYear.Items.Add(New ListItem(Year + 1, Year + 1))
            drpFYear.Items.Add(New ListItem(Year + 2, Year + 2))

            drpAYear.Items.Add(New ListItem(Year - 3, Year - 3))
            drpAYear.Items.Add(New ListItem(Year - 2, Year - 2))
            drpAYear.Items.Add(New ListItem(Year - 1, Year - 1))
            drpAYear.Items.Add(New ListItem(Year, Year))
            drpAYear.Items.Add(New ListItem(Year + 1, Year + 1))
            drpAYear.Items.Add(New ListItem(Year + 2, Year + 2))

            ' A Year value from the query string must match a list entry, or the current year
            ' stays selected; Status is applied without that check.
            If Request.QueryString("Year") IsNot Nothing AndAlso ddlYears.Items.FindByValue(Request.QueryString("Year")) IsNot Nothing Then
                Year = Request.QueryString("Year")
            End If
            If Request.QueryString("Status") IsNot Nothing Then
                ddlStatus.SelectedValue = Request.QueryString("Status")
            End If

            drpFYear.SelectedValue = Year
            drpAYear.SelectedValue = Year
            ddlYears.SelectedValue = Year

            Hdn_Day.Value = Day
            Hdn_Month.Value = Month
            ' This stays the current year even when the query string selected a different year.
            Hdn_Year.Value = Now.Year
        End If
        ' Runs on every request that passes the early exit, so postbacks rebind the grid with the
        ' current filter selections.
        PopulateDatagrid()
    End Sub

    ''' <summary>
    ''' Without the view permission the user is redirected away. Without the edit or delete
    ''' permission, the first column with that header is hidden. The final loop then blanks the
    ''' header of any remaining Edit or Delete column; it must run last because the hiding loops
    ''' find columns by that header text.
    ''' </summary>
    Sub CheckPermission()
        If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("ViewCompOffRocords") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("EditCompOffRocords") Then
                For i As Integer = 0 To Dg_List.Columns.Count - 1
                    If Dg_List.Columns.Item(i).HeaderText = "Edit" Then
                        Dg_List.Columns.Item(i).HeaderText = ""
                        Dg_List.Columns.Item(i).Visible = False
                        Exit For
                    End If
                Next
            End If
            If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("DeleteCompOffRocords") Then
                For i As Integer = 0 To Dg_List.Columns.Count - 1
                    If Dg_List.Columns.Item(i).HeaderText = "Delete" Then
                        Dg_List.Columns.Item(i).HeaderText = ""
                        Dg_List.Columns.Item(i).Visible = False
                        Exit For
                    End If
                Next
            End If
            For i As Integer = 0 To Dg_List.Columns.Count - 1
                If Dg_List.Columns.Item(i).HeaderText = "Delete" Or Dg_List.Columns.Item(i).HeaderText = "Edit" Then
                    Dg_List.Columns.Item(i).HeaderText = ""
                End If
            Next
        End If
    End Sub

    Private Sub PopulateDatagrid()
        Dim Err As New ErrorObj
        Dim dtlist As DataView = New DataView
        ' Passes the selected location, year and status, with single quotes removed, along with
        ' the logged-in user's location and Id. The grid is bound only when a table came back and
        ' no error message was set; the error text is not shown.
        CompOffManagement.GetCompOffs(dtlist, drpLocation.SelectedValue, DirectCast(Session("LoginUser"), User).Location, DirectCast(Session("LoginUser"), User).UserId, ddlYears.SelectedValue.Replace("'", ""), ddlStatus.SelectedValue.Replace("'", ""), Err, " asc")
        If Not dtlist.Table Is Nothing Then
            If Err.Message <> "" Then
            Else
                Dg_List.DataSource = dtlist.ToTable()
                Dg_List.DataBind()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Grid callback for both inserting and updating a record; the Id in the hidden field decides
    ''' which of the two happens.
    ''' </summary>
    Public Sub InsertRecord(ByVal sender As Object, ByVal e As GridRecordEventArgs)
        AddOrUpdateCompOffDetails(e)
    End Sub
    Sub AddOrUpdateCompOffDetails(ByVal e As GridRecordEventArgs)
        ' The "Error" field of the grid record carries every outcome message back to the client,
        ' including this refusal.
        If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("EditCompOffRocords") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        Dim CompOff As New CompOff
        Dim Err As New ErrorObj
        Dim type As String
        CompOff.Id = Hdn_Id.Value
        ' Joins the selected year, month and day values with hyphens, in year-month-day order.
        CompOff.CompOffDate = drpFYear.SelectedValue & "-" & drpFMonth.SelectedValue & "-" & drpFDay.SelectedValue
        ' Keeps the text before the first colon, so the autocomplete form "E01:Some Name" gives
        ' "E01"; the approver code is not split this way.
        CompOff.EmployeeCode = txt_EmployeeCode.Text.Replace("'", "").Split(":")(0)
        CompOff.Status = drpStatus.SelectedValue.Replace("'", "")
        CompOff.Duration = drpDuration.SelectedValue.Replace("'", "")
        CompOff.ApprovedByCode = txt_ApproverCode.Text.Replace("'", "")
        CompOff.ApprovedDate = drpAYear.SelectedValue & "-" & drpAMonth.SelectedValue & "-" & drpADay.SelectedValue
        CompOff.Remarks = txt_Remarks.Text.Replace("'", "")

        type = "Updated"
        ' An Id of 0 is treated as a new record, which sets the wording of the success message.
        If CompOff.Id = 0 Then
            type = "Added"
        End If

        ' The user's location and Id are passed along with the record; a non-empty Err.Message is
        ' treated as failure.
        CompOffManagement.AddUpdateCompOff(CompOff, DirectCast(Session("LoginUser"), User).Location, DirectCast(Session("LoginUser"), User).UserId, Err)
        If Err.Message <> "" Then
            e.Record("Error") = Err.Message
        Else
            e.Record("Error") = "Comp Off " & type & " Successfully."
        End If
    End Sub

    ''' <summary>
    ''' Grid delete callback; the record Id comes from the hidden field, not from the grid record
    ''' passed in.
    ''' </summary>
    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As GridRecordEventArgs)

        If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("DeleteCompOffRocords") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        Dim Err As New ErrorObj
        Dim CompOffId As Integer
        CompOffId = Hdn_Id.Value
        CompOffManagement.DeleteCompOff(CompOffId, Err)
        If Err.Message <> "" Then
            e.Record("Error") = Err.Message
        Else
            e.Record("Error") = "Comp Off Deleted Successfully. "
        End If
    End Sub

    Protected Sub btlReset_Click(sender As Object, e As EventArgs) Handles btlReset.Click
        ' Redirecting with the current filters as query parameters reloads the page as a first
        ' request. Page_Load then rebuilds the lists and restores these selections, as long as the
        ' location and year values exist in the lists.
        Response.Redirect("CompOffs.aspx?Location=" & drpLocation.SelectedValue & "&Year=" + ddlYears.SelectedValue + "&Status=" + ddlStatus.SelectedValue)
    End Sub

    ''' <summary>
    ''' Page web method for the employee autocomplete. Because it is Shared it has no page instance,
    ''' so it reads the logged-in user from HttpContext.Current.Session. It returns at most the
    ''' requested count of matches, limited to the user's location and Id.
    ''' </summary>
    <WebMethod()>
    Public Shared Function SearchEmployees(ByVal prefixText As String, ByVal count As Integer) As List(Of String)
        Dim Err As New ErrorObj, result As New DataTable, items As New List(Of String)
        EmployeeManagement.SearchEmployee(result, prefixText, count, "0", DirectCast(HttpContext.Current.Session("LoginUser"), User).Location, DirectCast(HttpContext.Current.Session("LoginUser"), User).UserId, Err)

        For Each row In result.Rows
            ' Each entry is "code:name", which is the format AddOrUpdateCompOffDetails expects
            ' when it splits at the colon.
            items.Add(row("EmployeeCode").ToString() + ":" + row("EmployeeName").ToString())
        Next

        Return items
    End Function

End Class
