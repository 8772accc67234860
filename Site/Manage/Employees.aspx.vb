Imports System.Drawing
Imports eBioServerLibrary
Imports eBioServerLibrary.Manage

''' <summary>
''' The page declares its own control fields, which ASP.NET binds by control ID when it builds the
''' page from markup.
''' </summary>
Public Class Manage_Employees
    Inherits System.Web.UI.Page

    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents MyHeader As Global.header
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label
    Protected WithEvents drpLocation As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents btnGo As Global.System.Web.UI.WebControls.Button
    Protected WithEvents hidSourceID As Global.System.Web.UI.WebControls.HiddenField
    Protected Id As Global.Obout.Grid.Column
    Protected EmployeeCode As Global.Obout.Grid.Column
    Protected EmployeeName As Global.Obout.Grid.Column
    Protected Column2 As Global.Obout.Grid.Column
    Protected Column1 As Global.Obout.Grid.Column
    Protected Column3 As Global.Obout.Grid.Column
    Protected WithEvents tplEditBtn As Global.Obout.Grid.GridTemplate
    Protected WithEvents tplAddBtn As Global.Obout.Grid.GridTemplate
    Protected WithEvents tplViewEmployeeBiometricsBtn As Global.Obout.Grid.GridTemplate
    Protected WithEvents tplViewQR As Global.Obout.Grid.GridTemplate
    Protected WithEvents tplLocations As Global.Obout.Grid.GridTemplate
    Protected WithEvents Dg_Employee As Global.Obout.Grid.Grid
    Protected WithEvents txt_Employeecode As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_employeeName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents drpBaseLocation As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents txt_CardNumber As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_Location As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_EmpDevicePassword As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents drp_Role As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents drp_VerificationType As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Txt_GroupId As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_ExpiryFrom As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_ExpiryTo As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Hdn_EmployeeId holds the id of the employee being edited, 0 for a new one. Hdn_SaveOption
    ''' selects which save InsertRecord performs.
    ''' </summary>
    Protected WithEvents Hdn_EmployeeId As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Hdn_SaveOption As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Lbl_InvalidError As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Flyout1 As Global.OboutInc.Flyout2.Flyout
    Protected WithEvents lblCode As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblName As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lst_AvailableLocations As Global.System.Web.UI.WebControls.ListBox
    Protected WithEvents btn_next As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btn_NextAll As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btn_Previous As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btn_PreviousAll As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents lst_AllowedLocations As Global.System.Web.UI.WebControls.ListBox
    Protected WithEvents Lbl_InvalidError1 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Hdn_Locations holds every location code open to the user, each followed by a comma.
    ''' Hdn_SelectedLocations holds the chosen access codes; its last character is dropped before
    ''' saving.
    ''' </summary>
    Protected WithEvents Hdn_Locations As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Hdn_SelectedLocations As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents wnd_LocationsDeatils As Global.OboutInc.Window.Window
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

#Region "Page events"

    ''' <summary>
    ''' Redirects to LogOut.aspx when the session token is missing, when the cookie is missing, or
    ''' when the two differ. Redirect ends the response in each case.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Session("AuthToken") IsNot Nothing Then
            If Request.Cookies("AuthToken") IsNot Nothing Then
                If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                    Response.Redirect("~/LogOut.aspx")
                End If
            Else
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        ' Runs before the early exit so the grid's columns are adjusted on every request.
        CheckPermission()

        Try
            ' A non-empty hidden source field stops the request here, before the lists are filled
            ' and the grid is bound. Errors while reading it are swallowed.
            If Not Request.Form(hidSourceID.UniqueID) = ("") Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        If Not IsPostBack Then
            Dim err As New eBioServerLibrary.Data.Common.ErrorObj
            Dim dt As New DataTable
            eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(dt, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, err, " asc")

            ' Built before the placeholder row is added, so the placeholder never appears in it.
            ' Codes A and B give "A,B,".
            For Each obj In dt.Rows
                Hdn_Locations.Value = Hdn_Locations.Value & obj("Code") & ","
            Next

            Dim dr As DataRow
            dr = dt.NewRow
            dr.Item("Id") = "0"
            dr.Item("Code") = "-- Select Location --"
            dt.Rows.Add(dr)

            ' On a lookup error neither list is bound and no message is shown.
            If Not err.Message = "" Then
            Else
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

            ' Keeps the Location passed by btnGo only if it is still in the list; otherwise the
            ' placeholder "0" is selected.
            If Not Request.QueryString("Location") Is Nothing AndAlso Not drpLocation.Items.FindByValue(Request.QueryString("Location")) Is Nothing Then
                drpLocation.SelectedValue = Request.QueryString("Location")
            Else
                drpLocation.SelectedValue = "0"
            End If

        End If
        ' Bound on every request past the early exit, filtered by the location currently selected.
        PopulateDatagrid()

    End Sub

    ''' <summary>
    ''' Redirects without ViewEmployeesAC. Without EditEmployeesAC or DeleteEmployeesAC, the first
    ''' column headed "Edit" or "Delete" is hidden.
    ''' </summary>
    Sub CheckPermission()
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ViewEmployeesAC") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditEmployeesAC") Then
                Dim iCol As Integer = 0
                While iCol < Dg_Employee.Columns.Count
                    If Dg_Employee.Columns(iCol).HeaderText = "Edit" Then
                        Dg_Employee.Columns(iCol).HeaderText = ""
                        Dg_Employee.Columns(iCol).Visible = False
                        Exit While
                    End If
                    iCol = iCol + 1
                End While
            End If

            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteEmployeesAC") Then
                Dim iCol As Integer = 0
                While iCol < Dg_Employee.Columns.Count
                    If Dg_Employee.Columns(iCol).HeaderText = "Delete" Then
                        Dg_Employee.Columns(iCol).HeaderText = ""
                        Dg_Employee.Columns(iCol).Visible = False
                        Exit While
                    End If
                    iCol = iCol + 1
                End While
            End If

            Dim jCol As Integer = 0
            ' Runs after the hiding loops, which need these header texts to find their columns.
            ' Afterwards no column shows the words "Edit" or "Delete".
            While jCol < Dg_Employee.Columns.Count
                If Dg_Employee.Columns(jCol).HeaderText = "Delete" Or Dg_Employee.Columns(jCol).HeaderText = "Edit" Then
                    Dg_Employee.Columns(jCol).HeaderText = ""
                End If
                jCol = jCol + 1
            End While

        End If

    End Sub


