Imports Obout.Grid
Imports System.Data
Imports eBioServerLibrary
Imports eBioServerLibrary.Utilities
Imports System.Collections.Generic
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class Manage_DeviceVisitors
    Inherits System.Web.UI.Page
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The token kept in the session must equal the AuthToken cookie. If either one is missing
        ' or they differ, the user is sent to the logout page, and that redirect ends this
        ' request.
        If (Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing) Then
            If Not (Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value)) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        ' Without a logged-in user, the page renders with no permission check and no grid data.
        If (Session("LoginUser") Is Nothing) Then
            Return
        End If
        If Not CType(Session("LoginUser"), Data.Admin.User).PermissionList.Contains("DeviceVisitors") Then
            Response.Redirect("~/UserPermissions.aspx")
            Return
        End If

        PopulateDatagrid()
    End Sub

    Public Sub PopulateDatagrid()
        ' The Id query value is decoded into name-value pairs, and its sessionid must match the
        ' current session, so a link opened under another session goes to logout.
        If Not ((URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid")) = Session.SessionID) Then
            Response.Redirect("~/LogOut.aspx")
        End If
        Dim _DeviceId As String
        Dim _ErrorObj As New Data.Common.ErrorObj
        Dim ds As New DataSet
        Dim _DataView As New DataView


        _DeviceId = (URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "DeviceId"))

        ' On failure the ErrorObj message is set and the grid is left unbound; otherwise the first
        ' table of the dataset feeds the grid.
        Call Manage.DeviceManagement.GetDeviceVisitors(ds, _DeviceId, _ErrorObj, " asc")

        If _ErrorObj.Message <> "" Then
            Return
        End If
        _DataView = ds.Tables(0).DefaultView

        Dg_Employees.DataSource = _DataView
        Dg_Employees.DataBind()

    End Sub

    ''' <summary>
    ''' Each rebind repeats the session check and the query.
    ''' </summary>
    Public Sub RebindGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        PopulateDatagrid()
    End Sub
End Class
