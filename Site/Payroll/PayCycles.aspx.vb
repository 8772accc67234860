Imports System.Data
Imports System.Web.UI.WebControls
Imports Obout.Grid

Partial Class Payroll_PayCycles
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each request first requires the session token to equal the AuthToken cookie; a missing or
    ''' different value ends the request with a redirect to the logout page.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If Session("AuthToken") IsNot Nothing _
          AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        ' Runs before the early return below, so the permission check and any column hiding apply
        ' to every request.
        CheckPermission()

        ' A non-empty hidSourceID form field ends the load here, so the grid is not rebound and
        ' the year lists are not built; any exception from this test is ignored.
        Try
            If (Not Request.Form(hidSourceID.UniqueID) = "") Then
                Return
            End If
        Catch ex As Exception
        End Try
        If Not IsPostBack Then
            ' Month and day become two-character strings by left-padding single digits with "0",
            ' so the 3rd gives "03".
            Dim Month, Day As String
            Dim CurrentYear As Integer
            CurrentYear = Now.Year
            Month = Now.Month
            If (Now.Month < 10) Then
                Month = "0" & Month
            End If
            Day = Now.Day
            If (Now.Day < 10) Then
                Day = "0" & Day
            End If
            ' Each of the four year lists gets the same six entries, from three years back to two
            ' years ahead, with the year as both text and value.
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

            drpPYear.Items.Add(New ListItem(CurrentYear - 3, CurrentYear - 3))
            drpPYear.Items.Add(New ListItem(CurrentYear - 2, CurrentYear - 2))
            drpPYear.Items.Add(New ListItem(CurrentYear - 1, CurrentYear - 1))
            drpPYear.Items.Add(New ListItem(CurrentYear, CurrentYear))
            drpPYear.Items.Add(New ListItem(CurrentYear + 1, CurrentYear + 1))
            drpPYear.Items.Add(New ListItem(CurrentYear + 2, CurrentYear + 2))

            ' The reset button passes the chosen year in the query string, so that year is
            ' selected again instead of the current one.
            If Not (Request.QueryString("Year") Is Nothing) Then
                CurrentYear = Request.QueryString("Year")
            End If

            drpFYear.SelectedValue = CurrentYear
            drpTYear.SelectedValue = CurrentYear
            drpPYear.SelectedValue = CurrentYear
            ddlYears.SelectedValue = CurrentYear
            Hdn_Day.Value = Day
            Hdn_Month.Value = Month
            ' Unlike the list selections above, this always holds today's year, even when the
            ' query string chose another.
            Hdn_Year.Value = Now.Year

        End If
        ' Runs on postbacks too, after the year selection has been restored, so the grid always
        ' shows the year currently in ddlYears.
        PopulateDatagrid()
    End Sub

    ''' <summary>
    ''' Without ViewPayCycles the user is redirected; otherwise the Edit and Delete columns are
    ''' hidden when the matching permission is missing.
    ''' </summary>
    Public Sub CheckPermission()
        Dim User As eBioServerLibrary.Data.Admin.User
        User = Session("LoginUser")
        Dim i As Integer
        If (User.PermissionList.Contains("ViewPayCycles")) Then

            If (User.PermissionList.Contains("EditPayCycles") = False) Then
                For i = 0 To Dg_List.Columns.Count - 1
                    If (Dg_List.Columns(i).HeaderText = "Edit") Then
                        Dg_List.Columns(i).HeaderText = ""
                        Dg_List.Columns(i).Visible = False
                        Exit For
                    End If
                Next
            End If

            If (User.PermissionList.Contains("DeletePayCycles") = False) Then
                For i = 0 To Dg_List.Columns.Count - 1
                    If (Dg_List.Columns(i).HeaderText = "Delete") Then
                        Dg_List.Columns(i).HeaderText = ""
                        Dg_List.Columns(i).Visible = False
                        Exit For
                    End If
                Next
            End If

            ' Header captions are blanked only after the two searches above, because those
            ' searches find the columns by caption and would not match an already blank one.
            For i = 0 To Dg_List.Columns.Count - 1
                If (Dg_List.Columns(i).HeaderText = "Delete" Or Dg_List.Columns(i).HeaderText = "Edit") Then
                    Dg_List.Columns(i).HeaderText = ""
                End If
            Next

        Else
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub
    ''' <summary>
    ''' Loads the cycles for the selected year with apostrophes removed, passing " asc" as the sort.
    ''' The grid is bound only when a table came back and the error message is empty; otherwise it
    ''' keeps its earlier contents.
    ''' </summary>
    Private Sub PopulateDatagrid()
        Dim Err As New eBioServerLibrary.Data.Common.ErrorObj
        Dim Cycles As New DataView
        eBioServerLibrary.Manage.PayCycleManagement.GetPayCycles(Cycles, ddlYears.SelectedValue.Replace("'", ""), Err, " asc")
        If Not (Cycles.Table Is Nothing) Then
            If Err.Message = "" Then
                Dg_List.DataSource = Cycles.ToTable
                Dg_List.DataBind()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Grid insert handler; the shared method below decides between add and update.
    ''' </summary>
    Sub InsertRecord(ByVal sender As Object, _
                 ByVal e As GridRecordEventArgs)
        AddOrUpdateLeaveDetails(e)
    End Sub
    Public Sub AddOrUpdateLeaveDetails(ByVal e As GridRecordEventArgs)
        Dim CycleDtl As New eBioServerLibrary.Data.Master.PayCycle
        Dim Err As New eBioServerLibrary.Data.Common.ErrorObj
        Dim Msg As String

        ' The hidden Id selects the operation: 0 means a new cycle ("Added"), and any other value
        ' updates that cycle ("Updated").
        CycleDtl.Id = Hdn_Id.Value
        ' Each date is built from three dropdowns joined with hyphens in year-month-day order.
        CycleDtl.FromDate = drpFYear.SelectedValue & "-" & drpFMonth.SelectedValue & "-" & drpFDay.SelectedValue
        CycleDtl.ToDate = drpTYear.SelectedValue & "-" & drpTMonth.SelectedValue & "-" & drpTDay.SelectedValue
        CycleDtl.Name = txt_Name.Text.Replace("'", "")
        CycleDtl.Status = drpStatus.SelectedValue.Replace("'", "")
        CycleDtl.PayDate = drpPYear.SelectedValue & "-" & drpPMonth.SelectedValue & "-" & drpPDay.SelectedValue
        Msg = "Updated"

        If (CycleDtl.Id = 0) Then
            Msg = "Added"
        End If
        eBioServerLibrary.Manage.PayCycleManagement.AddUpdatePayCycle(CycleDtl, Err)
        If Err.Message <> "" Then
            ' The record's "Error" field carries the result message back to the grid, on success
            ' as well as on failure.
            e.Record("Error") = Err.Message
        Else
            e.Record("Error") = "Pay Cycle " + Msg + " Successfully."
        End If
    End Sub
    Sub DeleteRecord(ByVal sender As Object, _
                ByVal e As GridRecordEventArgs)
        Dim Err As New eBioServerLibrary.Data.Common.ErrorObj
        Dim Id As Integer
        Dim User As eBioServerLibrary.Data.Admin.User
        User = Session("LoginUser")
        ' Delete permission is checked again here, so a request that reaches the handler without
        ' it gets "No Permission." and nothing is deleted.
        If (User Is Nothing OrElse User.PermissionList.Contains("DeletePayCycles") = False) Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        ' The cycle to delete is taken from the hidden Id field, not from the grid record passed
        ' in.
        Id = Hdn_Id.Value
        eBioServerLibrary.Manage.PayCycleManagement.DeletePayCycle(Id, Err)
        If Err.Message <> "" Then
            e.Record("Error") = Err.Message
        Else
            e.Record("Error") = "Pay Cycle Deleted Successfully. "
        End If
    End Sub
    Protected Sub btlReset_Click(sender As Object, e As EventArgs) Handles btlReset.Click

        ' Reloads the page as a fresh request, clearing the form while keeping the selected year
        ' through the query string.
        Response.Redirect("PayCycles.aspx?Year=" & ddlYears.SelectedValue)

    End Sub

End Class
