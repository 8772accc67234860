#Region " Namespace Imports "

Imports System
Imports System.Data
Imports System.Drawing

Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Master

Imports eBioServerLibrary.Manage

#End Region

Partial Class Attendance_Shifts
    Inherits System.Web.UI.Page

#Region " Page Load "

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Same token check as the other attendance pages: a missing or mismatched AuthToken cookie
        ' or session value ends in the logout page.
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        Call CheckPermission()
        If Not IsPostBack Then
            Dim dr As DataRow
            Dim dt As DataTable
            Dim ErrObj As New ErrorObj
            dt = New DataTable
            LocationManagement.GetLocationsByUserId(dt, DirectCast(Session("LoginUser"), User).Location, DirectCast(Session("LoginUser"), User).UserId, ErrObj, " asc")
            ' A synthetic Id "0" row for all locations is added last and preselected, and
            ' AddOrUpdateShiftTypeDetails later treats "0" as a restricted choice.
            dr = dt.NewRow
            dr("Id") = "0"
            dr("Code") = "-- All Locations --"
            dt.Rows.Add(dr)
            If ErrObj.Message = "" Then
                drpBaseLocation.DataTextField = "Code"
                drpBaseLocation.DataValueField = "Id"
                drpBaseLocation.DataSource = dt
                drpBaseLocation.DataBind()
            Else
                lblError.Text = ErrObj.Message
            End If
            drpBaseLocation.SelectedValue = "0"
        End If

        ' The grid is rebound on every load, not only the first, so it reflects any add, update or
        ' delete made during the postback.
        Call PopulateDatagrid()
    End Sub

#End Region

#Region " Check Permission "

    ''' <summary>
    ''' Without ViewShiftTypes the user is redirected. Otherwise the Edit and Delete columns are
    ''' found by their header text and hidden when the matching permission is missing, and each
    ''' search stops at its first match. The final loop blanks any Edit or Delete header still
    ''' shown, so it must run after the hiding loops, which depend on those header texts.
    ''' </summary>
    Sub CheckPermission()

        Dim iLoop As Integer
        If (Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("ViewShiftTypes")) Then
            Response.Redirect("~/UserPermissions.aspx")
        Else

            If (Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("EditShiftTypes")) Then
                For iLoop = 0 To Dg_List.Columns.Count - 1
                    If (Dg_List.Columns(iLoop).HeaderText = "Edit") Then
                        Dg_List.Columns(iLoop).HeaderText = ""
                        Dg_List.Columns(iLoop).Visible = False
                        Exit For
                    End If
                Next
            End If

            If (Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("DeleteShiftTypes")) Then
                For iLoop = 0 To Dg_List.Columns.Count - 1
                    If (Dg_List.Columns(iLoop).HeaderText = "Delete") Then
                        Dg_List.Columns(iLoop).HeaderText = ""
                        Dg_List.Columns(iLoop).Visible = False
                        Exit For
                    End If
                Next
            End If

            For iLoop = 0 To Dg_List.Columns.Count - 1
                If Dg_List.Columns(iLoop).HeaderText = "Delete" Or Dg_List.Columns(iLoop).HeaderText = "Edit" Then
                    Dg_List.Columns(iLoop).HeaderText = ""
                End If
            Next

        End If

    End Sub

#End Region

#Region " Populate Grid "

    Private Sub PopulateDatagrid()

        Dim dataView1 As DataView
        Dim ErrObj As New ErrorObj

        dataView1 = New DataView
        ShiftTypeManagement.GetShiftTypes(dataView1, "0", DirectCast(Session("LoginUser"), User).Location, DirectCast(Session("LoginUser"), User).UserId, ErrObj, " asc")

        ' Binding happens only when a table came back and no error was reported; on an error the
        ' grid keeps its previous data and no message is shown.
        If Not dataView1.Table Is Nothing Then
            If ErrObj.Message <> "" Then Exit Sub
            Dg_List.DataSource = dataView1.ToTable
            Dg_List.DataBind()
        End If

    End Sub

#End Region

#Region " Other Functions "

    ''' <summary>
    ''' Insert and update both go through AddOrUpdateShiftTypeDetails, which uses the Id in Hdn_Id
    ''' to tell which one it is.
    ''' </summary>
    Public Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)

        AddOrUpdateShiftTypeDetails(e)

    End Sub

    Public Sub AddOrUpdateShiftTypeDetails(ByVal e As Obout.Grid.GridRecordEventArgs)

        Dim AD_Man As String
        Dim ErrObj As ErrorObj
        Dim shift As New ShiftType

        ErrObj = New ErrorObj
        shift.Id = Hdn_Id.Value
        ' Each text value is trimmed and its single quotes are removed before it is stored on the
        ' shift.
        shift.Code = Trim(txt_Code.Text).Replace("'", "")
        shift.Name = Trim(txt_Name.Text).Replace("'", "")
        shift.LocationId = drpBaseLocation.SelectedValue
        shift.BeginTime = Trim(txt_BeginTime.Text).Replace("'", "")
        shift.EndTime = Trim(txt_EndTime.Text).Replace("'", "")
        shift.PartialDayBeginTime = Trim(txt_PartialDayBeginTime.Text).Replace("'", "")
        shift.PartialDayEndTime = Trim(txt_PartialDayEndTime.Text).Replace("'", "")
        shift.PartialDay = Trim(drp_PartialDay.SelectedValue).Replace("'", "")
        shift.FullDayDuration = Trim(txt_FullDayDuration.Text).Replace("'", "")
        shift.PartialDayDuration = Trim(txt_PartialDayDuration.Text).Replace("'", "")
        shift.PunchBeginBefore = Trim(txt_PunchBeginBefore.Text).Replace("'", "")
        shift.PunchEndAfter = Trim(txt_PunchEndAfter.Text).Replace("'", "")

        AD_Man = "Updated"
        ' An Id of 0 marks a new record, so the result message says "Added"; any other Id gives
        ' "Updated".
        If shift.Id = 0 Then AD_Man = "Added"

        ' EditShiftTypes governs adding as well as updating, and the check runs before anything is
        ' sent to ShiftTypeManagement.
        If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("EditShiftTypes") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If

        ' A user with a non-empty Location may not save a shift for the all-locations entry "0";
        ' only users whose Location is empty can.
        If DirectCast(Session("LoginUser"), User).Location <> "" Then
            If shift.LocationId = "0" Then
                e.Record("Error") = "No Permission."
                Exit Sub
            End If
        End If

        ShiftTypeManagement.AddUpdateShiftType(shift, ErrObj)
        ' Success and failure both report through e.Record("Error"), so a new shift returns "Shift
        ' Type Added Successfully.".
        If ErrObj.Message <> "" Then
            e.Record("Error") = ErrObj.Message
        Else
            e.Record("Error") = "Shift Type " + AD_Man + " Successfully."
        End If

    End Sub

    ''' <summary>
    ''' Requires DeleteShiftTypes. The record id is read from Hdn_Id rather than from e.Record, and
    ''' the user's Location is passed along with it to the delete call.
    ''' </summary>
    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)

        Dim recid As Integer
        Dim ErrObj As New ErrorObj
        If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("DeleteShiftTypes") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        recid = Hdn_Id.Value
        ShiftTypeManagement.DeleteShiftType(recid, DirectCast(Session("LoginUser"), User).Location, ErrObj)
        If ErrObj.Message <> "" Then
            e.Record("Error") = ErrObj.Message
        Else
            e.Record("Error") = "Shift Type Deleted Successfully. "
        End If

    End Sub

#End Region

End Class
