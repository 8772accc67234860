' Builds a CSV of employees for a chosen location and sends it to the browser as a download.
' Page_Load first requires the session's AuthToken to match the AuthToken cookie and the logged-in
' user to hold the ExportEmployees permission. On the first request it then fills the location
' list. btn_OK_Click reads that selection and fetches the employees visible to the user. It adds
' biometric counts for each employee and writes the whole text as the response.
Imports System.Data
Imports eBioServerLibrary
Imports eBioServerLibrary.Manage
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO.Stream
Imports eBioServerLibrary.Common
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Data.Common
Imports System.Globalization

Partial Class Utilities_ExportEmployees
	Inherits System.Web.UI.Page

	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		' A missing token on either side, or a mismatch, sends the user to the logout page before
		' the permission check runs.
		If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
			If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
				Response.Redirect("~/LogOut.aspx")
			End If
		Else
			Response.Redirect("~/LogOut.aspx")
		End If


        If (CType(Session("LoginUser"), Data.Admin.User)).PermissionList.Contains("ExportEmployees") = False Then
            Response.Redirect("~/UserPermissions.aspx")

        Else
            ' The list is filled only on the first request; on postbacks its items and selection
            ' come back from view state.
            If IsPostBack = False Then
                Dim Err As New Data.Common.ErrorObj
                Dim dtLocation As New DataTable
                Dim drRow As DataRow

                eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(dtLocation, CType(Session("LoginUser"), Data.Admin.User).Location, CType(Session("LoginUser"), Data.Admin.User).UserId, Err, " asc")

                ' The extra entry with Id 0 is appended after the loaded locations and is the one
                ' selected by default.
                drRow = dtLocation.NewRow
                drRow("Id") = "0"
                drRow("Code") = "-- All Locations --"
                dtLocation.Rows.Add(drRow)

                If (Err.Message <> "") Then
                    ClientScript.RegisterStartupScript(Me.GetType(), "LocationError", "alert('Locations could not be loaded.');", True)
                Else
                    drpLocation.DataTextField = "Code"
                    drpLocation.DataValueField = "Id"
                    drpLocation.DataSource = dtLocation
                    drpLocation.DataBind()
                End If
                drpLocation.SelectedValue = "0"
            End If
        End If

	End Sub

	Protected Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click

		Dim Err As New Data.Common.ErrorObj
		Dim dvEmployeeDetails As New DataView
        ' The header has fourteen columns, matching the fourteen values written for each employee
        ' below.
        Dim EmployeeList As String = "EmployeeCode,EmployeeName,Base Location,Access Location,Role,Card Number,Verification Type,Expiry From,Expiry To,Group Id,FP Count,Face Count,AI Face Count,Palm Count" + vbCrLf


		eBioServerLibrary.Manage.EmployeeManagement.GetEmployeeDetailsWithFilterExperession(dvEmployeeDetails, drpLocation.SelectedValue, CType(Session("LoginUser"), Data.Admin.User).Location, CType(Session("LoginUser"), Data.Admin.User).UserId, Err, " asc")
		If (Err.Message <> "") Then
			ClientScript.RegisterStartupScript(Me.GetType(), "ExportError", "alert('Employee details could not be loaded.');", True)
			Exit Sub
		End If

		Dim strArray As String()
		Dim FromDate As String
		Dim ToDate As String
		Dim FPCount As Integer
		Dim FaceCount As Integer
		Dim FaceAICount As Integer
		Dim PALMCount As Integer


		' Rows are read from the view's underlying table, so they come in table order and any row
		' filter on the view does not apply.
		For Each Employee As Object In dvEmployeeDetails.Table.Rows
			' These defaults stay in the row when an expiry value cannot be converted to a
			' DateTime, for example when it is DBNull, because the empty Catch blocks swallow the
			' cast error.
			FromDate = "2000-01-01"
			ToDate = "3000-01-01"
			FPCount = 0 : FaceCount = 0 : FaceAICount = 0 : PALMCount = 0

			Try
				Dim dtFromDate As DateTime
				dtFromDate = Employee("ExpiryFrom")
				FromDate = dtFromDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InstalledUICulture)
			Catch ex As Exception

			End Try
			Try
				Dim dtToDate As DateTime
				dtToDate = Employee("ExpiryTo")
				ToDate = dtToDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InstalledUICulture)
			Catch ex As Exception

			End Try

			' Each comma-separated entry is counted in at most one bucket, checked in this order,
			' so the first match wins; for example "FP0,FACE0,AI1" gives FP 1, Face 1, AI 1, Palm
			' 0.
			strArray = eBioServerLibrary.Manage.EmployeeManagement.GetEmployeeBiometricList(Employee("EmployeeCode"), Err).Split(","c)
			For Each str As String In strArray
				If str.Contains("FP") Then
					FPCount += 1
				ElseIf str.Contains("FACE0") Then
					FaceCount += 1
				ElseIf str.Contains("AI") Then
					FaceAICount += 1
                ElseIf str.Contains("PALM0") Then
                    PALMCount += 1
                End If
			Next


            ' Only the access location is wrapped in quotes, so commas inside it stay within one
            ' CSV field; the ID=, CARD= and DateTime= prefixes are written into the values
            ' themselves.
            EmployeeList = EmployeeList + "ID=" + Employee("EmployeeCode") + "," + Employee("EmployeeName") + "," + Employee("AttendanceLocation") + "," + """" + Employee("Location") + """" + "," + Employee("Role") + ",CARD=" + Employee("EmployeeRFIDNumber") + "," + Employee("VerificationTypeName") + ",DateTime=" + FromDate + ",DateTime=" + ToDate + "," + Employee("GroupId") & "," & FPCount & "," & FaceCount & "," & FaceAICount & "," & PALMCount
            EmployeeList += vbCrLf
		Next

		' Content-Disposition makes the browser save the text under this file name, and
		' Response.End stops the page so no page markup follows the CSV.
		Response.AddHeader("Content-Disposition", "attachment; filename=Employeelist_AccessControl.csv")
		Response.ContentType = "application/vnd.ms-excel"
        Response.Write(EmployeeList)
		Response.Flush()
		Response.End()

	End Sub

End Class
