' Exports employee leave limits as a downloadable CSV file, after checking that the session's
' AuthToken matches the cookie and that the user holds the ExportLeaveLimits permission. On first
' load it fills a location list and a six-entry year list. When OK is clicked it reads the leave
' types and the employees for the chosen location. It then writes one column per leave type code
' and one row per employee, each cell holding that employee's limit for the selected year.
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.SessionState

Partial Class Utilities_ExportLeaveLimits
    Inherits System.Web.UI.Page
#Region " Properties "

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return Context.Profile
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return Context.ApplicationInstance
        End Get
    End Property

#End Region
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both the session token and the cookie must exist and be equal; a missing value or a
        ' mismatch sends the user to LogOut.aspx.
        If Not (Session("AuthToken") Is Nothing) AndAlso Not (Request.Cookies("AuthToken") Is Nothing) Then
            If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        ' Users without the ExportLeaveLimits entry in their permission list are sent to
        ' UserPermissions.aspx instead of seeing the form.
        If Not (CType(Session("LoginUser"), User)).PermissionList.Contains("ExportLeaveLimits") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            If Not IsPostBack Then
                Dim Err As New ErrorObj
                Dim Locations As DataTable
                Dim drFirst As DataRow
                Locations = New DataTable
                LocationManagement.GetLocationsByUserId(Locations, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, Err, " asc")


                ' The "All Locations" row with Id "0" is added after the fetched rows, so it is
                ' bound at the end of the list.
                drFirst = Locations.NewRow
                drFirst.Item("Id") = "0"
                drFirst.Item("Code") = "-- All Locations --"
                Locations.Rows.Add(drFirst)


                If Err.Message <> "" Then
                    ClientScript.RegisterStartupScript(Me.GetType(), "LocationError", "alert('Locations could not be loaded.');", True)

                Else
                    drpLocation.DataTextField = "Code"
                    drpLocation.DataValueField = "Id"
                    drpLocation.DataSource = Locations
                    drpLocation.DataBind()
                End If
                ' Sets "All Locations" as the default choice.
                drpLocation.SelectedValue = "0"
                Dim Year As String = Now.Year
                ' The list runs from three years before the current year to two years after it,
                ' making six entries in ascending order.
                ddlYears.Items.Add(New ListItem(CDbl(Year) - 3, CDbl(Year) - 3))
                ddlYears.Items.Add(New ListItem(CDbl(Year) - 2, CDbl(Year) - 2))
                ddlYears.Items.Add(New ListItem(CDbl(Year) - 1, CDbl(Year) - 1))
                ddlYears.Items.Add(New ListItem(Year, Year))
                ddlYears.Items.Add(New ListItem(CDbl(Year) + 1, CDbl(Year) + 1))
                ddlYears.Items.Add(New ListItem(CDbl(Year) + 2, CDbl(Year) + 2))
                ' The query-string Year is used only if it matches one of the six entries, because
                ' setting SelectedValue to a value not in the list would throw.
                If Not Request.QueryString("Year") Is Nothing AndAlso Not ddlYears.Items.FindByValue(Request.QueryString("Year")) Is Nothing Then
                    Year = Request.QueryString("Year")
                End If
                ddlYears.SelectedValue = Year
            End If
        End If
    End Sub

    Protected Sub btn_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_OK.Click

        Dim i As Integer
        Dim Err As New ErrorObj

        Dim dvEmployees As New DataView
        Dim dvLeaveTypes As New DataView
        LeaveTypeManagement.GetLeaveTypes(dvLeaveTypes, Err, " asc")
        EmployeeManagement.GetAttendanceEmployeeDetailsWithFilterExperession(dvEmployees, drpLocation.SelectedValue, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, "", Err, " asc")
        ' One ErrorObj is shared by both lookups, so a failure in either one stops the export.
        If Err.Message <> "" Then
            ClientScript.RegisterStartupScript(Me.GetType(), "ExportError", "alert('Leave limits could not be exported.');", True)
            Exit Sub
        End If

        ' The header row is EmployeeCode, EmployeeName, then each leave type's Code, in the order
        ' the leave types were returned.
        Dim Types As String = "EmployeeCode,EmployeeName"
        For i = 0 To dvLeaveTypes.Table.Rows.Count - 1
            Types &= "," & dvLeaveTypes.Table.Rows(i).Item("Code")
        Next
        Types += vbCrLf

        Dim drEmployee As Object

        For Each drEmployee In dvEmployees.Table.Rows
            ' Each data row follows the header's column order: the two employee fields, then one
            ' limit per leave type for the selected year.
            Types = Types + drEmployee("EmployeeCode") + "," + drEmployee("EmployeeName")
            For i = 0 To dvLeaveTypes.Table.Rows.Count - 1
                Types &= "," & EmployeeManagement.GetEmployeeLeaveLimit(drEmployee("EmployeeId"), dvLeaveTypes.Table.Rows(i).Item("Id"), ddlYears.SelectedValue, Err)
            Next

            Types += vbCrLf
        Next
        ' The content is sent as an attachment named LeaveLimits.csv, and Response.End stops the
        ' page so that only the CSV text reaches the client.
        Response.AddHeader("Content-Disposition", "attachment; filename=LeaveLimits.csv")
        Response.ContentType = "application/vnd.ms-excel"
        Response.Write(Types)
        Response.Flush()
        Response.End()

    End Sub
End Class
