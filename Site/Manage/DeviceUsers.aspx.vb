Imports System.Web.UI

Partial Class Manage_DeviceUsers
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' Guards the LoginUser cast below; without a user the grid is not bound.
        If Session("LoginUser") Is Nothing Then
            Exit Sub
        End If

        'Check Permissions
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeviceEmployees") Then
            Response.Redirect("~/UserPermissions.aspx")
            Exit Sub
        End If

        ' The grid is rebound on every request, postbacks included.
        PopulateDatagrid()
    End Sub

    Public Sub PopulateDatagrid()
        ' The encoded Id query string must carry a sessionid equal to the current session,
        ' otherwise the user is logged out; DeviceId comes from the same decoded string.
        If eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid") <> Session.SessionID Then
            Response.Redirect("~/LogOut.aspx")
        End If
        Dim DeviceId As String = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "DeviceId")
        Dim ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
        Dim objDs As New DataSet
        Dim objView As New DataView

        eBioServerLibrary.Manage.DeviceManagement.GetDeviceEmployees(objDs, DeviceId, ErrorObj, " asc")

        ' Renames the column so the grid's "EmployeeId" binding finds it.
        objDs.Tables(0).Columns("EMPLOYEEID").ColumnName = "EmployeeId"

        ' Binds only when the lookup reported no error.
        If ErrorObj.Message = "" Then
            objView = objDs.Tables(0).DefaultView
            Dg_Employees.DataSource = objView
            Dg_Employees.DataBind()
        End If

    End Sub

    Public Sub RebindGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        PopulateDatagrid()
    End Sub

End Class
