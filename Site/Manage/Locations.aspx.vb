Imports Obout.Grid
Imports System.Collections.Generic
Imports eBioServerLibrary
Imports eBioServerLibrary.Utilities
Imports System.Data
Imports eBioServerLibrary.Manage

Partial Class Manage_Locations
    Inherits System.Web.UI.Page

#Region "USER DEFINED FUNCTIONS"
    ''' <summary>
    ''' The token check comes first, and the permission check runs before the grid is filled, so a
    ''' user without ViewLocations is redirected before any data loads.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If (Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing) Then
            If Not (Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value)) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        CheckPermission()
        PopulateDatagrid()

    End Sub
    ''' <summary>
    ''' Columns are found by their header text, so the two hiding loops must run before the last
    ''' loop blanks the Edit and Delete headers. If the order were reversed, those columns would
    ''' never be found and would stay visible. Without ViewLocations the user is redirected and no
    ''' column is changed.
    ''' </summary>
    Public Sub CheckPermission()
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ViewLocations") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditLocations") Then
                ' Only the first column headed Edit is hidden.
                For icount = 0 To Dg_List.Columns.Count - 1 Step 1

                    If Dg_List.Columns(icount).HeaderText = "Edit" Then
                        Dg_List.Columns(icount).HeaderText = ""
                        Dg_List.Columns(icount).Visible = False
                        Exit For

                    End If
                Next

            End If
            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteLocations") Then
                For icount = 0 To Dg_List.Columns.Count - 1 Step 1

                    If Dg_List.Columns(icount).HeaderText = "Delete" Then
                        Dg_List.Columns(icount).HeaderText = ""
                        Dg_List.Columns(icount).Visible = False
                        Exit For

                    End If
                Next

            End If
            ' Edit and Delete columns that the user is allowed to use stay visible but lose their
            ' header captions.
            For icount = 0 To Dg_List.Columns.Count - 1 Step 1

                If Dg_List.Columns(icount).HeaderText = "Delete" Or Dg_List.Columns(icount).HeaderText = "Edit" Then
                    Dg_List.Columns(icount).HeaderText = ""
                End If
            Next
        End If

    End Sub

    Private Sub PopulateDatagrid()
        Dim _ErrorObj As New Data.Common.ErrorObj
        Dim dt As New DataTable
        Dim Location = (CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)).Location
        ' Locations are filtered by the user's Location and UserId and sorted ascending; on error
        ' the grid is left unbound.
        eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(dt, (CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)).Location, CStr((CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)).UserId), _ErrorObj, " asc")
        If _ErrorObj.Message <> "" Then
            Return
        End If

        Dg_List.DataSource = dt
        Dg_List.DataBind()
    End Sub

    Public Sub InsertRecord(sender As Object, e As GridRecordEventArgs)
        AddOrUpdateLocationDetails(e)
    End Sub

    ''' <summary>
    ''' The outcome, success or failure, is reported through the record's Error field rather than by
    ''' raising an exception.
    ''' </summary>
    Public Sub AddOrUpdateLocationDetails(e As GridRecordEventArgs)
        Dim s As String
        Dim _ErrorObj As New Data.Common.ErrorObj
        Dim _Location As New Data.Master.Location

        _Location.Id = Hdn_Id.Value
        ' Surrounding spaces are trimmed and single quotes removed, so a code entered as " O'Hare
        ' " is saved as OHare.
        _Location.Code = Trim(txt_Code.Text).Replace("'", "")
        _Location.Description = Trim(txt_Description.Text).Replace("'", "")

        s = "Updated"


        ' An Id of 0 means a new location and needs no EditLocations permission, while any other
        ' Id is an update and does need it. For example, a hidden Id of 0 ends with "Location
        ' Added Successfully.".
        If _Location.Id = 0 Then
            s = "Added"
        ElseIf Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditLocations") Then
            e.Record("Error") = "No Permission."
            Return
        End If

        ' A user with a non-empty Location is refused both adding and updating, even when holding
        ' the edit permission.
        If (CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)).Location <> "" Then
            e.Record("Error") = "No Permission."
            Return
        End If

        eBioServerLibrary.Manage.LocationManagement.AddUpdateLocation(_Location, _ErrorObj)
        If (_ErrorObj.Message <> "") Then

            e.Record("Error") = _ErrorObj.Message
        Else

            e.Record("Error") = "Location " + s + " Successfully."
        End If
    End Sub

    ''' <summary>
    ''' The Id to delete comes from the hidden field, not from the grid record passed in.
    ''' </summary>
    Public Sub DeleteRecord(sender As Object, e As Obout.Grid.GridRecordEventArgs)
        Dim _ErrorObj As New Data.Common.ErrorObj

        Dim _Id As Integer

        _Id = Hdn_Id.Value

        ' DeleteLocations is required and, as with saving, users bound to a Location are refused.
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteLocations") Then
            e.Record("Error") = "No Permission."
            Return
        End If

        If (CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)).Location <> "" Then
            e.Record("Error") = "No Permission."
            Return
        End If


        eBioServerLibrary.Manage.LocationManagement.DeleteLocation(CStr(_Id), _ErrorObj)

        If (_ErrorObj.Message <> "") Then

            e.Record("Error") = _ErrorObj.Message
        Else

            e.Record("Error") = "Location Deleted Successfully. "

        End If

    End Sub
#End Region
End Class
