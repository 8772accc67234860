Imports System.Data.SqlClient

Imports Microsoft.Win32

Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Manage

Partial Class Attendance_Employees
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Every request first compares the AuthToken kept in session with the AuthToken cookie. A
    ''' missing value on either side, or any mismatch, sends the user to LogOut.aspx.
    ''' Response.Redirect ends the response there, so nothing below runs for such a request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' Permissions are applied on every request, postbacks included, before the early exit
        ' below, so the grid's Edit and Delete columns are hidden each time the page is built.
        CheckPermission()

        Try
            ' When the posted form carries a value in the hidden source field, the request stops
            ' here, before the lists are filled and before the grid is bound. Any error while
            ' reading the field is swallowed and the page carries on.
            If Request.Form(hidSourceID.UniqueID) <> "" Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        ' Put user code to initialize the page here
        If Not IsPostBack Then
            Dim objErr As New ErrorObj
            Dim dt As New DataTable()
            ' Fills dt with the locations open to the logged-in user, sorted ascending. Problems
            ' are reported in objErr.Message rather than raised as exceptions.
            LocationManagement.GetLocationsByUserId(dt, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, objErr, " asc")

            Dim dr As DataRow
            ' A placeholder row with Id "0" is added, so "0" means that no location is chosen. It
            ' is appended after the sorted rows.
            dr = dt.NewRow
            dr("Id") = "0"
            dr("Code") = "-- Select Location --"
            dt.Rows.Add(dr)

            If objErr.Message <> "" Then
                ' The message is JavaScript-string-encoded, so quotes or line breaks in it cannot
                ' end the alert's string literal early.
                ClientScript.RegisterStartupScript(Me.GetType(), "LocationError", "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(objErr.Message) + "');", True)
            Else
                ' Both lists are bound to the same table, so the edit form's base location and the
                ' filter location offer the same entries, placeholder included.
                drpBaseLocation.DataTextField = "Code"
                drpBaseLocation.DataValueField = "Id"
                drpBaseLocation.DataSource = dt
                drpBaseLocation.DataBind()

                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = dt
                drpLocation.DataBind()
            End If

            drpBaseLocation.SelectedValue = "0"

            ' The Location query value is applied only when it matches an item already in the
            ' list. Any other value, or no value, selects the placeholder "0" instead.
            If Not Request.QueryString("Location") Is Nothing AndAlso Not drpLocation.Items.FindByValue(Request.QueryString("Location")) Is Nothing Then
                drpLocation.SelectedValue = Request.QueryString("Location")
            Else
                drpLocation.SelectedValue = "0"
            End If

            Dim strFilterExpression As String = "w"

            ' btlReset redirects back here with Status and Location in the query string, so the
            ' filter chosen before a reset is restored.
            If Not Request.QueryString("Status") Is Nothing Then
                ddlStatus.SelectedValue = Request.QueryString("Status")
            End If

        End If
        ' Runs on every request that gets past the early exit, using whatever Location and Status
        ' are selected at that point as the filter.
        PopulateDatagrid()
    End Sub

    ''' <summary>
    ''' Without ViewEmployeesAT the user is redirected and Exit Sub is never reached. Without
    ''' EditEmployeesAT or DeleteEmployeesAT, the first column headed "Edit" or "Delete" is hidden.
    ''' Each column's header text is how it is found.
    ''' </summary>
    Public Sub CheckPermission()
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("ViewEmployeesAT") Then
            Response.Redirect("~/UserPermissions.aspx")
            Exit Sub
        End If

        Dim i As Integer

        If Not CType(Session("LoginUser"), User).PermissionList.Contains("EditEmployeesAT") Then
            ' Only the first column headed "Edit" is hidden, because the loop leaves as soon as it
            ' finds one.
            While i < Dg_Employee.Columns.Count
                If Dg_Employee.Columns(i).HeaderText = "Edit" Then
                    Dg_Employee.Columns(i).HeaderText = ""
                    Dg_Employee.Columns(i).Visible = False
                    Exit While
                End If
                i = i + 1
            End While
        End If

        If Not CType(Session("LoginUser"), User).PermissionList.Contains("DeleteEmployeesAT") Then
            i = 0
            While i < Dg_Employee.Columns.Count
                If Dg_Employee.Columns(i).HeaderText = "Delete" Then
                    Dg_Employee.Columns(i).HeaderText = ""
                    Dg_Employee.Columns(i).Visible = False
                    Exit While
                End If
                i = i + 1
            End While
        End If

        ' This must run after the two hiding loops, because they find their columns by these
        ' header texts. Blanking the headers first would leave nothing for them to match.
        i = 0
        While i < Dg_Employee.Columns.Count
            If Dg_Employee.Columns(i).HeaderText = "Delete" Or Dg_Employee.Columns(i).HeaderText = "Edit" Then
                Dg_Employee.Columns(i).HeaderText = ""
            End If
            i = i + 1
        End While
    End Sub

    Private Sub PopulateDatagrid()
        Dim objErr As New ErrorObj
        Dim dv As New DataView
        ' Filters by the chosen location id ("0" for the placeholder) and the chosen status,
        ' within the session user's location and id. Rows come back in dv and errors in objErr.
        EmployeeManagement.GetAttendanceEmployeeDetailsWithFilterExperession(dv, drpLocation.SelectedValue, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, ddlStatus.SelectedValue, objErr, " asc")
        ' The grid is bound only when a table came back and objErr holds no message. Otherwise the
        ' grid is left unbound and no message is shown.
        If Not dv.Table Is Nothing Then
            If objErr.Message <> "" Then
            Else
                ' ToTable copies the view's rows, in the view's order, into a new table for the
                ' grid.
                Dg_Employee.DataSource = dv.ToTable()
                Dg_Employee.DataBind()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the grid's insert callback. Adds and updates both go through
    ''' AddOrUpdateEmployeeDetails, which tells them apart by the hidden employee id.
    ''' </summary>
    Public Sub InsertRecord(sender As Object, e As Obout.Grid.GridRecordEventArgs)
        AddOrUpdateEmployeeDetails(e)
    End Sub
    ''' <summary>
    ''' Every outcome, success included, is written to the record's "Error" field rather than
    ''' raised.
    ''' </summary>
    Public Sub AddOrUpdateEmployeeDetails(e As Obout.Grid.GridRecordEventArgs)
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("EditEmployeesAT") Then
            e.Record("Error") = "You do not have permission to edit employees."
            Return
        End If
        Dim emp As New Employee
        Dim objErr As New ErrorObj
        Dim strMessage As String
        emp.EmployeeId = Hdn_EmployeeId.Value
        ' Single quotes are removed from the trimmed text fields and drop-down values before they
        ' are stored.
        emp.EmployeeName = Trim(txt_employeeName.Text).Replace("'", "")
        emp.EmployeeCode = Trim(txt_Employeecode.Text).Replace("'", "")
        emp.AttendanceLocationId = drpBaseLocation.SelectedValue

        emp.Department = Trim(txt_Department.Text).Replace("'", "")
        emp.Designation = Trim(txt_Designation.Text).Replace("'", "")
        emp.DefaultShiftCode = Trim(txt_DefaultShiftCode.Text).Replace("'", "")
        emp.ReportingTo = Trim(txt_ReportingTo.Text).Replace("'", "")
        emp.WeeklyOff1 = Trim(drp_WeeklyOff1.SelectedValue).Replace("'", "")
        emp.WeeklyOff2 = Trim(drp_WeeklyOff2.SelectedValue).Replace("'", "")
        emp.AllPunchConsideration = Trim(drp_AttendancePunch.SelectedValue).Replace("'", "")
        emp.WorkStatus = drpStatus.SelectedValue.Replace("'", "")
        emp.OverTimeApplicable = drpOTApplicable.SelectedValue.Replace("'", "")
        ' Location receives the selected item's display text (its Code), while
        ' AttendanceLocationId above receives its id.
        emp.Location = drpBaseLocation.SelectedItem.Text
        ' Lists each checked week number followed by a comma. With the second and fourth boxes
        ' checked the value is "2,4,"; with none checked it stays empty.
        emp.WeeklyOffDays = ""
        If chkFirst.Checked = True Then
            emp.WeeklyOffDays = "1,"
        End If
        If chkSecond.Checked = True Then
            emp.WeeklyOffDays = emp.WeeklyOffDays + "2,"
        End If
        If chkThird.Checked = True Then
            emp.WeeklyOffDays = emp.WeeklyOffDays + "3,"
        End If
        If chkFourth.Checked = True Then
            emp.WeeklyOffDays = emp.WeeklyOffDays + "4,"
        End If
        If chkFifth.Checked = True Then
            emp.WeeklyOffDays = emp.WeeklyOffDays + "5,"
        End If

        strMessage = "Updated"
        ' An id of 0 marks a new employee; any other id updates that employee. Only the wording of
        ' the result message depends on this.
        If emp.EmployeeId = 0 Then
            strMessage = "Added"
        End If

        emp.Password = txt_Password.Text
        EmployeeManagement.AddUpdateEmployeeForAttendance(emp, False, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, objErr, False)
        If objErr.Message <> "" Then
            e.Record("Error") = objErr.Message
            Return
        End If
        e.Record("Error") = "Employee " + strMessage + " Successfully."

    End Sub

    Public Sub DeleteRecord(sender As Object, e As Obout.Grid.GridRecordEventArgs)
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("DeleteEmployeesAT") Then
            e.Record("Error") = "You do not have permission to delete employees."
            Exit Sub
        End If
        Dim objErr As New ErrorObj
        Dim empCode As String
        Dim employeeId As Integer
        employeeId = Hdn_EmployeeId.Value
        ' Deletion is keyed by employee code, so the id from the hidden field is first resolved to
        ' its code.
        empCode = EmployeeManagement.GetEmployeeCodeById(employeeId, objErr)
        EmployeeManagement.DeleteEmployee(empCode, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, objErr, False)
        If objErr.Message <> "" Then
            e.Record("Error") = objErr.Message
            Exit Sub
        End If
        e.Record("Error") = "Employee Deleted Successfully. "
    End Sub

    Protected Sub btlReset_Click(sender As Object, e As EventArgs) Handles btlReset.Click
        ' Reset reloads the page with a fresh GET, so the form is cleared. The current location
        ' and status are kept through the query string that Page_Load reads.
        Response.Redirect("Employees.aspx?Location=" + drpLocation.SelectedValue + "&Status=" + ddlStatus.SelectedValue)
    End Sub
End Class
