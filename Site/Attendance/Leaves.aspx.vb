Imports System.Web.UI.WebControls
Imports Obout.Grid
Imports System.Web.Services

Partial Class Attendance_Leaves
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Page_Load runs on every request. It checks the session token, enforces permissions and fills
    ''' the filter and date dropdowns on the first request only. It then rebinds the grid, unless a
    ''' value was posted in hidSourceID.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Session Verfication
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            ' The session AuthToken and the AuthToken cookie must match exactly. A mismatch, or a
            ' missing value on either side, sends the user to the logout page.
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' CheckPermission runs before the early exit below, so the Edit and Delete columns are
        ' handled even on requests that skip the grid refresh.
        CheckPermission()
        Try
            ' try to get the postback id
            Dim sourceId As String = Request.Form(hidSourceID.UniqueID)
            ' When the posted hidSourceID field carries any value, the rest of the load is
            ' skipped, including PopulateDatagrid. Any exception while reading the form is
            ' swallowed, and loading then continues normally.
            If sourceId <> "" Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        If Not IsPostBack Then
            Dim ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj

            Dim LocationTable As DataTable = New DataTable
            eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(LocationTable, DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, ErrorObj, " asc")
            ' An extra row with Id "0" is appended after the fetched locations, so "-- All
            ' Locations --" is listed last. It is the default selection below.
            Dim AllLocation As DataRow = LocationTable.NewRow()
            AllLocation.Item("Id") = "0"
            AllLocation.Item("Code") = "-- All Locations --"
            LocationTable.Rows.Add(AllLocation)
            ' On a lookup error only the message is shown, and the location dropdown is left
            ' unbound.
            If ErrorObj.Message <> "" Then
                lblError.Text = ErrorObj.Message
            Else
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = LocationTable
                drpLocation.DataBind()
            End If

            ' The Location query value is used only when it matches an existing item; any other
            ' value falls back to "0".
            If Not Request.QueryString("Location") Is Nothing AndAlso drpLocation.Items.FindByValue(Request.QueryString("Location")) IsNot Nothing Then
                drpLocation.SelectedValue = Request.QueryString("Location")
            Else
                drpLocation.SelectedValue = "0"
            End If

            Dim CurrentYear As Int32 = Now.Year

            ' Month and day are zero-padded to two characters, so 7 becomes "07", before they are
            ' stored in Hdn_Month and Hdn_Day.
            Dim CurrentMonth As String = CStr(Now.Month)
            If Now.Month < 10 Then

                CurrentMonth = "0" + CurrentMonth
            End If
            Dim CurrentDay As String = CStr(Now.Day)
            If Now.Day < 10 Then

                CurrentDay = "0" + CurrentDay
            End If

            ' Each of the four year dropdowns gets the same six entries: with current year N, they
            ' run from N-3 through N+2, with text and value alike.
            ddlYears.Items.Add(New ListItem(CurrentYear - 3, CurrentYear - 3))
            ddlYears.Items.Add(New ListItem(CurrentYear - 2, CurrentYear - 2))
            ddlYears.Items.Add(New ListItem(CurrentYear - 1, CurrentYear - 1))
            ddlYears.Items.Add(New ListItem(CurrentYear, CurrentYear))
            ddlYears.Items.Add(New ListItem(CurrentYear + 1, CurrentYear + 1))
            ddlYears.Items.Add(New ListItem(CurrentYear + 2, CurrentYear + 2))

            drpFYear.Items.Add(New ListItem(CurrentYear - 3, CurrentYear - 3))
            drpFYear.Items.Add(New ListItem(CurrentYear - 2, CurrentYear - 2))
            drpFYear.Items.Add(New ListItem(CurrentYear - 1, CurrentYear - 1))
            drpFYear.Items.Add(New ListItem(CurrentYear, CurrentYear))
            drpFYear.Items.Add(New ListItem(CurrentYear + 1, CurrentYear + 1))
            drpFYear.Items.Add(New ListItem(CurrentYear + 2, CurrentYear + 2))

            drpTYear.Items.Add(New ListItem(CurrentYear - 3, CurrentYear - 3))
            drpTYear.Items.Add(New ListItem(CurrentYear - 2, CurrentYear - 2))
            drpTYear.Items.Add(New ListItem(CurrentYear - 1, CurrentYear - 1))
            drpTYear.Items.Add(New ListItem(CurrentYear, CurrentYear))
            drpTYear.Items.Add(New ListItem(CurrentYear + 1, CurrentYear + 1))
            drpTYear.Items.Add(New ListItem(CurrentYear + 2, CurrentYear + 2))

            drpAYear.Items.Add(New ListItem(CurrentYear - 3, CurrentYear - 3))
            drpAYear.Items.Add(New ListItem(CurrentYear - 2, CurrentYear - 2))
            drpAYear.Items.Add(New ListItem(CurrentYear - 1, CurrentYear - 1))
            drpAYear.Items.Add(New ListItem(CurrentYear, CurrentYear))
            drpAYear.Items.Add(New ListItem(CurrentYear + 1, CurrentYear + 1))
            drpAYear.Items.Add(New ListItem(CurrentYear + 2, CurrentYear + 2))

            ' The Year query value replaces CurrentYear only when it is one of the six listed
            ' years. It then preselects all four year dropdowns, not just the grid filter.
            If Not Request.QueryString("Year") Is Nothing AndAlso ddlYears.Items.FindByValue(Request.QueryString("Year")) IsNot Nothing Then
                CurrentYear = CType(Request.QueryString("Year"), Integer)
            End If
            ' Status from the query string is assigned straight to the status filter, without a
            ' FindByValue check.
            If Not Request.QueryString("Status") Is Nothing Then
                ddlStatus.SelectedValue = Request.QueryString("Status")
            End If


            drpFYear.SelectedValue = CurrentYear
            drpTYear.SelectedValue = CurrentYear
            drpAYear.SelectedValue = CurrentYear

            ddlYears.SelectedValue = CurrentYear

            Hdn_Day.Value = CurrentDay
            Hdn_Month.Value = CurrentMonth
            ' Hdn_Year always gets the real current year, even when CurrentYear was taken from the
            ' query string.
            Hdn_Year.Value = Now.Year
            LoadLeaveTypes()
        End If
        ' The grid is rebound on every request that reaches this line, so filter changes made on a
        ' postback show up immediately.
        PopulateDatagrid()
    End Sub
    ''' <summary>
    ''' CheckPermission redirects users who lack ViewLeaveRocords. Without EditLeaveRocords or
    ''' DeleteLeaveRocords, the matching grid column is hidden. Afterwards any remaining Edit or
    ''' Delete header text is cleared.
    ''' </summary>
    Public Sub CheckPermission()
        If (DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)).PermissionList.Contains("ViewLeaveRocords") = False Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            If (DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)).PermissionList.Contains("EditLeaveRocords") = False Then
                Dim i As Integer = 0
                ' Only the first column titled "Edit" is hidden, because the loop exits at the
                ' first match.
                While i < Dg_List.Columns.Count
                    If (Dg_List.Columns.Item(i).HeaderText = "Edit") Then
                        Dg_List.Columns.Item(i).HeaderText = ""
                        Dg_List.Columns.Item(i).Visible = False
                        Exit While
                    End If
                    i = i + 1
                End While
            End If
            If (DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)).PermissionList.Contains("DeleteLeaveRocords") = False Then
                Dim i As Integer = 0
                While i < Dg_List.Columns.Count
                    If (Dg_List.Columns.Item(i).HeaderText = "Delete") Then
                        Dg_List.Columns.Item(i).HeaderText = ""
                        Dg_List.Columns.Item(i).Visible = False
                        Exit While
                    End If
                    i = i + 1
                End While
            End If

            ' Headers are blanked only after the visibility checks, because those checks find
            ' columns by their "Edit" and "Delete" header text. Running this loop first would
            ' leave them unfound.
            Dim index As Integer = 0
            While index < Dg_List.Columns.Count
                If (Dg_List.Columns.Item(index).HeaderText = "Delete" Or Dg_List.Columns.Item(index).HeaderText = "Edit") Then
                    Dg_List.Columns.Item(index).HeaderText = ""
                End If
                index = index + 1
            End While
        End If
    End Sub
    Private Sub LoadLeaveTypes()

        Dim ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj

        Dim sourceItems As New DataView
        ' Leave types are bound only when a table came back and no error message was set;
        ' otherwise the dropdown is left untouched and nothing is reported.
        eBioServerLibrary.Manage.LeaveTypeManagement.GetLeaveTypes(sourceItems, ErrorObj, " asc")
        If Not sourceItems.Table Is Nothing Then
            If Not ErrorObj.Message = "" Then
                Exit Sub
            Else
                drpLeaveType.DataSource = sourceItems.ToTable
                drpLeaveType.DataBind()
            End If
        End If
    End Sub
    Private Sub PopulateDatagrid()
        Dim ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj

        Dim sourceItems As New DataView
        ' The query is driven by the selected location ("0" for all), the session user's location
        ' and id, and the year and status filters with single quotes stripped; " asc" is passed
        ' through as given.
        eBioServerLibrary.Manage.LeaveManagement.GetLeaves(sourceItems, drpLocation.SelectedValue, DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, ddlYears.SelectedValue.Replace("'", ""), ddlStatus.SelectedValue.Replace("'", ""), ErrorObj, " asc")
        If Not sourceItems.Table Is Nothing Then
            ' On an error the method exits without binding the grid and without showing the
            ' message.
            If Not ErrorObj.Message = "" Then
                Exit Sub
            Else
                Dg_List.DataSource = sourceItems.ToTable
                Dg_List.DataBind()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Grid insert events go through AddOrUpdateLeaveDetails, which handles both adding and
    ''' updating; Hdn_Id decides which one happens.
    ''' </summary>
    Public Sub InsertRecord(ByVal sender As Object, ByVal e As GridRecordEventArgs)
        AddOrUpdateLeaveDetails(e)
    End Sub
    Public Sub AddOrUpdateLeaveDetails(ByVal e As GridRecordEventArgs)
        If (DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)).PermissionList.Contains("EditLeaveRocords") = False Then
            ' Both failure and success text travel back through the record's "Error" item.
            e.Record.Item("Error") = "You do not have permission to edit leaves."
            Exit Sub
        End If

        Dim Leave As New eBioServerLibrary.Data.Master.Leave
        Dim ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
        ' The leave id comes from Hdn_Id, not from the grid record; a value of 0 marks a new
        ' leave.
        Leave.Id = Hdn_Id.Value
        ' Dates are joined as year-month-day from three dropdowns each. For example, year N, month
        ' value "03" and day value "15" give "N-03-15".
        Leave.FromDate = drpFYear.SelectedValue & "-" & drpFMonth.SelectedValue & "-" & drpFDay.SelectedValue
        Leave.ToDate = drpTYear.SelectedValue & "-" & drpTMonth.SelectedValue & "-" & drpTDay.SelectedValue
        Leave.LeaveTypeId = drpLeaveType.SelectedValue.Replace("'", "")
        Leave.Duration = drpDuration.SelectedValue.Replace("'", "")
        ' The employee box holds "code:name" text as returned by SearchEmployees. Only the part
        ' before the first colon is kept, so "E100:Name" gives "E100", and text without a colon is
        ' kept whole.
        Leave.EmployeeCode = txt_EmployeeCode.Text.Replace("'", "").Split(":"c)(0)
        Leave.Status = drpStatus.SelectedValue.Replace("'", "")
        Leave.ApprovedByCode = txt_ApproverCode.Text.Replace("'", "")
        Leave.ApprovedDate = drpAYear.SelectedValue & "-" & drpAMonth.SelectedValue & "-" & drpADay.SelectedValue
        Leave.Remarks = txt_Remarks.Text.Replace("'", "")

        Dim Verb As String = "Updated"
        ' Verb only picks the success message; AddUpdateLeave receives the same Leave object
        ' either way.
        If Leave.Id = 0 Then
            Verb = "Added"
        End If

        eBioServerLibrary.Manage.LeaveManagement.AddUpdateLeave(Leave, DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, ErrorObj)
        If ErrorObj.Message <> "" Then
            e.Record.Item("Error") = ErrorObj.Message
        Else
            e.Record.Item("Error") = "Leave " & Verb & " Successfully."

        End If

    End Sub

    ''' <summary>
    ''' Deletion checks DeleteLeaveRocords on every call, independently of the column hiding done in
    ''' CheckPermission.
    ''' </summary>
    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As GridRecordEventArgs)
        If (DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)).PermissionList.Contains("DeleteLeaveRocords") = False Then
            e.Record.Item("Error") = "You do not have permission to delete leaves."
            Exit Sub
        End If
        Dim ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
        Dim LeaveId As Integer
        ' Hdn_Id must hold a numeric string, since the implicit conversion to Integer throws
        ' otherwise.
        LeaveId = Hdn_Id.Value
        eBioServerLibrary.Manage.LeaveManagement.DeleteLeave(LeaveId, ErrorObj)

        If ErrorObj.Message <> "" Then
            e.Record.Item("Error") = ErrorObj.Message
        Else
            e.Record.Item("Error") = "Leave Deleted Successfully. "

        End If

    End Sub

    Protected Sub btlReset_Click(sender As Object, e As EventArgs) Handles btlReset.Click
        ' Reset reloads the page with the current location, year and status in the query string.
        ' The first-request branch of Page_Load then restores those filters while the rest of the
        ' form starts fresh.
        Response.Redirect("Leaves.aspx?Location=" & drpLocation.SelectedValue & "&Year=" & ddlYears.SelectedValue & "&Status=" & ddlStatus.SelectedValue)
    End Sub

    ''' <summary>
    ''' This page web method serves employee lookups. It passes the prefix, the count, "0" and the
    ''' session user's location and id to SearchEmployee, and returns "code:name" strings that
    ''' AddOrUpdateLeaveDetails later splits on the colon. It reads the session through
    ''' HttpContext.Current, because a shared method has no page instance.
    ''' </summary>
    <WebMethod()>
    Public Shared Function SearchEmployees(prefixText As String, count As Integer) As List(Of String)
        Dim obj As New eBioServerLibrary.Data.Common.ErrorObj
        Dim EmployeeTable As New DataTable
        eBioServerLibrary.Manage.EmployeeManagement.SearchEmployee(EmployeeTable, prefixText, count, "0", DirectCast(System.Web.HttpContext.Current.Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, DirectCast(System.Web.HttpContext.Current.Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, obj)
        Dim Result As New List(Of String)
        ' One string is built per returned row. An empty table yields an empty list, and the error
        ' object is not consulted.
        For Each row As Object In EmployeeTable.Rows
            Result.Add(row("EmployeeCode").ToString() & ":" & row("EmployeeName").ToString())

        Next
        Return Result
    End Function

End Class
