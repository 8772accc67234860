Imports System.Web.UI.WebControls
Imports Obout.Grid
Imports eBioServerLibrary
Imports ASP
Imports System.Data
Imports System.Drawing
Imports obout_ASPTreeView_2_NET

''' <summary>
''' Serves an admin page that lists system users in an Obout grid and lets the signed-in user add or
''' delete them, with a checkbox permission tree and a location list to choose from. Every request
''' first compares the session auth token with the AuthToken cookie and then runs CheckPermission.
''' Only the first, non-postback load draws a random number into Session("rnumb"), fills the
''' location list, binds the grid and renders the tree. InsertRecord and DeleteRecord are grid
''' record handlers that take their input from hidden fields and answer through the record's "Error"
''' field. InsertRecord needs Session("rnumb") from that first load to strip the prefix from the
''' posted password, and both handlers read Session("LoginUser") for the caller's id, locations and
''' permissions.
''' </summary>
Public Class Admin_Users2
    Inherits System.Web.UI.Page

    Protected WithEvents Header1 As header
    Protected Column0 As Global.Obout.Grid.Column
    Protected Column1 As Global.Obout.Grid.Column
    Protected Column2 As Global.Obout.Grid.Column
    Protected Column3 As Global.Obout.Grid.Column
    Protected Column6 As Global.Obout.Grid.Column
    Protected WithEvents tplEditBtn As Global.Obout.Grid.GridTemplate
    Protected WithEvents tplDeleteBtn As Global.Obout.Grid.GridTemplate
    Protected WithEvents tplAddBtn As Global.Obout.Grid.GridTemplate
    ''' <summary>
    ''' CheckPermission finds this grid's Edit and Delete columns by their header text, so renaming
    ''' those headers in the markup changes which columns it adjusts.
    ''' </summary>
    Protected WithEvents grid_SystemUsers As Global.Obout.Grid.Grid
    Protected WithEvents txt_Login As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_Password As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_RoleName As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' InsertRecord treats value "1" as all locations and anything else, including the forced "0",
    ''' as specific locations taken from the hidden fields.
    ''' </summary>
    Protected WithEvents drpAllLocations As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TreeView As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents div_tree As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lst_Permissions As Global.System.Web.UI.HtmlControls.HtmlSelect
    ''' <summary>
    ''' Filled once on first load with the caller's locations: each row's Code is the item text and
    ''' its Id is the item value.
    ''' </summary>
    Protected WithEvents lst_Locations As Global.System.Web.UI.WebControls.ListBox
    Protected WithEvents lnk_PermissionsSelectAll As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents lnk_PermissionsDeSelectAll As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents HyperLink1 As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents HyperLink2 As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents chkStrongPassword As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkBlockInvalidLogin As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents Lbl_InvalidError As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Id of the user the grid action targets. InsertRecord assigns it to the new user's UserId,
    ''' and DeleteRecord converts it to an Integer.
    ''' </summary>
    Protected WithEvents Hdn_UserId As Global.System.Web.UI.WebControls.HiddenField
    ''' <summary>
    ''' Posted password. InsertRecord drops as many leading characters as the decimal text of
    ''' Session("rnumb") has, and the rest must be Base64 of the UTF-8 password.
    ''' </summary>
    Protected WithEvents Hdn_Password As Global.System.Web.UI.WebControls.HiddenField
    ''' <summary>
    ''' Set to the signed-in user's id on first load and posted back with the form. InsertRecord
    ''' refuses a record whose Hdn_UserId equals it.
    ''' </summary>
    Protected WithEvents Hdn_LoginUserId As Global.System.Web.UI.WebControls.HiddenField
    ''' <summary>
    ''' Permission string that InsertRecord stores unchanged as the new user's PermissionList.
    ''' </summary>
    Protected WithEvents Hdn_PermissionsId As Global.System.Web.UI.WebControls.HiddenField
    ''' <summary>
    ''' Location ids for the new user. An empty value is rejected unless the all-locations choice is
    ''' in effect.
    ''' </summary>
    Protected WithEvents Hdn_LocationsId As Global.System.Web.UI.WebControls.HiddenField
    ''' <summary>
    ''' Location names for the new user. The value is expected to end with one extra character,
    ''' which InsertRecord cuts off.
    ''' </summary>
    Protected WithEvents Hdn_LocationsName As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Flyout1 As Global.OboutInc.Flyout2.Flyout
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Set True when AddUser or DeleteUser reports a message and False after a success. A page
    ''' instance lives for one request, so this flag starts False on every request.
    ''' </summary>
    Public IsDirty As Boolean=False
    ''' <summary>
    ''' Runs on every request. The token, sign-in and permission checks always run, and data loading
    ''' happens only on the first GET. The one-argument Response.Redirect ends the response, so
    ''' nothing after a failed token check runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Check auth token
        If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
            ' The session value and the cookie must both exist and be equal as strings. A
            ' mismatch, or either one missing, sends the user to LogOut.aspx.
            If Not (Session("AuthToken")).ToString().Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' With no LoginUser in session, the page writes a script that sends the parent window to
        ' the logout page and skips both the permission check and all loading.
        If Session("LoginUser") Is Nothing Then
            Response.Write("<script type='text/javascript'>window.parent.location.href='../LogOut.aspx'</script>")
        Else

            ' Runs on postbacks too and before anything is bound, so a caller without ViewUsers is
            ' redirected before the grid or tree is built.
            CheckPermission()
            ' The random number, location list, grid and tree are built only on a fresh load, so
            ' each fresh open of the page draws a new Session("rnumb").
            If Not Page.IsPostBack Then
                ' Stored so that InsertRecord can refuse a record aimed at the signed-in user.
                Hdn_LoginUserId.Value = CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId
                Dim sRandomNumber As String = ""
                ' Draws cryptographic random bytes. randomBytes(3) declares indices 0 to 3, which
                ' is exactly the four bytes that ToInt32 reads.
                Dim ran As New System.Security.Cryptography.RNGCryptoServiceProvider
                Dim randomBytes(3) As Byte
                ran.GetBytes(randomBytes)
                ' Masking with Integer.MaxValue clears the sign bit, so the value lies in 0 to
                ' 2147483647. For example, bytes FB FF FF FF give -5 from ToInt32 on a
                ' little-endian machine, and the mask turns that into 2147483643. Its decimal
                ' length, here 10, is the number of characters InsertRecord strips from the posted
                ' password.
                Session("rnumb") = BitConverter.ToInt32(randomBytes, 0) And Integer.MaxValue
                sRandomNumber = Convert.ToString(Session("rnumb"))
                Dim oError As New eBioServerLibrary.Data.Common.ErrorObj
                Dim dt As New DataTable
                ' Fills dt with the locations for the signed-in user's location text and id,
                ' passing " asc" as the sort argument. oError is not read here, so on failure the
                ' list simply stays empty.
                eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(dt, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, oError, " asc")
                For Each row In dt.Rows
                    lst_Locations.Items.Add(New System.Web.UI.WebControls.ListItem(row("Code"), row("Id")))
                Next
                ' A signed-in user with a non-empty Location is limited to specific locations, so
                ' the all-locations drop-down is forced to "0" and disabled. An empty Location is
                ' the unrestricted case, which matches how InsertRecord stores users given all
                ' locations.
                If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location <> "" Then
                    drpAllLocations.SelectedValue = "0"
                    drpAllLocations.Enabled = False
                End If
                populateGrid()
                LoadPermission()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Redirects callers without ViewUsers, then adjusts grid columns. PermissionList is tested
    ''' with Contains, which on a string is a substring match. For example, "ViewUsers,AddUsers"
    ''' passes the test for "ViewUsers".
    ''' </summary>
    Sub CheckPermission()
        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ViewUsers") = False Then
            Response.Redirect("~/UserPermissions.aspx")
        Else

            ' Without DeleteUsers, the first column headed "Delete" loses its header and its
            ' delete permission, and the loop stops at that first match. This search needs the
            ' header text intact, so it must run before the loop below blanks the headers.
            If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteUsers") = False Then
                Dim i As Integer = 0
                While i < grid_SystemUsers.Columns.Count
                    If grid_SystemUsers.Columns(i).HeaderText = "Delete" Then
                        grid_SystemUsers.Columns(i).HeaderText = ""
                        grid_SystemUsers.Columns(i).AllowDelete = False
                        Exit While
                    End If
                    i = i + 1
                End While
            End If

            ' Blanks the Edit and Delete header captions for every caller. The columns themselves
            ' and their AllowDelete settings are left as they are.
            Dim j As Integer = 0
            While j < grid_SystemUsers.Columns.Count
                If grid_SystemUsers.Columns(j).HeaderText = "Delete" Or grid_SystemUsers.Columns(j).HeaderText = "Edit" Then
                    grid_SystemUsers.Columns(j).HeaderText = ""
                End If
                j = j + 1
            End While

        End If
    End Sub

    ''' <summary>
    ''' Loads users for the signed-in user's Location and binds them to the grid. Page_Load calls
    ''' this on first load and RebindGrid on request. When GetUsers reports a message, the text goes
    ''' to the label and the grid is not rebound, so it keeps whatever data it already had.
    ''' </summary>
    Sub populateGrid()
        Dim dt As DataTable
        Dim ores As New eBioServerLibrary.Data.Common.ErrorObj
        dt = New DataTable
        Dim sLocation = CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location
        eBioServerLibrary.Manage.UserManagement.GetUsers(dt, sLocation, ores)
        If ores.Message <> "" Then
            Lbl_InvalidError.Text = ores.Message
        Else
            grid_SystemUsers.DataSource = dt
            grid_SystemUsers.DataBind()
        End If

    End Sub
    ''' <summary>
    ''' Builds the permission tree as HTML with the obout Tree and writes it into the TreeView
    ''' literal. Each leaf's text is a raw checkbox whose name attribute is the permission key, such
    ''' as ViewUsers, the same key CheckPermission looks for. Group checkboxes carry numeric names
    ''' instead, and every checkbox calls the client function ob_t2c when clicked.
    ''' </summary>
    Sub LoadPermission()
        TreeView.Text = ""
        Dim s As String
        Dim oTree As New Tree
        s = "<input class='c' type='checkbox' id='chk_AllPermission' enableviewstate='true' onclick='ob_t2c(this)'>All Permissions"
        oTree.AddRootNode("Permissions", True, "book.gif")

        s = "<input class='c' type='checkbox' name='1'  runat='server' id='chk_Users' onclick='ob_t2c(this)'>System Users"
        ' Group node whose id, Users, is the parent id that the next four leaves are added under.
        oTree.Add("root", "Users", s, False)
        s = "<input class='c' type='checkbox' name='ViewUsers' runat='server'  id='chk_ViewUsers' onclick='ob_t2c(this)'>View Users"
        oTree.Add("Users", "ViewUsers", s)

        s = "<input class='c' type='checkbox' name='AddUsers' runat='server'  id='chk_AddUsers' onclick='ob_t2c(this)'>Add Users"
        oTree.Add("Users", "AddUsers", s)
        s = "<input class='c' type='checkbox' name='EditUsers' runat='server'  id='chk_EditUsers' onclick='ob_t2c(this)'>Edit Users"
        oTree.Add("Users", "EditUsers", s)
        s = "<input class='c' type='checkbox' name='DeleteUsers' runat='server'  id='chk_DeleteUsers' onclick='ob_t2c(this)'>Delete Users"
        oTree.Add("Users", "DeleteUsers", s)


        s = "<input class='c' type='checkbox' name='3'  runat='server' id='chk_Locations' onclick='ob_t2c(this)'>Locations"
        oTree.Add("root", "Locations", s, False)
        s = "<input class='c' type='checkbox' name='ViewLocations' runat='server'  id='chk_ViewLocations' onclick='ob_t2c(this)'>View Locations"
        oTree.Add("Locations", "ViewLocations", s)

        s = "<input class='c' type='checkbox' name='AddLocations' runat='server'  id='chk_AddLocations' onclick='ob_t2c(this)'>Add Locations"
        oTree.Add("Locations", "AddLocations", s)
        s = "<input class='c' type='checkbox' name='EditLocations' runat='server'  id='chk_EditLocations' onclick='ob_t2c(this)'>Edit Locations"
        oTree.Add("Locations", "EditLocations", s)
        s = "<input class='c' type='checkbox' name='DeleteLocations' runat='server'  id='chk_DeleteLocations' onclick='ob_t2c(this)'>Delete Locations"
        oTree.Add("Locations", "DeleteLocations", s)

        ' Besides the employee keys, this group also holds the member keys ViewMembersAC,
        ' EditMembersAC and DeleteMembersAC.
        s = "<input class='c' type='checkbox' name='6'  runat='server' id='chk_EmployeesAC' onclick='ob_t2c(this)'>Employees (Access Control)"
        oTree.Add("root", "EmployeesAC", s, False)
        s = "<input class='c' type='checkbox' name='ViewEmployeesAC' runat='server'  id='chk_ViewEmployeesAC' onclick='ob_t2c(this)'>View Employees"
        oTree.Add("EmployeesAC", "ViewEmployeesAC", s)

        s = "<input class='c' type='checkbox' name='AddEmployeesAC' runat='server'  id='chk_AddEmployeesAC' onclick='ob_t2c(this)'>Add Employees"
        oTree.Add("EmployeesAC", "AddEmployeesAC", s)
        s = "<input class='c' type='checkbox' name='EditEmployeesAC' runat='server'  id='chk_EditEmployeesAC' onclick='ob_t2c(this)'>Edit Employees"
        oTree.Add("EmployeesAC", "EditEmployeesAC", s)
        s = "<input class='c' type='checkbox' name='DeleteEmployeesAC' runat='server'  id='chk_DeleteEmployeesAC' onclick='ob_t2c(this)'>Delete Employees"
        oTree.Add("EmployeesAC", "DeleteEmployeesAC", s)
        s = "<input class='c' type='checkbox' name='EmployeeBiometrics' runat='server'  id='chk_EmployeeBiometrics' onclick='ob_t2c(this)'>Employees Biometrics"
        oTree.Add("EmployeesAC", "EmployeeBiometrics", s)
        s = "<input class='c' type='checkbox' name='EmployeeTimePeriods' runat='server'  id='chk_EmployeeTimePeriods' onclick='ob_t2c(this)'>Employees Time Periods"
        oTree.Add("EmployeesAC", "EmployeeTimePeriods", s)
        s = "<input class='c' type='checkbox' name='ViewMembersAC' runat='server'  id='chk_ViewMembersAC' onclick='ob_t2c(this)'>View Members"
        oTree.Add("EmployeesAC", "ViewMembersAC", s)
        s = "<input class='c' type='checkbox' name='EditMembersAC' runat='server'  id='chk_EditMembersAC' onclick='ob_t2c(this)'>Edit Members"
        oTree.Add("EmployeesAC", "EditMembersAC", s)
        s = "<input class='c' type='checkbox' name='DeleteMembersAC' runat='server'  id='chk_DeleteMembersAC' onclick='ob_t2c(this)'>Delete Members"
        oTree.Add("EmployeesAC", "DeleteMembersAC", s)

        ' Checkbox ids here do not always follow the key, for example chk_DevicesEmployees for the
        ' key DeviceEmployees. Look permissions up by name, not by id.
        s = "<input class='c' type='checkbox' name='12'  runat='server' id='chk_Devices' onclick='ob_t2c(this)'>Devices"
        oTree.Add("root", "Devices", s, False)
        s = "<input class='c' type='checkbox' name='ViewDevices' runat='server'  id='chk_ViewDevices' onclick='ob_t2c(this)'>View Devices"
        oTree.Add("Devices", "ViewDevices", s)

        s = "<input class='c' type='checkbox' name='AddDevices' runat='server'  id='chk_AddDevices' onclick='ob_t2c(this)'>Add Devices"
        oTree.Add("Devices", "AddDevices", s)
        s = "<input class='c' type='checkbox' name='EditDevices' runat='server'  id='chk_EditDevices' onclick='ob_t2c(this)'>Edit Devices"
        oTree.Add("Devices", "EditDevices", s)
        s = "<input class='c' type='checkbox' name='DeleteDevices' runat='server'  id='chk_DeleteDevices' onclick='ob_t2c(this)'>Delete Devices"
        oTree.Add("Devices", "DeleteDevices", s)
        s = "<input class='c' type='checkbox' name='DeviceEmployees' runat='server'  id='chk_DevicesEmployees' onclick='ob_t2c(this)'>Devices Employees"
        oTree.Add("Devices", "DeviceEmployees", s)
        s = "<input class='c' type='checkbox' name='DeviceVisitors' runat='server'  id='chk_DeviceVisitors' onclick='ob_t2c(this)'>Device Visitors"
        oTree.Add("Devices", "DeviceVisitors", s)
        s = "<input class='c' type='checkbox' name='DeviceGroups' runat='server'  id='chk_DeviceGroups' onclick='ob_t2c(this)'>Devices Groups"
        oTree.Add("Devices", "DeviceGroups", s)
        s = "<input class='c' type='checkbox' name='DeviceTimePeriods' runat='server'  id='chk_DevicesTimePeriods' onclick='ob_t2c(this)'>Devices Time Periods"
        oTree.Add("Devices", "DeviceTimePeriods", s)

        ' Single-permission entries such as DeviceCommands sit directly under root with no
        ' children, so the checkbox name is itself the permission key.
        s = "<input class='c' type='checkbox' id='chk_DeviceCommands' name='DeviceCommands'  runat='server'    onclick='ob_t2c(this)'>Device Commands"
        oTree.Add("root", "DeviceCommands", s, False)

        s = "<input class='c' type='checkbox' id='chk_DeviceLogs' name='DeviceLogs'  runat='server'    onclick='ob_t2c(this)'>Device Logs"
        oTree.Add("root", "DeviceLogs", s, False)

        s = "<input class='c' type='checkbox' id='chk_DeviceOPLogs' name='DeviceOPLogs'  runat='server'    onclick='ob_t2c(this)'>Device OP Logs"
        oTree.Add("root", "DeviceOPLogs", s, False)

        ' Reads the application's own web.config. The attendance and payroll entries appear only
        ' when IsAttendanceEnabled exists and equals "Yes"; a missing key or any other value hides
        ' them.
        Dim oConfiguration As System.Configuration.Configuration = System.Web.Configuration.WebConfigurationManager.OpenWebConfiguration("~")
        If oConfiguration.AppSettings.Settings("IsAttendanceEnabled") IsNot Nothing AndAlso oConfiguration.AppSettings.Settings("IsAttendanceEnabled").Value = "Yes" Then
            ' Nodes render in the order they are added, so these attendance groups appear between
            ' Device OP Logs and Visitor Logs.
            s = "<input class='c' type='checkbox' id='chk_CompanySettings' name='CompanySettings'  runat='server'    onclick='ob_t2c(this)'>Company Settings"
            oTree.Add("root", "CompanySettings", s, False)

            s = "<input class='c' type='checkbox' name='21'  runat='server' id='chk_EmployeesAT' onclick='ob_t2c(this)'>Employees (Attendance)"
            oTree.Add("root", "EmployeesAT", s, False)
            s = "<input class='c' type='checkbox' name='ViewEmployeesAT' runat='server'  id='chk_ViewEmployeesAT' onclick='ob_t2c(this)'>View Employees"
            oTree.Add("EmployeesAT", "ViewEmployeesAT", s)

            s = "<input class='c' type='checkbox' name='AddEmployeesAT' runat='server'  id='chk_AddEmployeesAT' onclick='ob_t2c(this)'>Add Employees"
            oTree.Add("EmployeesAT", "AddEmployeesAT", s)
            s = "<input class='c' type='checkbox' name='EditEmployeesAT' runat='server'  id='chk_EditEmployeesAT' onclick='ob_t2c(this)'>Edit Employees"
            oTree.Add("EmployeesAT", "EditEmployeesAT", s)
            s = "<input class='c' type='checkbox' name='DeleteEmployeesAT' runat='server'  id='chk_DeleteEmployeesAT' onclick='ob_t2c(this)'>Delete Employees"
            oTree.Add("EmployeesAT", "DeleteEmployeesAT", s)
            ' The view entry for leave limits uses the key LeaveLimits, with no View prefix,
            ' unlike its sibling entries.
            s = "<input class='c' type='checkbox' name='LeaveLimits' runat='server'  id='chk_LeaveLimits' onclick='ob_t2c(this)'>View Leave Limits"
            oTree.Add("EmployeesAT", "LeaveLimits", s)
            s = "<input class='c' type='checkbox' name='EditLeaveLimits' runat='server'  id='chk_EditLeaveLimits' onclick='ob_t2c(this)'>Edit Leave Limits"
            oTree.Add("EmployeesAT", "EditLeaveLimits", s)

            s = "<input class='c' type='checkbox' name='25'  runat='server' id='chk_Holidays' onclick='ob_t2c(this)'>Holidays"
            oTree.Add("root", "Holidays", s, False)
            s = "<input class='c' type='checkbox' name='ViewHolidays' runat='server'  id='chk_ViewHolidays' onclick='ob_t2c(this)'>View Holidays"
            oTree.Add("Holidays", "ViewHolidays", s)

            s = "<input class='c' type='checkbox' name='AddHolidays' runat='server'  id='chk_AddHolidays' onclick='ob_t2c(this)'>Add Holidays"
            oTree.Add("Holidays", "AddHolidays", s)
            s = "<input class='c' type='checkbox' name='EditHolidays' runat='server'  id='chk_EditHolidays' onclick='ob_t2c(this)'>Edit Holidays"
            oTree.Add("Holidays", "EditHolidays", s)
            s = "<input class='c' type='checkbox' name='DeleteHolidays' runat='server'  id='chk_DeleteHolidays' onclick='ob_t2c(this)'>Delete Holidays"
            oTree.Add("Holidays", "DeleteHolidays", s)

            s = "<input class='c' type='checkbox' name='30'  runat='server' id='chk_LeaveTypes' onclick='ob_t2c(this)'>Leave Types"
            oTree.Add("root", "LeaveTypes", s, False)
            s = "<input class='c' type='checkbox' name='ViewLeaveTypes' runat='server'  id='chk_ViewLeaveTypes' onclick='ob_t2c(this)'>View Leave Types"
            oTree.Add("LeaveTypes", "ViewLeaveTypes", s)

            s = "<input class='c' type='checkbox' name='AddLeaveTypes' runat='server'  id='chk_AddLeaveTypes' onclick='ob_t2c(this)'>Add Leave Types"
            oTree.Add("LeaveTypes", "AddLeaveTypes", s)
            s = "<input class='c' type='checkbox' name='EditLeaveTypes' runat='server'  id='chk_EditLeaveTypes' onclick='ob_t2c(this)'>Edit Leave Types"
            oTree.Add("LeaveTypes", "EditLeaveTypes", s)
            s = "<input class='c' type='checkbox' name='DeleteLeaveTypes' runat='server'  id='chk_DeleteLeaveTypes' onclick='ob_t2c(this)'>Delete Leave Types"
            oTree.Add("LeaveTypes", "DeleteLeaveTypes", s)


            s = "<input class='c' type='checkbox' name='35'  runat='server' id='chk_ShiftTypes' onclick='ob_t2c(this)'>Shift Types"
            oTree.Add("root", "ShiftTypes", s, False)
            s = "<input class='c' type='checkbox' name='ViewShiftTypes' runat='server'  id='chk_ViewShiftTypes' onclick='ob_t2c(this)'>View Shift Types"
            oTree.Add("ShiftTypes", "ViewShiftTypes", s)

            s = "<input class='c' type='checkbox' name='AddShiftTypes' runat='server'  id='chk_AddShiftTypes' onclick='ob_t2c(this)'>Add Shift Types"
            oTree.Add("ShiftTypes", "AddShiftTypes", s)
            s = "<input class='c' type='checkbox' name='EditShiftTypes' runat='server'  id='chk_EditShiftTypes' onclick='ob_t2c(this)'>Edit Shift Types"
            oTree.Add("ShiftTypes", "EditShiftTypes", s)
            s = "<input class='c' type='checkbox' name='DeleteShiftTypes' runat='server'  id='chk_DeleteShiftTypes' onclick='ob_t2c(this)'>Delete Shift Types"
            oTree.Add("ShiftTypes", "DeleteShiftTypes", s)

            s = "<input class='c' type='checkbox' name='40'  runat='server' id='chk_ShiftSchedule' onclick='ob_t2c(this)'>Shift Schedule"
            oTree.Add("root", "ShiftSchedule", s, False)
            s = "<input class='c' type='checkbox' name='ViewShiftSchedule' runat='server'  id='chk_ViewShiftSchedule' onclick='ob_t2c(this)'>View Shift Schedule"
            oTree.Add("ShiftSchedule", "ViewShiftSchedule", s)

            s = "<input class='c' type='checkbox' name='EditShiftSchedule' runat='server'  id='chk_EditShiftSchedule' onclick='ob_t2c(this)'>Edit Shift Schedule"
            oTree.Add("ShiftSchedule", "EditShiftSchedule", s)

            s = "<input class='c' type='checkbox' id='chk_PeriodSettings' name='PeriodSettings'  runat='server'    onclick='ob_t2c(this)'>Period Settings"
            oTree.Add("root", "PeriodSettings", s, False)

            ' Keys in this group are spelled LeaveRocords as they stand, and any code testing for
            ' them must use that same spelling.
            s = "<input class='c' type='checkbox' name='45'  runat='server' id='chk_LeaveRocords' onclick='ob_t2c(this)'>Leave Records"
            oTree.Add("root", "LeaveRocords", s, False)
            s = "<input class='c' type='checkbox' name='ViewLeaveRocords' runat='server'  id='chk_ViewLeaveRocords' onclick='ob_t2c(this)'>View Leave Records"
            oTree.Add("LeaveRocords", "ViewLeaveRocords", s)

            s = "<input class='c' type='checkbox' name='AddLeaveRocords' runat='server'  id='chk_AddLeaveRocords' onclick='ob_t2c(this)'>Add Leave Records"
            oTree.Add("LeaveRocords", "AddLeaveRocords", s)
            s = "<input class='c' type='checkbox' name='EditLeaveRocords' runat='server'  id='chk_EditLeaveRocords' onclick='ob_t2c(this)'>Edit Leave Records"
            oTree.Add("LeaveRocords", "EditLeaveRocords", s)
            s = "<input class='c' type='checkbox' name='DeleteLeaveRocords' runat='server'  id='chk_DeleteLeaveRocords' onclick='ob_t2c(this)'>Delete Leave Records"
            oTree.Add("LeaveRocords", "DeleteLeaveRocords", s)


            s = "<input class='c' type='checkbox' name='50'  runat='server' id='chk_OutDutyRocords' onclick='ob_t2c(this)'>Out Duty Records"
            oTree.Add("root", "OutDutyRocords", s, False)
            s = "<input class='c' type='checkbox' name='ViewOutDutyRocords' runat='server'  id='chk_ViewOutDutyRocords' onclick='ob_t2c(this)'>View Out Duty Records"
            oTree.Add("OutDutyRocords", "ViewOutDutyRocords", s)

            s = "<input class='c' type='checkbox' name='AddOutDutyRocords' runat='server'  id='chk_AddOutDutyRocords' onclick='ob_t2c(this)'>Add Out Duty Records"
            oTree.Add("OutDutyRocords", "AddOutDutyRocords", s)
            s = "<input class='c' type='checkbox' name='EditOutDutyRocords' runat='server'  id='chk_EditOutDutyRocords' onclick='ob_t2c(this)'>Edit Out Duty Records"
            oTree.Add("OutDutyRocords", "EditOutDutyRocords", s)
            s = "<input class='c' type='checkbox' name='DeleteOutDutyRocords' runat='server'  id='chk_DeleteOutDutyRocords' onclick='ob_t2c(this)'>Delete Out Duty Records"
            oTree.Add("OutDutyRocords", "DeleteOutDutyRocords", s)

            s = "<input class='c' type='checkbox' name='55'  runat='server' id='chk_CompOffRocords' onclick='ob_t2c(this)'>Comp Off Records"
            oTree.Add("root", "CompOffRocords", s, False)
            s = "<input class='c' type='checkbox' name='ViewCompOffRocords' runat='server'  id='chk_ViewCompOffRocords' onclick='ob_t2c(this)'>View Comp Off Records"
            oTree.Add("CompOffRocords", "ViewCompOffRocords", s)

            s = "<input class='c' type='checkbox' name='AddCompOffRocords' runat='server'  id='chk_AddCompOffRocords' onclick='ob_t2c(this)'>Add Comp Off Records"
            oTree.Add("CompOffRocords", "AddCompOffRocords", s)
            s = "<input class='c' type='checkbox' name='EditCompOffRocords' runat='server'  id='chk_EditCompOffRocords' onclick='ob_t2c(this)'>Edit Comp Off Records"
            oTree.Add("CompOffRocords", "EditCompOffRocords", s)
            s = "<input class='c' type='checkbox' name='DeleteCompOffRocords' runat='server'  id='chk_DeleteCompOffRocords' onclick='ob_t2c(this)'>Delete Comp Off Records"
            oTree.Add("CompOffRocords", "DeleteCompOffRocords", s)

            s = "<input class='c' type='checkbox' name='60'  runat='server' id='chk_AttendanceRegister' onclick='ob_t2c(this)'>Attendance Register"
            oTree.Add("root", "AttendanceRegister", s, False)

            s = "<input class='c' type='checkbox' name='ViewAttendanceRegister' runat='server'  id='chk_ViewAttendanceRegister' onclick='ob_t2c(this)'>View Attendance Register"
            oTree.Add("AttendanceRegister", "ViewAttendanceRegister", s)
            s = "<input class='c' type='checkbox' name='EditAttendanceRegister' runat='server'  id='chk_EditAttendanceRegister' onclick='ob_t2c(this)'>Edit Attendance Register"
            oTree.Add("AttendanceRegister", "EditAttendanceRegister", s)

            s = "<input class='c' type='checkbox' name='62'  runat='server' id='chk_PayComponents' onclick='ob_t2c(this)'>Pay Components"
            oTree.Add("root", "PayComponents", s, False)
            s = "<input class='c' type='checkbox' name='ViewPayComponents' runat='server'  id='chk_ViewPayComponents' onclick='ob_t2c(this)'>View Pay Components"
            oTree.Add("PayComponents", "ViewPayComponents", s)

            s = "<input class='c' type='checkbox' name='AddPayComponents' runat='server'  id='chk_AddPayComponents' onclick='ob_t2c(this)'>Add Pay Components"
            oTree.Add("PayComponents", "AddPayComponents", s)
            s = "<input class='c' type='checkbox' name='EditPayComponents' runat='server'  id='chk_EditPayComponents' onclick='ob_t2c(this)'>Edit Pay Components"
            oTree.Add("PayComponents", "EditPayComponents", s)
            s = "<input class='c' type='checkbox' name='DeletePayComponents' runat='server'  id='chk_DeletePayComponents' onclick='ob_t2c(this)'>Delete Pay Components"
            oTree.Add("PayComponents", "DeletePayComponents", s)

            s = "<input class='c' type='checkbox' name='64'  runat='server' id='chk_SalaryStructures' onclick='ob_t2c(this)'>Salary Structures"
            oTree.Add("root", "SalaryStructures", s, False)
            s = "<input class='c' type='checkbox' name='ViewSalaryStructures' runat='server'  id='chk_ViewSalaryStructures' onclick='ob_t2c(this)'>View Salary Structures"
            oTree.Add("SalaryStructures", "ViewSalaryStructures", s)

            s = "<input class='c' type='checkbox' name='AddSalaryStructures' runat='server'  id='chk_AddSalaryStructures' onclick='ob_t2c(this)'>Add Salary Structures"
            oTree.Add("SalaryStructures", "AddSalaryStructures", s)
            s = "<input class='c' type='checkbox' name='EditSalaryStructures' runat='server'  id='chk_EditSalaryStructures' onclick='ob_t2c(this)'>Edit Salary Structures"
            oTree.Add("SalaryStructures", "EditSalaryStructures", s)
            s = "<input class='c' type='checkbox' name='DeleteSalaryStructures' runat='server'  id='chk_DeleteSalaryStructures' onclick='ob_t2c(this)'>Delete Salary Structures"
            oTree.Add("SalaryStructures", "DeleteSalaryStructures", s)

            s = "<input class='c' type='checkbox' name='66'  runat='server' id='chk_PayCycles' onclick='ob_t2c(this)'>Pay Cycles"
            oTree.Add("root", "PayCycles", s, False)
            s = "<input class='c' type='checkbox' name='ViewPayCycles' runat='server'  id='chk_ViewPayCycles' onclick='ob_t2c(this)'>View Pay Cycles"
            oTree.Add("PayCycles", "ViewPayCycles", s)

            s = "<input class='c' type='checkbox' name='AddPayCycles' runat='server'  id='chk_AddPayCycles' onclick='ob_t2c(this)'>Add Pay Cycles"
            oTree.Add("PayCycles", "AddPayCycles", s)
            s = "<input class='c' type='checkbox' name='EditPayCycles' runat='server'  id='chk_EditPayCycles' onclick='ob_t2c(this)'>Edit Pay Cycles"
            oTree.Add("PayCycles", "EditPayCycles", s)
            s = "<input class='c' type='checkbox' name='DeletePayCycles' runat='server'  id='chk_DeletePayCycles' onclick='ob_t2c(this)'>Delete Pay Cycles"
            oTree.Add("PayCycles", "DeletePayCycles", s)

            ' The payslip permissions are children of the Pay Cycles group rather than a group of
            ' their own.
            s = "<input class='c' type='checkbox' name='ViewPayslips' runat='server'  id='chk_ViewPayslips' onclick='ob_t2c(this)'>View Payslips"
            oTree.Add("PayCycles", "ViewPayslips", s)
            s = "<input class='c' type='checkbox' name='EditPayslips' runat='server'  id='chk_EditPayslips' onclick='ob_t2c(this)'>Edit Payslips"
            oTree.Add("PayCycles", "EditPayslips", s)

            ' These root entries are added without the fourth argument that the group nodes pass.
            s = "<input class='c' type='checkbox' name='ExportSalaryStructures' runat='server'  id='chk_ExportSalaryStructures' onclick='ob_t2c(this)'>Export Salary Structures"
            oTree.Add("root", "ExportSalaryStructures", s)

            s = "<input class='c' type='checkbox' name='ExportPaySlips' runat='server'  id='chk_ExportPaySlips' onclick='ob_t2c(this)'>Export PaySlips"
            oTree.Add("root", "ExportPaySlips", s)

            s = "<input class='c' type='checkbox' name='PayslipReport' runat='server'  id='chk_PayslipReport' onclick='ob_t2c(this)'>Payslip Report"
            oTree.Add("root", "PayslipReport", s)

            s = "<input class='c' type='checkbox' name='Reports' runat='server'  id='chk_Reports' onclick='ob_t2c(this)'>Reports"
            oTree.Add("root", "Reports", s)

        End If

        ' The visitor entries and the utility entries below are added whatever the attendance
        ' setting is.
        s = "<input class='c' type='checkbox' name='VisitorLogs' runat='server'  id='chk_VisitorLogs' onclick='ob_t2c(this)'>Visitor Logs"
        oTree.Add("root", "VisitorLogs", s)

        s = "<input class='c' type='checkbox' name='9'  runat='server' id='chk_VisitorCards' onclick='ob_t2c(this)'>Visitor Cards"
        oTree.Add("root", "VisitorCards", s, False)
        s = "<input class='c' type='checkbox' name='ViewVisitorCards' runat='server'  id='chk_ViewVisitorCards' onclick='ob_t2c(this)'>View Visitor Cards"
        oTree.Add("VisitorCards", "ViewVisitorCards", s)

        s = "<input class='c' type='checkbox' name='AddVisitorCards' runat='server'  id='chk_AddVisitorCards' onclick='ob_t2c(this)'>Add Visitor Cards"
        oTree.Add("VisitorCards", "AddVisitorCards", s)
        s = "<input class='c' type='checkbox' name='EditVisitorCards' runat='server'  id='chk_EditVisitorCards' onclick='ob_t2c(this)'>Edit Visitor Cards"
        oTree.Add("VisitorCards", "EditVisitorCards", s)
        s = "<input class='c' type='checkbox' name='DeleteVisitorCards' runat='server'  id='chk_DeleteVisitorCards' onclick='ob_t2c(this)'>Delete Visitor Cards"
        oTree.Add("VisitorCards", "DeleteVisitorCards", s)

        s = "<input class='c' type='checkbox' name='11'  runat='server' id='chk_VisitorDesks' onclick='ob_t2c(this)'>Visitor Desks"
        oTree.Add("root", "VisitorDesks", s, False)
        s = "<input class='c' type='checkbox' name='ViewVisitorDesks' runat='server'  id='chk_ViewVisitorDesks' onclick='ob_t2c(this)'>View Visitor Desks"
        oTree.Add("VisitorDesks", "ViewVisitorDesks", s)

        s = "<input class='c' type='checkbox' name='AddVisitorDesks' runat='server'  id='chk_AddVisitorDesks' onclick='ob_t2c(this)'>Add Visitor Desks"
        oTree.Add("VisitorDesks", "AddVisitorDesks", s)
        s = "<input class='c' type='checkbox' name='EditVisitorDesks' runat='server'  id='chk_EditVisitorDesks' onclick='ob_t2c(this)'>Edit Visitor Desks"
        oTree.Add("VisitorDesks", "EditVisitorDesks", s)
        s = "<input class='c' type='checkbox' name='DeleteVisitorDesks' runat='server'  id='chk_DeleteVisitorDesks' onclick='ob_t2c(this)'>Delete Visitor Desks"
        oTree.Add("VisitorDesks", "DeleteVisitorDesks", s)

        s = "<input class='c' type='checkbox' name='13'  runat='server' id='chk_Utilities' onclick='ob_t2c(this)'>Utilities"
        oTree.Add("root", "Utilities", s, False)
        s = "<input class='c' type='checkbox' name='ImportEmployees' runat='server'  id='chk_ImportEmployees' onclick='ob_t2c(this)'>Import Employees"
        oTree.Add("Utilities", "ImportEmployees", s)
        s = "<input class='c' type='checkbox' name='ExportEmployees' runat='server'  id='chk_ExportEmployees' onclick='ob_t2c(this)'>Export Employees"
        oTree.Add("Utilities", "ExportEmployees", s)
        s = "<input class='c' type='checkbox' name='ImportEmployeesA' runat='server'  id='chk_ImportEmployeesA' onclick='ob_t2c(this)'>Import Employees (Attendance)"

        ' Same configuration test as above, repeated so the attendance import and export entries
        ' sit inside Utilities, between Export Employees and Import Devices.
        If oConfiguration.AppSettings.Settings("IsAttendanceEnabled") IsNot Nothing AndAlso oConfiguration.AppSettings.Settings("IsAttendanceEnabled").Value = "Yes" Then
            s = "<input class='c' type='checkbox' name='ImportEmployeesA' runat='server'  id='chk_ImportEmployeesA' onclick='ob_t2c(this)'>Import Employees (Attendance)"
            oTree.Add("Utilities", "ImportEmployeesA", s)
            s = "<input class='c' type='checkbox' name='ExportEmployeesA' runat='server'  id='chk_ExportEmployeesA' onclick='ob_t2c(this)'>Export Employees (Attendance)"
            oTree.Add("Utilities", "ExportEmployeesA", s)
            s = "<input class='c' type='checkbox' name='ImportEmployeesShiftSchedule' runat='server'  id='chk_ImportEmployeesShiftSchedule' onclick='ob_t2c(this)'>Import Employees ShiftS chedule"
            oTree.Add("Utilities", "ImportEmployeesShiftSchedule", s)
            s = "<input class='c' type='checkbox' name='ExportEmployeesShiftSchedule' runat='server'  id='chk_ExportEmployeesShiftSchedule' onclick='ob_t2c(this)'>Export Employees Shift Schedule"
            oTree.Add("Utilities", "ExportEmployeesShiftSchedule", s)
            s = "<input class='c' type='checkbox' name='ImportLeaveLimits' runat='server'  id='chk_ImportLeaveLimits' onclick='ob_t2c(this)'>Import Leave Limits"
            oTree.Add("Utilities", "ImportLeaveLimits", s)
            s = "<input class='c' type='checkbox' name='ExportLeaveLimits' runat='server'  id='chk_ExportLeaveLimits' onclick='ob_t2c(this)'>Export LeaveLimits"
            oTree.Add("Utilities", "ExportLeaveLimits", s)
        End If


        s = "<input class='c' type='checkbox' name='ImportDevices' runat='server'  id='chk_ImportDevices' onclick='ob_t2c(this)'>Import Devices"
        oTree.Add("Utilities", "ImportDevices", s)
        s = "<input class='c' type='checkbox' name='ExportDevices' runat='server'  id='chk_ExportDevices' onclick='ob_t2c(this)'>Export Devices"
        oTree.Add("Utilities", "ExportDevices", s)
        s = "<input class='c' type='checkbox' name='ExportLogs' runat='server'  id='chk_ExportLogs' onclick='ob_t2c(this)'>Export Logs"
        oTree.Add("Utilities", "ExportLogs", s)
        s = "<input class='c' type='checkbox' name='ParalellLogsExport' runat='server'  id='chk_ParalellLogsExport' onclick='ob_t2c(this)'>Paralell Logs Export"
        oTree.Add("Utilities", "ParalellLogsExport", s)
        s = "<input class='c' type='checkbox' name='Webhook' runat='server'  id='chk_Webhook' onclick='ob_t2c(this)'>Webhook (Post Logs)"
        oTree.Add("Utilities", "Webhook", s)
        s = "<input class='c' type='checkbox' name='FileUpload' runat='server'  id='chk_FileUpload' onclick='ob_t2c(this)'>FTP/WebDav Upload"
        oTree.Add("Utilities", "FileUpload", s)

        s = "<input class='c' type='checkbox' id='chk_DatabaseSettings' name='DatabaseSettings'  runat='server'    onclick='ob_t2c(this)'>Database Settings"
        oTree.Add("root", "DatabaseSettings", s, False)

        s = "<input class='c' type='checkbox' id='chk_APISettings' name='APISettings'  runat='server'    onclick='ob_t2c(this)'>API Settings"
        oTree.Add("root", "APISettings", s, False)

        s = "<input class='c' type='checkbox' name='License'  runat='server'  id='chk_License' enableviewstate='true' onclick='ob_t2c(this)'>License"
        oTree.Add("root", "License", s, False)

        ' These asset paths resolve relative to this page's folder.
        oTree.FolderIcons = "../styles/tree2/icons"
        oTree.FolderScript = "../styles/tree2/script"
        oTree.FolderStyle = "../styles/tree2/style/Classic"
        oTree.SelectedEnable = False
        oTree.ShowIcons = True
        oTree.Width = "230px"
        oTree.Height = "195px"

        ' A Literal emits its text unencoded, so the checkbox markup built above reaches the
        ' browser as HTML.
        TreeView.Text = oTree.HTML

    End Sub
     ''' <summary>
     ''' Grid insert handler. It checks, in order: that the target is not the signed-in user, that a
     ''' password is present and decodes, the strong-password rule when required, that locations are
     ''' chosen, and that permissions stay within the caller's own. Only then does it call AddUser.
     ''' Every rejection writes a message to e.Record("Error") and returns without saving, and
     ''' success writes its confirmation to the same field.
     ''' </summary>
     Public Sub InsertRecord(sender As Object, e As GridRecordEventArgs)
        Dim ores As New eBioServerLibrary.Data.Common.ErrorObj
        Dim User As New eBioServerLibrary.Data.Admin.User

        ' UserId comes from the posted hidden field, not from the grid record.
        User.UserId = Hdn_UserId.Value

        ' Refuses when the target id equals the signed-in user's id as recorded in Hdn_LoginUserId
        ' on first load.
        If Hdn_LoginUserId.Value = User.UserId Then
            e.Record("Error") = "You can't edit yourself."
            Exit Sub
        End If

        ' Forces the specific-locations branch below for callers who are themselves limited to
        ' locations, whatever drop-down value was posted.
        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location <> "" Then
            drpAllLocations.SelectedValue = "0"
        End If

        User.Login = Trim(txt_Login.Text)
        ' Every insert requires a password, and a value of only whitespace counts as empty.
        If Trim(Hdn_Password.Value) <> "" Then

            Dim pass As String = ""
            ' Drops the random prefix. For example, with Session("rnumb") at 2147483643, the first
            ' 10 characters go. The remainder must be valid Base64 or FromBase64String throws a
            ' FormatException. A missing Session("rnumb") makes ToString throw, and a value
            ' shorter than the prefix makes Remove throw.
            User.Password = Hdn_Password.Value.Remove(0, (Session("rnumb").ToString().Length))
            Dim fromBase64Bytes As Byte() = Convert.FromBase64String(User.Password)
            ' Decoding the bytes as UTF-8 recovers the plain password, which both the strength
            ' check and the encryption use.
            pass = System.Text.Encoding.UTF8.GetString(fromBase64Bytes)

            ' CheckStrongPassword also takes the login and returns an empty string when the
            ' password passes. Any other text is the reason it failed.
            Dim isValidPass As String = eBioServerLibrary.Utilities.EncryptPassword.CheckStrongPassword(pass, User.Login)
            ' isValidPass = "" = False reads as (isValidPass = "") = False, which means a
            ' non-empty result. A failing password is refused only when the strong-password box is
            ' ticked; otherwise it is encrypted and saved.
            If isValidPass = "" = False And chkStrongPassword.Checked = True Then
                e.Record("Error") = isValidPass
                Exit Sub
            Else
                ' Overwrites the intermediate Base64 text in User.Password with the encrypted
                ' form, so only the encrypted value reaches AddUser.
                User.Password = eBioServerLibrary.Utilities.EncryptPassword.getEncryptedPassword(pass)
            End If
        Else
            e.Record("Error") = "Password can't be empty"
            Exit Sub
        End If

        ' Value "1" means all locations and is stored as empty Location and LocationIds. Page_Load
        ' treats that same empty Location as unrestricted.
        If drpAllLocations.SelectedValue = "1" Then
            User.Location = ""
            User.LocationIds = ""
        Else
            If Hdn_LocationsId.Value = "" Then
                e.Record("Error") = "Select Location."
                Exit Sub
            Else
                ' Drops the last character of the names, so "North,South," becomes "North,South".
                ' An empty names field with non-empty ids gives Mid a length of -1, which throws.
                User.Location = Mid(Hdn_LocationsName.Value, 1, Hdn_LocationsName.Value.Length - 1)
                User.LocationIds = Hdn_LocationsId.Value
            End If
        End If

        User.RoleName = Trim(txt_RoleName.Text)
        ' The posted permission string is stored as it arrives, with no parsing on this page.
        User.PermissionList = Hdn_PermissionsId.Value
        ' The new user gets no permission or location that the signed-in user lacks.
        If eBioServerLibrary.Manage.UserManagement.GrantsBeyond(User, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)) Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        ' Both flags are strings: "0" by default, and "1" only when the matching box is ticked.
        User.StrongPassword = "0"
        User.BlockInvalidLogin = "0"

        If chkStrongPassword.Checked Then
            User.StrongPassword = "1"
        End If
        If chkBlockInvalidLogin.Checked Then
            User.BlockInvalidLogin = "1"
        End If

        ' AddUser reports failure only through ores.Message, so an empty message is treated as
        ' success.
        eBioServerLibrary.Manage.UserManagement.AddUser(User, ores)

        If ores.Message <> "" Then
            e.Record("Error") = ores.Message
            ' Marks that the attempted change did not go through.
            IsDirty = True
            Exit Sub
        Else
            ' Success sets the label colour, but the success text itself travels in the record's
            ' "Error" field, the same field that carries failures.
            Lbl_InvalidError.ForeColor = Color.Blue
            e.Record("Error") = "User Added Successfully."
            IsDirty = False
        End If
    End Sub

    ''' <summary>
    ''' Grid delete handler. It repeats the DeleteUsers check because CheckPermission only adjusts
    ''' grid columns, so this refusal holds whatever the grid sends. It then refuses to delete the
    ''' signed-in user and passes the id to DeleteUser.
    ''' </summary>
    Public Sub DeleteRecord(sender As Object, e As GridRecordEventArgs)
        Dim ores As New eBioServerLibrary.Data.Common.ErrorObj
        Dim id As Integer

        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteUsers") = False Then
            e.Record("Error") = "You don't have permission to delete users."
            Exit Sub
        End If

        ' The hidden field's text is converted to Integer, so an empty or non-numeric value throws
        ' an InvalidCastException.
        id = Hdn_UserId.Value

        ' Compared against the session user directly, not against Hdn_LoginUserId as InsertRecord
        ' does.
        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId = id Then
            e.Record("Error") = "You can't Delete yourself."
            Exit Sub
        End If

        eBioServerLibrary.Manage.UserManagement.DeleteUser(id, ores)

        ' As with AddUser, a non-empty message is the only sign of failure.
        If ores.Message <> "" Then
            e.Record("Error") = ores.Message
            IsDirty = True
            Exit Sub

        Else
            e.Record("Error") = "User Deleted Successfully. "
            IsDirty = False
        End If
    End Sub
    ''' <summary>
    ''' Wraps Msg in an alert script and registers it as a startup script under the key regJSval. A
    ''' key registers only once per page, so a second call in the same request adds no second alert.
    ''' </summary>
    Public Sub ShowMessage(Msg)
        Dim ShowAlert As String = "<script language=JavaScript> alert('" & Msg & "'); <" & "/script>"
        Page.RegisterStartupScript("regJSval", ShowAlert)
    End Sub

    ''' <summary>
    ''' Rebinds from a fresh GetUsers call, so the grid shows the stored users rather than the
    ''' posted state.
    ''' </summary>
    Public Sub RebindGrid(sender As Object, e As EventArgs)
        populateGrid()
    End Sub
End Class
