' Lets a logged-in user holding the ExportDevices permission download a CSV list of devices. Every
' request first requires the session AuthToken to match the AuthToken cookie. Otherwise the user
' is sent to the logout page. On the first load, a location dropdown is filled from the user's
' locations. The OK click reads the chosen location, fetches that location's devices and writes
' them straight to the response as a file attachment.
Option Explicit On
Imports System.Web.UI
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common

Partial Class Utilities_ExportDevices
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing token in either the session or the cookie counts the same as a mismatch.
        If (Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing) Then
            If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        ' Response.Redirect ends the request, so this permission check is reached only after the
        ' token check passed.
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("ExportDevices") Then
            Response.Redirect("~/UserPermissions.aspx")
        ElseIf Not IsPostBack Then
            'bind Location
            Dim objErr As New ErrorObj
            Dim dt As New DataTable
            LocationManagement.GetLocationsByUserId(dt, CType(Session("LoginUser"), User).Location, CStr(CType(Session("LoginUser"), User).UserId), objErr, " asc")
            ' The "0" row is added after the fetched rows, so "-- All Locations --" is listed last
            ' even though it is selected by default.
            Dim dr As DataRow = dt.NewRow()
            dr("Id") = "0"
            dr("Code") = "-- All Locations --"
            dt.Rows.Add(dr)

            If objErr.Message <> "" Then
                ClientScript.RegisterStartupScript(Me.GetType(), "LocationError", "alert('Locations could not be loaded.');", True)
            Else
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = dt
                drpLocation.DataBind()
            End If
            drpLocation.SelectedValue = "0"
        End If
    End Sub

    Protected Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim ObjErr As New ErrorObj
        Dim UserView As New DataView
        DeviceManagement.GetDevices(UserView, drpLocation.SelectedValue, CType(Session("LoginUser"), User).Location, CStr(CType(Session("LoginUser"), User).UserId), ObjErr)
        If ObjErr.Message <> "" Then
            ClientScript.RegisterStartupScript(Me.GetType(), "ExportError", "alert('Devices could not be loaded.');", True)
            Exit Sub
        End If
        Dim strCSV As String = "Device Name,Serial Number,Direction,Timezone,Location,Activation Code,Is Attendance Device" & vbNewLine
        For Each row As Object In UserView.Table.Rows
            ' Each row becomes one line in the header's column order. Only the direction is
            ' wrapped in quotes, and the activation code gets a "Code=" prefix.
            strCSV = strCSV + row("DeviceName") + "," + row("SerialNumber") + "," + """" + row("DeviceDirection") + """" + "," + row("TimeZone") + "," + row("Location") + "," + "Code=" + row("ActivationCode") + "," + row("IsAttendanceDevice")
            strCSV += vbNewLine
        Next

        Response.AddHeader("Content-Disposition", "attachment; filename=Devicelist.csv")
        Response.ContentType = "application/vnd.ms-excel"

        Response.Write(strCSV)
        Response.Flush()
        ' Ending the response here keeps the page's own markup out of the downloaded CSV.
        Response.End()
    End Sub

End Class