#End Region


#Region "Grid related methods"

    Private Sub PopulateDatagrid()
        Dim err As New eBioServerLibrary.Data.Common.ErrorObj
        Dim Dv As New DataView
        Dim sortexpr As String = " asc"
        ' The lookup returns upper-case column names.
        EmployeeManagement.GetEmployeeDetailsWithFilterExperession(Dv, drpLocation.SelectedValue, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, err, sortexpr)
        If Not Dv.Table Is Nothing Then
            ' These renames turn the upper-case names into the names the grid columns expect, so
            ' "EMPLOYEEID" becomes "EmployeeId". The returned table must contain all ten columns
            ' for the renames to succeed.
            Dv.Table.Columns("EMPLOYEEID").ColumnName = "EmployeeId"
            Dv.Table.Columns("EMPLOYEENAME").ColumnName = "EmployeeName"
            Dv.Table.Columns("EMPLOYEECODE").ColumnName = "EmployeeCode"
            Dv.Table.Columns("LOCATION").ColumnName = "Location"
            Dv.Table.Columns("ROLE").ColumnName = "Role"
            Dv.Table.Columns("VERIFICATIONTYPE").ColumnName = "VerificationType"
            Dv.Table.Columns("VERIFICATIONTYPENAME").ColumnName = "VerificationTypeName"
            Dv.Table.Columns("EXPIRYFROM").ColumnName = "ExpiryFrom"
            Dv.Table.Columns("EXPIRYTO").ColumnName = "ExpiryTo"
            Dv.Table.Columns("GROUPID").ColumnName = "GroupId"


            ' The error is checked only after renaming. On error the grid is left unbound.
            If Not err.Message = "" Then
                Exit Sub
            End If
            Dg_Employee.DataSource = Dv.ToTable
            Dg_Employee.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' "Employee" saves the employee form. Any other value, empty included, saves the access
    ''' locations instead.
    ''' </summary>
    Public Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        If Hdn_SaveOption.Value = "Employee" Then
            AddOrUpdateEmployeeDetails(e)
        Else
            UpdateEmployeeAccess(e)
        End If
    End Sub

    ''' <summary>
    ''' Checks run in this order: base location, From date, To date, then date range. After that,
    ''' only updates need EditEmployeesAC. The first failing check writes its message and stops.
    ''' </summary>
    Public Sub AddOrUpdateEmployeeDetails(ByVal e As Obout.Grid.GridRecordEventArgs)

        Dim empobj As New eBioServerLibrary.Data.Master.Employee
        Dim err As New eBioServerLibrary.Data.Common.ErrorObj
        empobj.EmployeeId = Hdn_EmployeeId.Value
        empobj.EmployeeName = Trim(txt_employeeName.Text)
        empobj.EmployeeCode = Trim(txt_Employeecode.Text)
        empobj.Location = Trim(txt_Location.Text)
        empobj.Role = drp_Role.SelectedItem.Value
        empobj.VerificationType = drp_VerificationType.SelectedItem.Value
        empobj.ExpiryFrom = txt_ExpiryFrom.Text
        empobj.ExpiryTo = txt_ExpiryTo.Text
        empobj.GroupId = Txt_GroupId.Text

        ' "0" is the placeholder row, so no base location was picked.
        If drpBaseLocation.SelectedValue = "0" Then
            e.Record.Item("Error") = "Please select Base Location"
            Exit Sub
        Else
            empobj.AttendanceLocationId = drpBaseLocation.SelectedValue
        End If

        Dim Dtfrom As DateTime
        Dim Dtto As DateTime

        Try
            ' CDate parses with the current culture. ExpiryFrom and ExpiryTo keep the raw text;
            ' the parsed values are used only for these checks.
            Dtfrom = CDate(txt_ExpiryFrom.Text)
        Catch ex As Exception
            e.Record.Item("Error") = "Invalid Expiry From Date"
            Exit Sub
        End Try

        Try
            Dtto = CDate(txt_ExpiryTo.Text)
        Catch ex As Exception
            e.Record.Item("Error") = "Invalid Expiry To Date"
            Exit Sub
        End Try

        ' Equal dates pass; only a To date before the From date is refused.
        If Dtto < Dtfrom Then
            e.Record.Item("Error") = "Invalid Expiry Dates"
            Exit Sub
        End If

        ' A blank box leaves EmployeeDevicePassword unset on this object.
        If Not txt_EmpDevicePassword.Text.Trim = "" Then
            empobj.EmployeeDevicePassword = txt_EmpDevicePassword.Text.Replace("'", "")
        End If
        ' The card number is always set, with quotes removed, and may be empty.
        empobj.EmployeeRFIDNumber = txt_CardNumber.Text.Replace("'", "")

        Dim cMessage As String = "Updated"
        ' New records skip the permission check; only a non-zero id needs EditEmployeesAC.
        If empobj.EmployeeId = 0 Then
            cMessage = "Added"
        ElseIf Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditEmployeesAC") Then
            e.Record.Item("Error") = "No Permission."
            Exit Sub
        End If

        EmployeeManagement.AddUpdateEmployee(empobj, False, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, err, False)
        If Not err.Message = "" Then
            e.Record.Item("Error") = err.Message
        Else
            e.Record.Item("Error") = "Employee " + cMessage + " Successfully."
        End If

    End Sub

    ''' <summary>
    ''' Saves the employee's access locations from the comma-terminated code list, so "A,B," is
    ''' stored as "A,B".
    ''' </summary>
    Public Sub UpdateEmployeeAccess(ByVal e As Obout.Grid.GridRecordEventArgs)

        Dim empobj As New eBioServerLibrary.Data.Master.Employee
        Dim err As New eBioServerLibrary.Data.Common.ErrorObj

        empobj.EmployeeId = Hdn_EmployeeId.Value
        empobj.Location = Hdn_SelectedLocations.Value

        ' A non-zero Length counts as True, so an empty list skips the Substring and stays empty
        ' rather than calling Substring(0, -1).
        If empobj.Location.Length Then
            empobj.Location = empobj.Location.Substring(0, empobj.Location.Length - 1)
        End If

        ' The success message is written first and is replaced only if the update reports an
        ' error.
        Dim cMessage As String = "Access Locations updated Successfully."

        e.Record.Item("Error") = cMessage

        EmployeeManagement.UpdateEmployeeAccess(empobj, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, err, False)
        If Not err.Message = "" Then e.Record.Item("Error") = err.Message

    End Sub

    ''' <summary>
    ''' Requires DeleteEmployeesAC even though the Delete column may already be hidden.
    ''' </summary>
    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)

        Dim err As New eBioServerLibrary.Data.Common.ErrorObj
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteEmployeesAC") Then
            e.Record.Item("Error") = "No Permission."
            Exit Sub
        End If
        ' The hidden field must hold an integer; CInt throws otherwise.
        Dim iEmployeeId As Integer = CInt(Hdn_EmployeeId.Value)
        ' Deletion is keyed by employee code, so the id is resolved first. A lookup error stops
        ' before any delete.
        Dim cEmployeeCode As String = EmployeeManagement.GetEmployeeCodeById(CStr(iEmployeeId), err)
        If Not err.Message = "" Then
            e.Record.Item("Error") = err.Message
            Exit Sub
        End If

        EmployeeManagement.DeleteEmployee(cEmployeeCode, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, err, False)
        If Not err.Message = "" Then
            e.Record.Item("Error") = err.Message
        Else
            e.Record.Item("Error") = "Employee Deleted Successfully. "
        End If

    End Sub
#End Region


    ''' <summary>
    ''' Reloads the page with a fresh GET carrying the chosen location, which Page_Load reselects if
    ''' it is still listed.
    ''' </summary>
    Protected Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        Response.Redirect("Employees.aspx?Location=" & drpLocation.SelectedValue)
    End Sub
End Class
