Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Data.Master
Imports Obout.Grid
Imports eBioServerLibrary.Data.Common

Partial Class Payroll_PayComponents
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included. The session token must match the "AuthToken"
    ''' cookie, and if either is missing the user is sent to log out. Response.Redirect ends the
    ''' response, so a failed check never reaches the permission check or the grid binding. The grid
    ''' is rebound each time, so it reflects the latest stored components after an insert or delete.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        CheckPermission()
        PopulateDatagrid()
    End Sub

    ''' <summary>
    ''' Users without ViewPayComponents are redirected away. Otherwise the Edit and Delete columns
    ''' are hidden when their edit or delete permission is missing. The columns are found by header
    ''' text, so the hiding loops must run before the final loop blanks those headers.
    ''' </summary>
    Sub CheckPermission()
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ViewPayComponents") Then
            Response.Redirect("~/UserPermissions.aspx")
            Exit Sub
        End If

        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditPayComponents") Then
            ' Only the first column headed "Edit" is hidden; the loop stops there.
            Dim i As Integer = 0
            Do While i < Dg_List.Columns.Count
                If Dg_List.Columns(i).HeaderText = "Edit" Then
                    Dg_List.Columns(i).HeaderText = ""
                    Dg_List.Columns(i).Visible = False
                    Exit Do
                End If
                i += 1
            Loop
        End If

        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeletePayComponents") Then
            Dim i As Integer = 0
            Do While i < Dg_List.Columns.Count
                If Dg_List.Columns(i).HeaderText = "Delete" Then
                    Dg_List.Columns(i).HeaderText = ""
                    Dg_List.Columns(i).Visible = False
                    Exit Do
                End If
                i += 1
            Loop
        End If

        ' Still-visible Edit and Delete columns keep their buttons but show an empty header.
        Dim j As Integer = 0
        Do While j < Dg_List.Columns.Count
            If Dg_List.Columns(j).HeaderText = "Delete" Or Dg_List.Columns(j).HeaderText = "Edit" Then
                Dg_List.Columns(j).HeaderText = ""
            End If

            j += 1
        Loop
    End Sub

    ''' <summary>
    ''' Loads components sorted ascending. On any error message the grid is left unbound and nothing
    ''' is shown to the user.
    ''' </summary>
    Private Sub PopulateDatagrid()
        Dim lErrObj As New ErrorObj
        Dim lDtTable As New DataTable
        eBioServerLibrary.Manage.PayComponentManagement.GetPayComponents(lDtTable, lErrObj, " asc")
        If lErrObj.Message <> "" Then
            Exit Sub
        End If
        Dg_List.DataSource = lDtTable
        Dg_List.DataBind()
    End Sub

    Public Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        ' Adds and updates share one path, because the Id decides which action is taken.
        AddOrUpdateLocationDetails(e)
    End Sub

    ''' <summary>
    ''' Reads values from the page's edit controls rather than from e.Record. The outcome, success
    ''' included, is returned to the grid through the record's "Error" field.
    ''' </summary>
    Public Sub AddOrUpdateLocationDetails(ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim lPayComponent As New PayComponent
        Dim lErrObj As New ErrorObj
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditPayComponents") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        lPayComponent.Id = Hdn_Id.Value
        ' Apostrophes are removed from the name and sort order, so "O'Time" is stored as "OTime".
        lPayComponent.Name = Trim(txt_Name.Text).Replace("'", "")
        lPayComponent.Type = drp_Type.SelectedValue
        lPayComponent.SortOrder = Trim(txt_SortOrder.Text).Replace("'", "")

        Dim LogMsg = "Updated"
        ' A hidden Id of 0 marks a new component and yields "Pay Component Added Successfully.";
        ' any other Id reports "Updated".
        If lPayComponent.Id = 0 Then
            LogMsg = "Added"
        End If

        eBioServerLibrary.Manage.PayComponentManagement.AddUpdatePayComponents(lPayComponent, lErrObj)
        If lErrObj.Message <> "" Then
            e.Record("Error") = lErrObj.Message
            Exit Sub
        End If

        e.Record("Error") = "Pay Component " & LogMsg & " Successfully."
    End Sub


    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim lErrObj As New ErrorObj
        ' The Id is converted before the permission check, so a non-numeric hidden value fails
        ' here first.
        Dim liPayComponentId As Integer = CInt(Hdn_Id.Value)

        ' A user with any Location set is refused even when they hold DeletePayComponents.
        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location <> "" OrElse Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeletePayComponents") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If

        eBioServerLibrary.Manage.PayComponentManagement.DeletePayComponent(liPayComponentId, lErrObj)

        If lErrObj.Message <> "" Then
            e.Record("Error") = lErrObj.Message
            Exit Sub
        End If

        e.Record("Error") = "Pay Component Deleted Successfully. "
    End Sub


End Class
