Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Admin
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.SessionState
Imports obout_ASPTreeView_2_NET
Imports System.Web.UI.HtmlControls

''' <summary>
''' Code-behind for the page that edits another user's login, role, permission set, allowed
''' locations and password flags. The server keeps the target user's id in ViewState, and the prefix
''' token that wraps a submitted password in Session("rnumb"). The permission and location
''' selections travel between browser and server as comma-separated strings in hidden fields.
''' </summary>
Public Class Manage_EditUserPermissions
    Inherits System.Web.UI.Page

    Protected WithEvents MyHeader As Global.header
    Protected WithEvents txt_EditLogin As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_EditPassword As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_EditRoleName As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Value "1" means the user may use all locations, which are stored as empty strings. Value "0"
    ''' means only the locations listed in the hidden location fields; the code reads no other
    ''' value.
    ''' </summary>
    Protected WithEvents drpAllLocations As Global.System.Web.UI.WebControls.DropDownList
    ''' <summary>
    ''' Receives the full tree markup built by LoadPermission as raw HTML text.
    ''' </summary>
    Protected WithEvents EditTreeview As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents div_Edittree As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Read by no server code in this class; the permission selection reaches the server through
    ''' Hdn_EditPermissionsId instead.
    ''' </summary>
    Protected WithEvents lst_EditPermissions As Global.System.Web.UI.HtmlControls.HtmlSelect
    ''' <summary>
    ''' Each item shows a location Code and carries its Id as the value; getUserPermissions matches
    ''' stored locations against the Code text, not the Id.
    ''' </summary>
    Protected WithEvents lst_Locations As Global.System.Web.UI.WebControls.ListBox
    Protected WithEvents lnk_EditPermissionsSelectAll As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents lnk_EditPermissionsDeSelectAll As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents HyperLink1 As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents HyperLink2 As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents chkStrongPassword As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkBlockInvalidLogin As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnSave As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' The save handler overwrites this field with the ViewState copy before use, so the posted
    ''' value never chooses which user is saved.
    ''' </summary>
    Protected WithEvents Hdn_EditUserId As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Hdn_EditLoginUserId As Global.System.Web.UI.WebControls.HiddenField
    ''' <summary>
    ''' Comma-separated permission keys. It is filled from the stored user row on load, read back on
    ''' save as the new PermissionList, and trimmed of stray commas on both paths.
    ''' </summary>
    Protected WithEvents Hdn_EditPermissionsId As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Hdn_EditCompaniesId As Global.System.Web.UI.WebControls.HiddenField
    ''' <summary>
    ''' Holds the per-session random token from Session("rnumb"), so the page can prefix a new
    ''' password with it before posting.
    ''' </summary>
    Protected WithEvents Hdn_EditLoginPassword As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Hdn_Password As Global.System.Web.UI.WebControls.HiddenField
    ''' <summary>
    ''' Comma-separated location ids posted from the page; an empty value with specific locations
    ''' selected stops the save. No server code here writes it.
    ''' </summary>
    Protected WithEvents Hdn_LocationsId As Global.System.Web.UI.WebControls.HiddenField
    ''' <summary>
    ''' Location names posted from the page with one trailing character that the save handler strips
    ''' off.
    ''' </summary>
    Protected WithEvents Hdn_LocationsName As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' False at the start of each request. Set only by btnSave_Click: True after a failed update
    ''' and False after a successful one.
    ''' </summary>
    Public IsDirty As Boolean = False
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Both the session and the cookie must carry an AuthToken and the two values must match
        ' exactly; a missing value on either side or any difference sends the request to
        ' LogOut.aspx. Response.Redirect ends the response, so nothing below runs in that case.
        If Me.Session("AuthToken") IsNot Nothing AndAlso Me.Request.Cookies("AuthToken") IsNot Nothing Then
            If Not (Me.Session("AuthToken").ToString().Equals(Me.Request.Cookies("AuthToken").Value)) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' The form is filled only on the first GET; on a postback the controls keep their posted
        ' or view-state values, so the save handler sees what the user edited rather than reloaded
        ' data.
        If Not (Page.IsPostBack) Then
            ' Stops the browser from auto-filling the password box, which would otherwise post a
            ' value the save handler tries to strip and decode.
            txt_EditPassword.Attributes.Add("autocomplete", "off")
            ' Assumes Session("LoginUser") holds a User; the cast fails if the session has any
            ' other value there.
            Me.Hdn_EditLoginUserId.Value = CType(Session("LoginUser"), User).UserId
            Dim strRnd As String = ""
            Dim rnumb As New Random
            ' A new token is drawn on every first load. Random.Next returns a non-negative Int32,
            ' so its text is 1 to 10 digits long. The save handler strips exactly that many
            ' leading characters from the password, so this value and the posted one must come
            ' from the same session.
            Session("rnumb") = rnumb.Next
            strRnd = Convert.ToString(Session("rnumb"))
            ' The Id query string is decoded into a parameter list. Its sessionid parameter must
            ' equal the current session id, so a link built for one session is rejected in any
            ' other.
            If ((URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid") <> Session.SessionID)) Then
                Response.Redirect("~/LogOut.aspx")
            End If
            Dim Id As String
            ' The user id to edit comes from the same decoded query string. It is stored both in a
            ' hidden field for the page and in ViewState, which is the copy the save handler
            ' trusts.
            Id = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Id")
            Me.Hdn_EditUserId.Value = Id
            ViewState("EditUserId") = Id

            Dim err As ErrorObj = New ErrorObj
            Dim dtLocations As DataTable = New DataTable
            ' Fills dtLocations with the locations visible to the signed-in user, scoped by that
            ' user's own location value and id, sorted ascending; an error is left in err and not
            ' checked here.
            LocationManagement.GetLocationsByUserId(dtLocations, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, err, " asc")
            ' A signed-in user with a non-empty location is itself restricted, so the "all
            ' locations" choice is forced off and locked. The save handler re-applies this because
            ' a disabled control is not posted back.
            If (Not CType(Session("LoginUser"), User).Location = "") Then
                drpAllLocations.SelectedValue = "0"
                drpAllLocations.Enabled = False
            End If

            ' Each row must have Code and Id columns; the list text is the Code, which is what
            ' stored location strings are compared against later.
            For Each row In dtLocations.Rows
                Me.lst_Locations.Items.Add(New ListItem(row("Code"), row("Id")))
            Next
            ' The tree must exist before getUserPermissions runs, because that method registers
            ' the start-up SelectPermissions() call that runs in the browser once the tree markup
            ' and the hidden permission list are on the page.
            LoadPermission()
            getUserPermissions()
        End If

    End Sub

    ''' <summary>
    ''' Reloads the target user from UserManagement.GetUserDetails into the form. It is used on
    ''' first load and again after a successful save. On error it shows the message and disables
    ''' Save; otherwise each returned row sets the location mode, selects matching locations, fills
    ''' login and role, copies the permission string into the hidden field, and checks the
    ''' password-policy boxes. It ends by registering the client call SelectPermissions().
    ''' </summary>
    Private Sub getUserPermissions()
        ' Cleared first so a value left from the posted form or an earlier call cannot survive
        ' when the lookup returns no rows.
        Me.Hdn_EditPermissionsId.Value = ""
        Dim err As ErrorObj = New ErrorObj
        Dim dvPermission As DataView = New DataView
        UserManagement.GetUserDetails(dvPermission, err, Me.Hdn_EditUserId.Value)
        ' ErrorObj signals failure only through a non-empty Message, so an empty message is
        ' treated as success.
        If (Not err.Message = "") Then
            Me.Label1.Text = err.Message
            Me.btnSave.Enabled = False

        Else
            For Each row As DataRow In dvPermission.Table.Rows
                ' An empty Locations value means unrestricted, selecting "1". Anything else is a
                ' comma list of location codes, selecting "0".
                If row("Locations") = "" Then
                    drpAllLocations.SelectedValue = "1"
                Else
                    drpAllLocations.SelectedValue = "0"
                    Dim locations As String = row("Locations").ToString
                    ' Example: "North,South" splits into "North" and "South". Each is compared
                    ' case-insensitively with every list item's text, so "north" still selects an
                    ' item shown as "NORTH". Spaces are not trimmed, so " South" would not match
                    ' "South".
                    Dim arrlocations() As String = (locations.Split(","c))
                    For Each loc As String In arrlocations
                        ' Items are only ever selected here, never cleared, so selections already
                        ' made on the list are kept.
                        For Each row1 As ListItem In Me.lst_Locations.Items
                            If row1.Text.ToLower = loc.ToLower Then
                                row1.Selected = True
                            End If
                        Next
                    Next
                End If
                Me.txt_EditLogin.Text = row("LoginName").ToString
                ' The stored password is never shown. A blank box on save means the password field
                ' of the update object is left unset.
                Me.txt_EditPassword.Text = ""
                ' Hands the session token to the page so the browser can build the prefixed
                ' password value that btnSave_Click expects.
                Me.Hdn_EditLoginPassword.Value = Session("rnumb").ToString
                Me.txt_EditRoleName.Text = row("RoleName").ToString
                Me.Hdn_EditPermissionsId.Value = row("Permissions").ToString
                ' A DBNull flag counts as "0", and only the exact text "1" checks the box. The
                ' boxes are only set, never cleared, so after a save a box the user checked stays
                ' checked even if the stored flag is "0".
                If (IIf(IsDBNull(row("StrongPassword")), "0", row("StrongPassword").ToString) = "1") Then
                    Me.chkStrongPassword.Checked = True
                End If
                If (IIf(IsDBNull(row("BlockInvalidLogin")), "0", row("BlockInvalidLogin").ToString) = "1") Then
                    Me.chkBlockInvalidLogin.Checked = True
                End If
            Next
            ' Removes leading commas from the stored list, e.g. ",ViewUsers,AddUsers" becomes
            ' "ViewUsers,AddUsers".
            Me.Hdn_EditPermissionsId.Value = Me.Hdn_EditPermissionsId.Value.TrimStart(",")
            ' The key "alert" makes this registration unique per page type, so calling this method
            ' twice in one request, as a save does, still emits the script once.
            Page.ClientScript.RegisterStartupScript(Me.GetType(), "alert", "SelectPermissions();", True)
        End If
    End Sub


    ''' <summary>
    ''' Builds the permission checkbox tree as HTML through the obout Tree class and writes it into
    ''' EditTreeview. Each node's label is a raw checkbox whose name is either a number for a group
    ''' node or the permission key for a leaf, and every box calls the client function ob_t2c on
    ''' click. The attendance and payroll branches appear only when the IsAttendanceEnabled setting
    ''' is "Yes".
    ''' </summary>
    Sub LoadPermission()
        Me.EditTreeview.Text = ""
        Dim strHTML As String
        Dim myTree As New Tree
        strHTML = "<input class='c' type='checkbox' id='chk_AllPermission' enableviewstate='true' onclick='ob_t2c(this)'>All Permissions"
        myTree.AddRootNode("Permissions", True, "book.gif")

        ' Group nodes are attached to "root" and leaves to their group's key. The key given to Add
        ' must equal the parent key used by the children, e.g. "Users" here and in the four nodes
        ' below.
        strHTML = "<input class='c' type='checkbox' name='1'  runat='server' id='chk_Users' onclick='ob_t2c(this)'>System Users"
        myTree.Add("root", "Users", strHTML, False)

        ' Leaf checkboxes mostly take the permission key as their name and chk_ plus that key as
        ' their id. A few ids differ from their key, e.g. chk_DevicesEmployees for
        ' DeviceEmployees, so client code that looks boxes up by id must use the ids as written.
        strHTML = "<input class='c' type='checkbox' name='ViewUsers' runat='server'  id='chk_ViewUsers' onclick='ob_t2c(this)'>View Users"
        myTree.Add("Users", "ViewUsers", strHTML)

        strHTML = "<input class='c' type='checkbox' name='AddUsers' runat='server'  id='chk_AddUsers' onclick='ob_t2c(this)'>Add Users"
        myTree.Add("Users", "AddUsers", strHTML)

        strHTML = "<input class='c' type='checkbox' name='EditUsers' runat='server'  id='chk_EditUsers' onclick='ob_t2c(this)'>Edit Users"
        myTree.Add("Users", "EditUsers", strHTML)

        strHTML = "<input class='c' type='checkbox' name='DeleteUsers' runat='server'  id='chk_DeleteUsers' onclick='ob_t2c(this)'>Delete Users"
        myTree.Add("Users", "DeleteUsers", strHTML)

        strHTML = "<input class='c' type='checkbox' name='3'  runat='server' id='chk_Locations' onclick='ob_t2c(this)'>Locations"
        myTree.Add("root", "Locations", strHTML, False)

        strHTML = "<input class='c' type='checkbox' name='ViewLocations' runat='server'  id='chk_ViewLocations' onclick='ob_t2c(this)'>View Locations"
        myTree.Add("Locations", "ViewLocations", strHTML)

        strHTML = "<input class='c' type='checkbox' name='AddLocations' runat='server'  id='chk_AddLocations' onclick='ob_t2c(this)'>Add Locations"
        myTree.Add("Locations", "AddLocations", strHTML)

        strHTML = "<input class='c' type='checkbox' name='EditLocations' runat='server'  id='chk_EditLocations' onclick='ob_t2c(this)'>Edit Locations"
        myTree.Add("Locations", "EditLocations", strHTML)

        strHTML = "<input class='c' type='checkbox' name='DeleteLocations' runat='server'  id='chk_DeleteLocations' onclick='ob_t2c(this)'>Delete Locations"
        myTree.Add("Locations", "DeleteLocations", strHTML)

        strHTML = "<input class='c' type='checkbox' name='6'  runat='server' id='chk_EmployeesAC' onclick='ob_t2c(this)'>Employees (Access Control)"
        myTree.Add("root", "EmployeesAC", strHTML, False)

        strHTML = "<input class='c' type='checkbox' name='ViewEmployeesAC' runat='server'  id='chk_ViewEmployeesAC' onclick='ob_t2c(this)'>View Employees"
        myTree.Add("EmployeesAC", "ViewEmployeesAC", strHTML)

        strHTML = "<input class='c' type='checkbox' name='AddEmployeesAC' runat='server'  id='chk_AddEmployeesAC' onclick='ob_t2c(this)'>Add Employees"
        myTree.Add("EmployeesAC", "AddEmployeesAC", strHTML)

        strHTML = "<input class='c' type='checkbox' name='EditEmployeesAC' runat='server'  id='chk_EditEmployeesAC' onclick='ob_t2c(this)'>Edit Employees"
        myTree.Add("EmployeesAC", "EditEmployeesAC", strHTML)

        strHTML = "<input class='c' type='checkbox' name='DeleteEmployeesAC' runat='server'  id='chk_DeleteEmployeesAC' onclick='ob_t2c(this)'>Delete Employees"
        myTree.Add("EmployeesAC", "DeleteEmployeesAC", strHTML)

        strHTML = "<input class='c' type='checkbox' name='EmployeeBiometrics' runat='server'  id='chk_EmployeeBiometrics' onclick='ob_t2c(this)'>Employees Biometrics"
        myTree.Add("EmployeesAC", "EmployeeBiometrics", strHTML)

        strHTML = "<input class='c' type='checkbox' name='EmployeeTimePeriods' runat='server'  id='chk_EmployeeTimePeriods' onclick='ob_t2c(this)'>Employees Time Periods"
        myTree.Add("EmployeesAC", "EmployeeTimePeriods", strHTML)

        strHTML = "<input class='c' type='checkbox' name='ViewMembersAC' runat='server'  id='chk_ViewMembersAC' onclick='ob_t2c(this)'>View Members"
        myTree.Add("EmployeesAC", "ViewMembersAC", strHTML)

        strHTML = "<input class='c' type='checkbox' name='EditMembersAC' runat='server'  id='chk_EditMembersAC' onclick='ob_t2c(this)'>Edit Members"
        myTree.Add("EmployeesAC", "EditMembersAC", strHTML)

        strHTML = "<input class='c' type='checkbox' name='DeleteMembersAC' runat='server'  id='chk_DeleteMembersAC' onclick='ob_t2c(this)'>Delete Members"
        myTree.Add("EmployeesAC", "DeleteMembersAC", strHTML)

        strHTML = "<input class='c' type='checkbox' name='12'  runat='server' id='chk_Devices' onclick='ob_t2c(this)'>Devices"
        myTree.Add("root", "Devices", strHTML, False)

        strHTML = "<input class='c' type='checkbox' name='ViewDevices' runat='server'  id='chk_ViewDevices' onclick='ob_t2c(this)'>View Devices"
        myTree.Add("Devices", "ViewDevices", strHTML)

        strHTML = "<input class='c' type='checkbox' name='AddDevices' runat='server'  id='chk_AddDevices' onclick='ob_t2c(this)'>Add Devices"
        myTree.Add("Devices", "AddDevices", strHTML)

        strHTML = "<input class='c' type='checkbox' name='EditDevices' runat='server'  id='chk_EditDevices' onclick='ob_t2c(this)'>Edit Devices"
        myTree.Add("Devices", "EditDevices", strHTML)

        strHTML = "<input class='c' type='checkbox' name='DeleteDevices' runat='server'  id='chk_DeleteDevices' onclick='ob_t2c(this)'>Delete Devices"
        myTree.Add("Devices", "DeleteDevices", strHTML)

        strHTML = "<input class='c' type='checkbox' name='DeviceEmployees' runat='server'  id='chk_DevicesEmployees' onclick='ob_t2c(this)'>Devices Employees"
        myTree.Add("Devices", "DeviceEmployees", strHTML)

        strHTML = "<input class='c' type='checkbox' name='DeviceVisitors' runat='server'  id='chk_DeviceVisitors' onclick='ob_t2c(this)'>Device Visitors"
        myTree.Add("Devices", "DeviceVisitors", strHTML)

        strHTML = "<input class='c' type='checkbox' name='DeviceGroups' runat='server'  id='chk_DeviceGroups' onclick='ob_t2c(this)'>Devices Groups"
        myTree.Add("Devices", "DeviceGroups", strHTML)
        'DeviceTimePeriods

        strHTML = "<input class='c' type='checkbox' name='DeviceTimePeriods' runat='server'  id='chk_DevicesTimePeriods' onclick='ob_t2c(this)'>Devices Time Periods"
        myTree.Add("Devices", "DeviceTimePeriods", strHTML)

        ' Device Commands, Device Logs and Device OP Logs are single root-level boxes with no
        ' children, so their name is the permission key itself rather than a group number.
        strHTML = "<input class='c' type='checkbox' id='chk_DeviceCommands' name='DeviceCommands'  runat='server'    onclick='ob_t2c(this)'>Device Commands"
        myTree.Add("root", "DeviceCommands", strHTML, False)

        strHTML = "<input class='c' type='checkbox' id='chk_DeviceLogs' name='DeviceLogs'  runat='server'    onclick='ob_t2c(this)'>Device Logs"
        myTree.Add("root", "DeviceLogs", strHTML, False)

        strHTML = "<input class='c' type='checkbox' id='chk_DeviceOPLogs' name='DeviceOPLogs'  runat='server'    onclick='ob_t2c(this)'>Device OP Logs"
        myTree.Add("root", "DeviceOPLogs", strHTML, False)

        ' The configuration is opened from the application root on every tree build, so a change
        ' to the setting shows up the next time the page is first loaded.
        Dim rootWebConfig As System.Configuration.Configuration = System.Web.Configuration.WebConfigurationManager.OpenWebConfiguration("~")
        Dim IsAttendanceEnabled = rootWebConfig.AppSettings.Settings("IsAttendanceEnabled")

        ' The comparison is exact and case-sensitive: a missing key, "yes" or "YES" all leave out
        ' every attendance and payroll node.
        If IsAttendanceEnabled IsNot Nothing AndAlso IsAttendanceEnabled.Value = "Yes" Then
            strHTML = "<input class='c' type='checkbox' id='chk_CompanySettings' name='CompanySettings'  runat='server'    onclick='ob_t2c(this)'>Company Settings"
            myTree.Add("root", "CompanySettings", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='21'  runat='server' id='chk_EmployeesAT' onclick='ob_t2c(this)'>Employees (Attendance)"
            myTree.Add("root", "EmployeesAT", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewEmployeesAT' runat='server'  id='chk_ViewEmployeesAT' onclick='ob_t2c(this)'>View Employees"
            myTree.Add("EmployeesAT", "ViewEmployeesAT", strHTML)

            strHTML = "<input class='c' type='checkbox' name='AddEmployeesAT' runat='server'  id='chk_AddEmployeesAT' onclick='ob_t2c(this)'>Add Employees"
            myTree.Add("EmployeesAT", "AddEmployeesAT", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditEmployeesAT' runat='server'  id='chk_EditEmployeesAT' onclick='ob_t2c(this)'>Edit Employees"
            myTree.Add("EmployeesAT", "EditEmployeesAT", strHTML)

            strHTML = "<input class='c' type='checkbox' name='DeleteEmployeesAT' runat='server'  id='chk_DeleteEmployeesAT' onclick='ob_t2c(this)'>Delete Employees"
            myTree.Add("EmployeesAT", "DeleteEmployeesAT", strHTML)

            strHTML = "<input class='c' type='checkbox' name='LeaveLimits' runat='server'  id='chk_LeaveLimits' onclick='ob_t2c(this)'>View Leave Limits"
            myTree.Add("EmployeesAT", "LeaveLimits", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditLeaveLimits' runat='server'  id='chk_EditLeaveLimits' onclick='ob_t2c(this)'>Edit Leave Limits"
            myTree.Add("EmployeesAT", "EditLeaveLimits", strHTML)

            strHTML = "<input class='c' type='checkbox' name='25'  runat='server' id='chk_Holidays' onclick='ob_t2c(this)'>Holidays"
            myTree.Add("root", "Holidays", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewHolidays' runat='server'  id='chk_ViewHolidays' onclick='ob_t2c(this)'>View Holidays"
            myTree.Add("Holidays", "ViewHolidays", strHTML)

            strHTML = "<input class='c' type='checkbox' name='AddHolidays' runat='server'  id='chk_AddHolidays' onclick='ob_t2c(this)'>Add Holidays"
            myTree.Add("Holidays", "AddHolidays", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditHolidays' runat='server'  id='chk_EditHolidays' onclick='ob_t2c(this)'>Edit Holidays"
            myTree.Add("Holidays", "EditHolidays", strHTML)

            strHTML = "<input class='c' type='checkbox' name='DeleteHolidays' runat='server'  id='chk_DeleteHolidays' onclick='ob_t2c(this)'>Delete Holidays"
            myTree.Add("Holidays", "DeleteHolidays", strHTML)

            strHTML = "<input class='c' type='checkbox' name='30'  runat='server' id='chk_LeaveTypes' onclick='ob_t2c(this)'>Leave Types"
            myTree.Add("root", "LeaveTypes", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewLeaveTypes' runat='server'  id='chk_ViewLeaveTypes' onclick='ob_t2c(this)'>View Leave Types"
            myTree.Add("LeaveTypes", "ViewLeaveTypes", strHTML)

            strHTML = "<input class='c' type='checkbox' name='AddLeaveTypes' runat='server'  id='chk_AddLeaveTypes' onclick='ob_t2c(this)'>Add Leave Types"
            myTree.Add("LeaveTypes", "AddLeaveTypes", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditLeaveTypes' runat='server'  id='chk_EditLeaveTypes' onclick='ob_t2c(this)'>Edit Leave Types"
            myTree.Add("LeaveTypes", "EditLeaveTypes", strHTML)

            strHTML = "<input class='c' type='checkbox' name='DeleteLeaveTypes' runat='server'  id='chk_DeleteLeaveTypes' onclick='ob_t2c(this)'>Delete Leave Types"
            myTree.Add("LeaveTypes", "DeleteLeaveTypes", strHTML)

            strHTML = "<input class='c' type='checkbox' name='35'  runat='server' id='chk_ShiftTypes' onclick='ob_t2c(this)'>Shift Types"
            myTree.Add("root", "ShiftTypes", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewShiftTypes' runat='server'  id='chk_ViewShiftTypes' onclick='ob_t2c(this)'>View Shift Types"
            myTree.Add("ShiftTypes", "ViewShiftTypes", strHTML)

            strHTML = "<input class='c' type='checkbox' name='AddShiftTypes' runat='server'  id='chk_AddShiftTypes' onclick='ob_t2c(this)'>Add Shift Types"
            myTree.Add("ShiftTypes", "AddShiftTypes", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditShiftTypes' runat='server'  id='chk_EditShiftTypes' onclick='ob_t2c(this)'>Edit Shift Types"
            myTree.Add("ShiftTypes", "EditShiftTypes", strHTML)

            strHTML = "<input class='c' type='checkbox' name='DeleteShiftTypes' runat='server'  id='chk_DeleteShiftTypes' onclick='ob_t2c(this)'>Delete Shift Types"
            myTree.Add("ShiftTypes", "DeleteShiftTypes", strHTML)

            strHTML = "<input class='c' type='checkbox' name='40'  runat='server' id='chk_ShiftSchedule' onclick='ob_t2c(this)'>Shift Schedule"
            myTree.Add("root", "ShiftSchedule", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewShiftSchedule' runat='server'  id='chk_ViewShiftSchedule' onclick='ob_t2c(this)'>View Shift Schedule"
            myTree.Add("ShiftSchedule", "ViewShiftSchedule", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditShiftSchedule' runat='server'  id='chk_EditShiftSchedule' onclick='ob_t2c(this)'>Edit Shift Schedule"
            myTree.Add("ShiftSchedule", "EditShiftSchedule", strHTML)

            strHTML = "<input class='c' type='checkbox' id='chk_PeriodSettings' name='PeriodSettings'  runat='server'    onclick='ob_t2c(this)'>Period Settings"
            myTree.Add("root", "PeriodSettings", strHTML, False)


            ' The keys use the spelling "Rocords". Stored permission strings must use the same
            ' spelling for these boxes to match.
            strHTML = "<input class='c' type='checkbox' name='45'  runat='server' id='chk_LeaveRocords' onclick='ob_t2c(this)'>Leave Records"
            myTree.Add("root", "LeaveRocords", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewLeaveRocords' runat='server'  id='chk_ViewLeaveRocords' onclick='ob_t2c(this)'>View Leave Records"
            myTree.Add("LeaveRocords", "ViewLeaveRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='AddLeaveRocords' runat='server'  id='chk_AddLeaveRocords' onclick='ob_t2c(this)'>Add Leave Records"
            myTree.Add("LeaveRocords", "AddLeaveRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditLeaveRocords' runat='server'  id='chk_EditLeaveRocords' onclick='ob_t2c(this)'>Edit Leave Records"
            myTree.Add("LeaveRocords", "EditLeaveRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='DeleteLeaveRocords' runat='server'  id='chk_DeleteLeaveRocords' onclick='ob_t2c(this)'>Delete Leave Records"
            myTree.Add("LeaveRocords", "DeleteLeaveRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='50'  runat='server' id='chk_OutDutyRocords' onclick='ob_t2c(this)'>Out Duty Records"
            myTree.Add("root", "OutDutyRocords", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewOutDutyRocords' runat='server'  id='chk_ViewOutDutyRocords' onclick='ob_t2c(this)'>View Out Duty Records"
            myTree.Add("OutDutyRocords", "ViewOutDutyRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='AddOutDutyRocords' runat='server'  id='chk_AddOutDutyRocords' onclick='ob_t2c(this)'>Add Out Duty Records"
            myTree.Add("OutDutyRocords", "AddOutDutyRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditOutDutyRocords' runat='server'  id='chk_EditOutDutyRocords' onclick='ob_t2c(this)'>Edit Out Duty Records"
            myTree.Add("OutDutyRocords", "EditOutDutyRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='DeleteOutDutyRocords' runat='server'  id='chk_DeleteOutDutyRocords' onclick='ob_t2c(this)'>Delete Out Duty Records"
            myTree.Add("OutDutyRocords", "DeleteOutDutyRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='55'  runat='server' id='chk_CompOffRocords' onclick='ob_t2c(this)'>Comp Off Records"
            myTree.Add("root", "CompOffRocords", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewCompOffRocords' runat='server'  id='chk_ViewCompOffRocords' onclick='ob_t2c(this)'>View Comp Off Records"
            myTree.Add("CompOffRocords", "ViewCompOffRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='AddCompOffRocords' runat='server'  id='chk_AddCompOffRocords' onclick='ob_t2c(this)'>Add Comp Off Records"
            myTree.Add("CompOffRocords", "AddCompOffRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditCompOffRocords' runat='server'  id='chk_EditCompOffRocords' onclick='ob_t2c(this)'>Edit Comp Off Records"
            myTree.Add("CompOffRocords", "EditCompOffRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='DeleteCompOffRocords' runat='server'  id='chk_DeleteCompOffRocords' onclick='ob_t2c(this)'>Delete Comp Off Records"
            myTree.Add("CompOffRocords", "DeleteCompOffRocords", strHTML)

            strHTML = "<input class='c' type='checkbox' name='60'  runat='server' id='chk_AttendanceRegister' onclick='ob_t2c(this)'>Attendance Register"
            myTree.Add("root", "AttendanceRegister", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewAttendanceRegister' runat='server'  id='chk_ViewAttendanceRegister' onclick='ob_t2c(this)'>View Attendance Register"
            myTree.Add("AttendanceRegister", "ViewAttendanceRegister", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditAttendanceRegister' runat='server'  id='chk_EditAttendanceRegister' onclick='ob_t2c(this)'>Edit Attendance Register"
            myTree.Add("AttendanceRegister", "EditAttendanceRegister", strHTML)

            strHTML = "<input class='c' type='checkbox' name='62'  runat='server' id='chk_PayComponents' onclick='ob_t2c(this)'>Pay Components"
            myTree.Add("root", "PayComponents", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewPayComponents' runat='server'  id='chk_ViewPayComponents' onclick='ob_t2c(this)'>View Pay Components"
            myTree.Add("PayComponents", "ViewPayComponents", strHTML)

            strHTML = "<input class='c' type='checkbox' name='AddPayComponents' runat='server'  id='chk_AddPayComponents' onclick='ob_t2c(this)'>Add Pay Components"
            myTree.Add("PayComponents", "AddPayComponents", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditPayComponents' runat='server'  id='chk_EditPayComponents' onclick='ob_t2c(this)'>Edit Pay Components"
            myTree.Add("PayComponents", "EditPayComponents", strHTML)

            strHTML = "<input class='c' type='checkbox' name='DeletePayComponents' runat='server'  id='chk_DeletePayComponents' onclick='ob_t2c(this)'>Delete Pay Components"
            myTree.Add("PayComponents", "DeletePayComponents", strHTML)

            strHTML = "<input class='c' type='checkbox' name='64'  runat='server' id='chk_SalaryStructures' onclick='ob_t2c(this)'>Salary Structures"
            myTree.Add("root", "SalaryStructures", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewSalaryStructures' runat='server'  id='chk_ViewSalaryStructures' onclick='ob_t2c(this)'>View Salary Structures"
            myTree.Add("SalaryStructures", "ViewSalaryStructures", strHTML)

            strHTML = "<input class='c' type='checkbox' name='AddSalaryStructures' runat='server'  id='chk_AddSalaryStructures' onclick='ob_t2c(this)'>Add Salary Structures"
            myTree.Add("SalaryStructures", "AddSalaryStructures", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditSalaryStructures' runat='server'  id='chk_EditSalaryStructures' onclick='ob_t2c(this)'>Edit Salary Structures"
            myTree.Add("SalaryStructures", "EditSalaryStructures", strHTML)

            strHTML = "<input class='c' type='checkbox' name='DeleteSalaryStructures' runat='server'  id='chk_DeleteSalaryStructures' onclick='ob_t2c(this)'>Delete Salary Structures"
            myTree.Add("SalaryStructures", "DeleteSalaryStructures", strHTML)

            strHTML = "<input class='c' type='checkbox' name='66'  runat='server' id='chk_PayCycles' onclick='ob_t2c(this)'>Pay Cycles"
            myTree.Add("root", "PayCycles", strHTML, False)

            strHTML = "<input class='c' type='checkbox' name='ViewPayCycles' runat='server'  id='chk_ViewPayCycles' onclick='ob_t2c(this)'>View Pay Cycles"
            myTree.Add("PayCycles", "ViewPayCycles", strHTML)

            strHTML = "<input class='c' type='checkbox' name='AddPayCycles' runat='server'  id='chk_AddPayCycles' onclick='ob_t2c(this)'>Add Pay Cycles"
            myTree.Add("PayCycles", "AddPayCycles", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditPayCycles' runat='server'  id='chk_EditPayCycles' onclick='ob_t2c(this)'>Edit Pay Cycles"
            myTree.Add("PayCycles", "EditPayCycles", strHTML)

            strHTML = "<input class='c' type='checkbox' name='DeletePayCycles' runat='server'  id='chk_DeletePayCycles' onclick='ob_t2c(this)'>Delete Pay Cycles"
            myTree.Add("PayCycles", "DeletePayCycles", strHTML)

            strHTML = "<input class='c' type='checkbox' name='ViewPayslips' runat='server'  id='chk_ViewPayslips' onclick='ob_t2c(this)'>View Payslips"
            myTree.Add("PayCycles", "ViewPayslips", strHTML)

            strHTML = "<input class='c' type='checkbox' name='EditPayslips' runat='server'  id='chk_EditPayslips' onclick='ob_t2c(this)'>Edit Payslips"
            myTree.Add("PayCycles", "EditPayslips", strHTML)

            strHTML = "<input class='c' type='checkbox' name='ExportSalaryStructures' runat='server'  id='chk_ExportSalaryStructures' onclick='ob_t2c(this)'>Export Salary Structures"
            ' Unlike the other root-level nodes, these four are added without the fourth argument,
            ' so they take the Tree.Add default for it.
            myTree.Add("root", "ExportSalaryStructures", strHTML)

            strHTML = "<input class='c' type='checkbox' name='ExportPaySlips' runat='server'  id='chk_ExportPaySlips' onclick='ob_t2c(this)'>Export PaySlips"
            myTree.Add("root", "ExportPaySlips", strHTML)

            strHTML = "<input class='c' type='checkbox' name='PayslipReport' runat='server'  id='chk_PayslipReport' onclick='ob_t2c(this)'>Payslip Report"
            myTree.Add("root", "PayslipReport", strHTML)

            strHTML = "<input class='c' type='checkbox' name='Reports' runat='server'  id='chk_Reports' onclick='ob_t2c(this)'>Reports"
            myTree.Add("root", "Reports", strHTML)

        End If

        strHTML = "<input class='c' type='checkbox' name='VisitorLogs' runat='server'  id='chk_VisitorLogs' onclick='ob_t2c(this)'>Visitor Logs"
        myTree.Add("root", "VisitorLogs", strHTML)

        strHTML = "<input class='c' type='checkbox' name='9'  runat='server' id='chk_VisitorCards' onclick='ob_t2c(this)'>Visitor Cards"
        myTree.Add("root", "VisitorCards", strHTML, False)

        strHTML = "<input class='c' type='checkbox' name='ViewVisitorCards' runat='server'  id='chk_ViewVisitorCards' onclick='ob_t2c(this)'>View Visitor Cards"
        myTree.Add("VisitorCards", "ViewVisitorCards", strHTML)

        strHTML = "<input class='c' type='checkbox' name='AddVisitorCards' runat='server'  id='chk_AddVisitorCards' onclick='ob_t2c(this)'>Add Visitor Cards"
        myTree.Add("VisitorCards", "AddVisitorCards", strHTML)

        strHTML = "<input class='c' type='checkbox' name='EditVisitorCards' runat='server'  id='chk_EditVisitorCards' onclick='ob_t2c(this)'>Edit Visitor Cards"
        myTree.Add("VisitorCards", "EditVisitorCards", strHTML)

        strHTML = "<input class='c' type='checkbox' name='DeleteVisitorCards' runat='server'  id='chk_DeleteVisitorCards' onclick='ob_t2c(this)'>Delete Visitor Cards"
        myTree.Add("VisitorCards", "DeleteVisitorCards", strHTML)

        strHTML = "<input class='c' type='checkbox' name='11'  runat='server' id='chk_VisitorDesks' onclick='ob_t2c(this)'>Visitor Desks"
        myTree.Add("root", "VisitorDesks", strHTML, False)

        strHTML = "<input class='c' type='checkbox' name='ViewVisitorDesks' runat='server'  id='chk_ViewVisitorDesks' onclick='ob_t2c(this)'>View Visitor Desks"
        myTree.Add("VisitorDesks", "ViewVisitorDesks", strHTML)

        strHTML = "<input class='c' type='checkbox' name='AddVisitorDesks' runat='server'  id='chk_AddVisitorDesks' onclick='ob_t2c(this)'>Add Visitor Desks"
        myTree.Add("VisitorDesks", "AddVisitorDesks", strHTML)

        strHTML = "<input class='c' type='checkbox' name='EditVisitorDesks' runat='server'  id='chk_EditVisitorDesks' onclick='ob_t2c(this)'>Edit Visitor Desks"
        myTree.Add("VisitorDesks", "EditVisitorDesks", strHTML)

        strHTML = "<input class='c' type='checkbox' name='DeleteVisitorDesks' runat='server'  id='chk_DeleteVisitorDesks' onclick='ob_t2c(this)'>Delete Visitor Desks"
        myTree.Add("VisitorDesks", "DeleteVisitorDesks", strHTML)

        strHTML = "<input class='c' type='checkbox' name='13'  runat='server' id='chk_Utilities' onclick='ob_t2c(this)'>Utilities"
        ' The Utilities group is created outside both attendance checks, so the attendance-only
        ' import and export nodes below always have a parent to attach to.
        myTree.Add("root", "Utilities", strHTML, False)

        strHTML = "<input class='c' type='checkbox' name='ImportEmployees' runat='server'  id='chk_ImportEmployees' onclick='ob_t2c(this)'>Import Employees (Access Control)"
        myTree.Add("Utilities", "ImportEmployees", strHTML)

        strHTML = "<input class='c' type='checkbox' name='ExportEmployees' runat='server'  id='chk_ExportEmployees' onclick='ob_t2c(this)'>Export Employees (Access Control)"
        myTree.Add("Utilities", "ExportEmployees", strHTML)

        ' Repeats the setting test from above, so the attendance import and export utilities are
        ' shown exactly when the attendance groups are.
        If IsAttendanceEnabled IsNot Nothing AndAlso IsAttendanceEnabled.Value = "Yes" Then
            strHTML = "<input class='c' type='checkbox' name='ImportEmployeesA' runat='server'  id='chk_ImportEmployeesA' onclick='ob_t2c(this)'>Import Employees (Attendance)"
            myTree.Add("Utilities", "ImportEmployeesA", strHTML)

            strHTML = "<input class='c' type='checkbox' name='ExportEmployeesA' runat='server'  id='chk_ExportEmployeesA' onclick='ob_t2c(this)'>Export Employees (Attendance)"
            myTree.Add("Utilities", "ExportEmployeesA", strHTML)

            strHTML = "<input class='c' type='checkbox' name='ImportEmployeesShiftSchedule' runat='server'  id='chk_ImportEmployeesShiftSchedule' onclick='ob_t2c(this)'>Import Employees ShiftS chedule"
            myTree.Add("Utilities", "ImportEmployeesShiftSchedule", strHTML)

            strHTML = "<input class='c' type='checkbox' name='ExportEmployeesShiftSchedule' runat='server'  id='chk_ExportEmployeesShiftSchedule' onclick='ob_t2c(this)'>Export Employees Shift Schedule"
            myTree.Add("Utilities", "ExportEmployeesShiftSchedule", strHTML)

            strHTML = "<input class='c' type='checkbox' name='ImportLeaveLimits' runat='server'  id='chk_ImportLeaveLimits' onclick='ob_t2c(this)'>Import Leave Limits"
            myTree.Add("Utilities", "ImportLeaveLimits", strHTML)

            strHTML = "<input class='c' type='checkbox' name='ExportLeaveLimits' runat='server'  id='chk_ExportLeaveLimits' onclick='ob_t2c(this)'>Export LeaveLimits"
            myTree.Add("Utilities", "ExportLeaveLimits", strHTML)
        End If


        ' These utility nodes are added whatever the setting, and after the attendance-only ones,
        ' so the order of the Utilities children depends on the setting.
        strHTML = "<input class='c' type='checkbox' name='ImportDevices' runat='server'  id='chk_ImportDevices' onclick='ob_t2c(this)'>Import Devices"
        myTree.Add("Utilities", "ImportDevices", strHTML)

        strHTML = "<input class='c' type='checkbox' name='ExportDevices' runat='server'  id='chk_ExportDevices' onclick='ob_t2c(this)'>Export Devices"
        myTree.Add("Utilities", "ExportDevices", strHTML)

        strHTML = "<input class='c' type='checkbox' name='ExportLogs' runat='server'  id='chk_ExportLogs' onclick='ob_t2c(this)'>Export Logs"
        myTree.Add("Utilities", "ExportLogs", strHTML)

        strHTML = "<input class='c' type='checkbox' name='ParalellLogsExport' runat='server'  id='chk_ParalellLogsExport' onclick='ob_t2c(this)'>Paralell Logs Export"
        myTree.Add("Utilities", "ParalellLogsExport", strHTML)

        strHTML = "<input class='c' type='checkbox' name='Webhook' runat='server'  id='chk_Webhook' onclick='ob_t2c(this)'>Webhook (Post Logs)"
        myTree.Add("Utilities", "Webhook", strHTML)

        strHTML = "<input class='c' type='checkbox' name='FileUpload' runat='server'  id='chk_FileUpload' onclick='ob_t2c(this)'>FTP/WebDav Upload"
        myTree.Add("Utilities", "FileUpload", strHTML)


        strHTML = "<input class='c' type='checkbox' id='chk_DatabaseSettings' name='DatabaseSettings'  runat='server'    onclick='ob_t2c(this)'>Database Settings"
        myTree.Add("root", "DatabaseSettings", strHTML, False)


        strHTML = "<input class='c' type='checkbox' id='chk_APISettings' name='APISettings'  runat='server'    onclick='ob_t2c(this)'>API Settings"
        myTree.Add("root", "APISettings", strHTML, False)

        strHTML = "<input class='c' type='checkbox' name='License'  runat='server'  id='chk_License' enableviewstate='true' onclick='ob_t2c(this)'>License"
        myTree.Add("root", "License", strHTML, False)
        ' The asset paths are relative to this page's folder, so "../styles" resolves to the
        ' styles folder one level above Manage.
        myTree.FolderIcons = "../styles/tree2/icons"
        myTree.FolderScript = "../styles/tree2/script"
        myTree.FolderStyle = "../styles/tree2/style/Classic"
        myTree.SelectedEnable = False
        myTree.ShowIcons = True
        myTree.Width = "230px"
        myTree.Height = "195px"
        ' The generated markup replaces the Literal text that was cleared at the start, so
        ' repeated calls do not pile up copies of the tree.
        Me.EditTreeview.Text = myTree.HTML()

    End Sub

    ''' <summary>
    ''' Shows Msg in a browser alert when the page loads by placing its text inside a single-quoted
    ''' JavaScript string. It is registered under the fixed key "regJSval", so only the first
    ''' message registered in a request is emitted.
    ''' </summary>
    Public Sub ShowMessage(ByVal Msg As Object)
        Dim JSString As String
        JSString = "<script language=JavaScript> alert('" & Msg & "'); <" & "/script>"
        Me.Page.RegisterStartupScript("regJSval", JSString)
    End Sub



    ''' <summary>
    ''' Builds a User from the posted form and saves it through UserManagement.UpdateUser. Checks
    ''' run in this order, each stopping with a message in Label1: the target is not the signed-in
    ''' user; a password that fails the strength check when strong passwords are required; specific
    ''' locations chosen but none posted; a grant beyond the signed-in user's rights; and no user
    ''' id. On success it reloads the form from storage.
    ''' </summary>
    Protected Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim Err As ErrorObj = New ErrorObj
        Dim cmp_Edit As User = New User
        ' The target id comes from ViewState, set on first load, and is copied back into the
        ' hidden field so the page keeps showing the same id after the postback.
        Dim editUserId As String = Convert.ToString(ViewState("EditUserId"))
        Me.Hdn_EditUserId.Value = editUserId
        cmp_Edit.UserId = editUserId
        ' Both ids are compared as text, so the signed-in user can never change their own
        ' permissions or locations from this page.
        If Convert.ToString(CType(Session("LoginUser"), User).UserId) = Convert.ToString(cmp_Edit.UserId) Then
            Me.Label1.Text = "You can't edit yourself."
            Exit Sub
        End If
        ' The dropdown is disabled for location-restricted users and so is not posted; forcing "0"
        ' here keeps such a user from saving the "all locations" choice.
        If Not (CType(Session("LoginUser"), User).Location = "") Then
            drpAllLocations.SelectedValue = "0"
        End If
        Dim ind As Integer = 0
        Dim al As ArrayList = New ArrayList
        ' The client-built list can end with a comma, e.g. "ViewUsers,AddUsers," becomes
        ' "ViewUsers,AddUsers".
        Me.Hdn_EditPermissionsId.Value = Me.Hdn_EditPermissionsId.Value.TrimEnd(",")
        cmp_Edit.Login = Trim(Me.txt_EditLogin.Text)
        If Not Trim(Me.txt_EditPassword.Text) = "" Then
            ' The posted text is the session token followed by Base64 of the UTF-8 password. With
            ' Session("rnumb") = 482913 (6 characters), the posted "482913cGFzcw==" loses
            ' "482913", and "cGFzcw==" decodes to "pass". Text that is not valid Base64 after the
            ' cut makes FromBase64String throw.
            cmp_Edit.Password = Me.txt_EditPassword.Text.Remove(0, Session("rnumb").ToString().Length)
            Dim bytes As Byte() = Convert.FromBase64String(cmp_Edit.Password)
            Dim decodepwd As String = System.Text.Encoding.UTF8.GetString(bytes)
            cmp_Edit.Password = decodepwd
            ' The check gets the login name as typed, not trimmed. Its message is enforced only
            ' when the strong-password box is checked, so without that box a weak password is
            ' saved anyway.
            Dim _msgpassword As String = EncryptPassword.CheckStrongPassword(cmp_Edit.Password, Me.txt_EditLogin.Text)
            If (_msgpassword <> "" And chkStrongPassword.Checked = True) Then
                Me.Label1.Text = _msgpassword
                Exit Sub
            End If
        End If

        ' "1" clears both location fields, which getUserPermissions reads back as unrestricted.
        ' Any other value requires an explicit list.
        If (drpAllLocations.SelectedValue = "1") Then

            cmp_Edit.Location = ""
            cmp_Edit.LocationIds = ""
        Else

            If (Me.Hdn_LocationsId.Value = "") Then
                Me.Label1.Text = "Select Location."
                Exit Sub

            End If
            ' Drops the last character of the posted names, e.g. "North,South," becomes
            ' "North,South"; this is the comma-list form getUserPermissions splits on reload.
            cmp_Edit.Location = Mid(Me.Hdn_LocationsName.Value, 1, Me.Hdn_LocationsName.Value.Length - 1)
            cmp_Edit.LocationIds = Me.Hdn_LocationsId.Value
        End If

        cmp_Edit.RoleName = Trim(Me.txt_EditRoleName.Text)
        ' The permission string is the trimmed hidden-field list, so the saved set is exactly what
        ' the page posted back.
        cmp_Edit.PermissionList = Me.Hdn_EditPermissionsId.Value
        ' The user gets no permission or location that the signed-in user lacks.
        If UserManagement.GrantsBeyond(cmp_Edit, CType(Session("LoginUser"), User)) Then
            Me.Label1.Text = "No Permission."
            Exit Sub
        End If
        ' Both flags are stored as the text "0" or "1", matching how getUserPermissions reads them
        ' back.
        cmp_Edit.StrongPassword = "0"
        cmp_Edit.BlockInvalidLogin = "0"
        If (chkStrongPassword.Checked = True) Then
            cmp_Edit.StrongPassword = "1"
        End If
        If (chkBlockInvalidLogin.Checked = True) Then
            cmp_Edit.BlockInvalidLogin = "1"
        End If
        ' Runs after the permission and location checks, so a request with no target id reaching
        ' this point still shows this message rather than saving.
        If (cmp_Edit.UserId = 0) Then
            Me.Label1.Text = "User not selected from grid"
            Exit Sub
        End If
        ' The signed-in user is passed along with the edited one, so the update knows who made the
        ' change.
        UserManagement.UpdateUser(cmp_Edit, CType(Session("LoginUser"), User), Err)
        If (Not Err.Message = "") Then
            Me.Label1.Text = Err.Message
            ' The failure message stays on screen and the form keeps the posted values, so the
            ' user can correct them and save again.
            IsDirty = True
            Exit Sub
        Else
            Me.Label1.Text = "User Updated Successfully. "
            ' Reloading from storage replaces the form with what was actually saved and
            ' re-registers SelectPermissions() so the tree shows the stored permission list.
            getUserPermissions()
            IsDirty = False
        End If

    End Sub
End Class
