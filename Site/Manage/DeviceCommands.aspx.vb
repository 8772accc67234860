Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Manage


Partial Class Manage_DeviceCommands
    Inherits System.Web.UI.Page

    Private DeviceCommandId As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The session token and the AuthToken cookie must both exist and match; otherwise the user
        ' is sent to LogOut.aspx, and Response.Redirect ends the response so the code below never
        ' runs.
        If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        'Check Permissions
        CheckPermission()

        ' The grid is bound only on the first load; later postbacks are refreshed by the delete
        ' handlers or RebindGrid.
        If Not IsPostBack Then
            PopulateDatagrid()
        End If

    End Sub


    ''' <summary>
    ''' Casts the session's LoginUser and redirects to UserPermissions.aspx unless its permission
    ''' list contains "DeviceCommands".
    ''' </summary>
    Public Sub CheckPermission()
        'Check Permissions
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeviceCommands") Then
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub

    ''' <summary>
    ''' Grid delete handler: the id is read from the hidden field Hdn_DeviceCommandId, not from
    ''' e.Record, and the outcome is written back into the record's "Error" field.
    ''' </summary>
    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)


        Dim ErrObj As New eBioServerLibrary.Data.Common.ErrorObj


        DeviceCommandId = CInt(Hdn_DeviceCommandId.Value)

        DeviceManagement.DeleteDeviceCommandById(DeviceCommandId, ErrObj)

        ' An empty ErrObj.Message means the delete succeeded.
        If ErrObj.Message <> "" Then
            e.Record("Error") = ErrObj.Message
            Exit Sub
        End If

        e.Record("Error") = "Device Command Deleted Successfully. "

    End Sub

    ''' <summary>
    ''' Loads commands filtered by the logged-in user's location and user id; on error an alert is
    ''' shown and the grid is left unbound.
    ''' </summary>
    Private Sub PopulateDatagrid()
        Dim LoginLocation As String

        Dim ObjView As New DataView
        Dim ErrObj As New eBioServerLibrary.Data.Common.ErrorObj

        LoginLocation = CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location
        DeviceManagement.GetDeviceCommands(ObjView, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, ErrObj)

        If ErrObj.Message <> "" Then
            ShowMessage(ErrObj.Message)
            Exit Sub
        End If

        Dg_DeviceCommands.DataSource = ObjView
        Dg_DeviceCommands.DataBind()

    End Sub
    Public Sub RebindGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        PopulateDatagrid()
    End Sub

    ''' <summary>
    ''' Deletes the selected rows one at a time and stops at the first failure. With three rows
    ''' selected and the second failing, the first stays deleted, the third is never tried, and the
    ''' grid is rebound so the removed row disappears.
    ''' </summary>
    Protected Sub btn_SelectedRecord_Click(sender As Object, e As EventArgs) Handles btn_SelectedRecord.Click
        Dim ErrorObj As eBioServerLibrary.Data.Common.ErrorObj
        If Not Me.Dg_DeviceCommands.SelectedRecords Is Nothing Then
            For Each rec As Hashtable In Dg_DeviceCommands.SelectedRecords
                DeviceCommandId = CInt(rec("DeviceCommandId"))
                ErrorObj = New eBioServerLibrary.Data.Common.ErrorObj
                DeviceManagement.DeleteDeviceCommandById(DeviceCommandId, ErrorObj)
                If ErrorObj.Message <> "" Then
                    ShowMessage(ErrorObj.Message)
                    PopulateDatagrid()
                    Exit Sub
                End If
            Next
            ShowMessage("Device Command Deleted Successfully. ")
            PopulateDatagrid()
        End If
    End Sub

    ''' <summary>
    ''' Wraps the text in a JavaScript alert registered under the key "regJSval". A second
    ''' registration with the same key in one request is ignored, so only the first message shows.
    ''' </summary>
    Public Sub ShowMessage(ByVal Msg As String)
        Msg = "<script language=JavaScript> alert('" & Msg & "'); </script>"
        Page.RegisterStartupScript("regJSval", Msg)
    End Sub

End Class
