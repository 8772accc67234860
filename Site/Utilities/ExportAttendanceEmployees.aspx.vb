' Lets an authorised user download employee attendance details as a CSV file, either for one
' location or for all of them. Page_Load checks that the session's AuthToken matches the AuthToken
' cookie and that the logged-in User holds ExportEmployeesA. On the first request it then fills
' the location list. btn_OK_Click passes the chosen location and the session user's location and
' id to EmployeeManagement, turns each returned row into one CSV line, and writes the text to the
' response as an attachment.
Imports System.Data
Imports System.Data.SqlClient
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Manage

Partial Class Utilities_ExportAttendanceEmployees
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' If either token is missing, or the two do not match, the user is sent to the logout
        ' page.
        If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("ExportEmployeesA") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else

            If Not IsPostBack Then
                Dim ErrorObj As New ErrorObj
                Dim dtTemp As New DataTable
                Dim drTemp As DataRow
                LocationManagement.GetLocationsByUserId(dtTemp, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, ErrorObj, " asc")
                ' The All Locations row is added after loading, so it appears last in the list;
                ' its Id of 0 is the value selected below.
                drTemp = dtTemp.NewRow
                drTemp("Id") = "0"
                drTemp("Code") = "-- All Locations --"
                dtTemp.Rows.Add(drTemp)
                If Not ErrorObj.Message = "" Then
                    ClientScript.RegisterStartupScript(Me.GetType(), "LocationError", "alert('Locations could not be loaded.');", True)
                Else
                    drpLocation.DataTextField = "Code"
                    drpLocation.DataValueField = "Id"
                    drpLocation.DataSource = dtTemp
                    drpLocation.DataBind()
                End If
                drpLocation.SelectedValue = "0"
            End If

        End If

    End Sub

    Protected Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim ErrorObj As New ErrorObj
        Dim ViewEmployees As New DataView
        EmployeeManagement.GetAttendanceEmployeeDetailsWithFilterExperession(ViewEmployees, drpLocation.SelectedValue, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, "", ErrorObj, " asc")
        If Not ErrorObj.Message = "" Then
            ClientScript.RegisterStartupScript(Me.GetType(), "ExportError", "alert('Employee details could not be loaded.');", True)
            Exit Sub
        End If
        Dim ResString As String = "EmployeeCode,EmployeeName,Location,Department,Designation,Default Shift Code,Weekly Off 1,Weekly Off 2,Weekly Off 2 Weeks,All Attendance Punch,Reporting To,Work Status,Is Overtime Applicable,Password" & vbCrLf
        Dim Row As Object
        Dim WeeklyOffDays As String
        For Each Row In ViewEmployees.Table.Rows
            WeeklyOffDays = ""
            ' The stored value loses its last character, so "1,2," becomes "1,2"; an empty value
            ' is exported as an empty quoted field.
            If Row("WeeklyOffDays").ToString <> "" Then
                WeeklyOffDays = Row("WeeklyOffDays").ToString.Substring(0, Row("WeeklyOffDays").ToString.Length - 1)
            End If

            ' The code gets an ID= prefix and the reporting-to value a quoted Codes= prefix.
            ' Weekly off days are quoted so that commas inside them stay in one field, and the
            ' Password column is left empty.
            ResString = ResString + "ID=" + Row("EmployeeCode") + "," + Row("EmployeeName") + "," + Row("AttendanceLocation") + "," + Row("Department") + "," + Row("Designation") + "," + Row("DefaultShiftCode") + "," + Row("WeeklyOff1") + "," + Row("WeeklyOff2") + ",""" + WeeklyOffDays + """," + Row("AllPunchConsideration") + ",""Codes=" + Row("ReportingTo") + """," + Row("WorkStatus") + "," + Row("OverTimeApplicable") + "," + "" & vbCrLf

        Next

        Response.AddHeader("Content-Disposition", "attachment; filename=Employeelist_Attendance.csv")
        Response.ContentType = "application/vnd.ms-excel"
        Response.Write(ResString)
        Response.Flush()
        ' Ending the response stops the page markup from being written after the CSV text.
        Response.End()

    End Sub


End Class
