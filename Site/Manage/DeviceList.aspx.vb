Imports eBioServerLibrary.Data.Admin
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web
Imports System.Web.Mail
Imports System.Data
Imports Obout.Grid
Imports OboutInc.Window
Imports System.Drawing.Imaging

''' <summary>
''' Serves the device management screen: it checks the session's auth token and permissions, fills a
''' location drop-down and an Obout grid with the devices visible to the logged-in user, and handles
''' grid add, update and delete from the edit form's controls. The device table last bound to the
''' grid is kept in ViewState through dtTempDevices, so that "all devices" commands can loop over it
''' on later postbacks without querying again. The four command buttons all call ProcessCommand,
''' which dispatches on the command name in hidSelectedCommand to one of the helpers whose names end
''' in New. Each helper queues a text command per target device with
''' DeviceManagement.AddDeviceCommand and reports failures back through its ByRef strError and
''' checkedCount. ShowMessage then turns the final outcome into a single browser alert.
''' </summary>
Public Class Manage_DeviceList
    Inherits System.Web.UI.Page

    Protected WithEvents Head1 As System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents Header1 As Global.header
    Protected WithEvents MyHeader As Global.header
    Protected WithEvents ddlAutoRefresh As System.Web.UI.WebControls.DropDownList
    ''' <summary>
    ''' Parsed into the grid page size on each PopulateDataGrid; text that is not a whole number
    ''' leaves the current page size unchanged.
    ''' </summary>
    Protected WithEvents txtPageSize As System.Web.UI.WebControls.TextBox
    Protected WithEvents ddlCommand As System.Web.UI.WebControls.DropDownList
    Protected Column2 As Obout.Grid.Column
    Protected Column44 As Obout.Grid.Column
    Protected Column1 As Obout.Grid.Column
    Protected Column7 As Obout.Grid.Column
    Protected Column8 As Obout.Grid.Column
    Protected Column13 As Obout.Grid.Column
    Protected Column14 As Obout.Grid.Column
    Protected Column6 As Obout.Grid.Column
    Protected Column3 As Obout.Grid.Column
    Protected Column12 As Obout.Grid.Column
    Protected Column22 As Obout.Grid.Column
    Protected Column21 As Obout.Grid.Column
    Protected Column4 As Obout.Grid.Column
    Protected Column5 As Obout.Grid.Column
    Protected Column9 As Obout.Grid.Column
    Protected WithEvents tplEditBtn As Obout.Grid.GridTemplate
    Protected WithEvents tplAddBtn As Obout.Grid.GridTemplate
    Protected WithEvents tplViewUsersInDeviceBtn As Obout.Grid.GridTemplate
    Protected WithEvents tplViewGroupsInDeviceBtn As Obout.Grid.GridTemplate
    Protected WithEvents tplViewTimePeriodsInDeviceBtn As Obout.Grid.GridTemplate
    Protected WithEvents LastPing_Template As Obout.Grid.GridTemplate
    Protected WithEvents LastReset_Template As Obout.Grid.GridTemplate
    Protected WithEvents DeviceStatus_Template As Obout.Grid.GridTemplate
    Protected WithEvents TemplateWithCheckbox As Obout.Grid.GridTemplate
    Protected WithEvents tplValidateActivation As Obout.Grid.GridTemplate
    ''' <summary>
    ''' Its SelectedRecords feed the selection mode of every command helper, and CheckPermission
    ''' finds its Edit and Delete columns by their header texts "Edit" and "Delete".
    ''' </summary>
    Protected WithEvents grid_Devices As Obout.Grid.Grid
    Protected WithEvents txt_DeviceName As System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_SerialNo As System.Web.UI.WebControls.TextBox
    Protected WithEvents drpBaseLocation As System.Web.UI.WebControls.DropDownList
    Protected WithEvents txt_TimeZone As System.Web.UI.WebControls.TextBox
    Protected WithEvents drp_DeviceDiretion As System.Web.UI.WebControls.DropDownList
    Protected WithEvents txt_DeviceActivationCode As System.Web.UI.WebControls.TextBox
    Protected WithEvents drp_DeviceType As System.Web.UI.WebControls.DropDownList
    Protected WithEvents drpIsAttendanceDevice As System.Web.UI.WebControls.DropDownList
    Protected WithEvents Lbl_InvalidError As System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Holds the id of the device being edited or deleted; InsertRecord and DeleteRecord read the
    ''' id from here rather than from the grid record, and "0" marks a new device.
    ''' </summary>
    Protected WithEvents Hdn_DeviceId As System.Web.UI.WebControls.HiddenField
    Protected WithEvents Hdn_SerialNumber As System.Web.UI.WebControls.HiddenField
    Protected WithEvents Hdn_DeviceName As System.Web.UI.WebControls.HiddenField
    Protected WithEvents Flyout1 As OboutInc.Flyout2.Flyout
    ''' <summary>
    ''' The chkSelected and chkAll pairs, numbered 0 to 3, choose between the grid selection and
    ''' every listed device; ProcessCommand reads a different pair depending on the command and
    ''' unticks that pair afterwards.
    ''' </summary>
    Protected WithEvents chkSelected0 As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAll0 As System.Web.UI.WebControls.CheckBox
    Protected WithEvents btnOk As System.Web.UI.WebControls.Button
    Protected WithEvents Label6 As System.Web.UI.WebControls.Label
    Protected WithEvents WndCommand0 As OboutInc.Window.Window
    Protected WithEvents chkSelected1 As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAll1 As System.Web.UI.WebControls.CheckBox
    Protected WithEvents CustomLabel As System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Shared input for the block, unblock, face enrolment, webserver address and port commands;
    ''' each of those helpers cleans the text and writes the cleaned value back into this box.
    ''' </summary>
    Protected WithEvents CustomTextBox1 As System.Web.UI.WebControls.TextBox
    Protected WithEvents CommandRow1 As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btn1 As System.Web.UI.WebControls.Button
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents WndCommand1 As OboutInc.Window.Window
    Protected WithEvents chkSelected2 As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAll2 As System.Web.UI.WebControls.CheckBox
    Protected WithEvents CommandRow2Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents TextBoxUserId As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Fingerprint index for EnrollFingerNew, checked as an integer but sent into the command
    ''' exactly as typed.
    ''' </summary>
    Protected WithEvents TextBoxIndex As System.Web.UI.WebControls.TextBox
    Protected WithEvents CommandRow2 As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btn2 As System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents WndCommand2 As OboutInc.Window.Window
    Protected WithEvents chkSelected3 As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAll3 As System.Web.UI.WebControls.CheckBox
    Protected WithEvents LabelName1 As System.Web.UI.WebControls.Label
    ''' <summary>
    ''' TextBoxFromDate and TextBoxToDate bound the log query built by GetLogsNew and are parsed as
    ''' dates using the current culture.
    ''' </summary>
    Protected WithEvents TextBoxFromDate As System.Web.UI.WebControls.TextBox
    Protected WithEvents Calendar1 As OboutInc.Calendar2.Calendar
    Protected WithEvents LabelName2 As System.Web.UI.WebControls.Label
    Protected WithEvents TextBoxToDate As System.Web.UI.WebControls.TextBox
    Protected WithEvents Calendar2 As OboutInc.Calendar2.Calendar
    Protected WithEvents CommandRow3 As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btn3 As System.Web.UI.WebControls.Button
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents WndCommand3 As OboutInc.Window.Window
    ''' <summary>
    ''' ProcessCommand compares this value with exact literal command names such as "Reboot Device";
    ''' a value that matches none of them runs no command and shows no alert.
    ''' </summary>
    Protected WithEvents hidSelectedCommand As System.Web.UI.WebControls.HiddenField
    Protected WithEvents btnClearGridSelection As System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Names the command window to hide when the grid selection is cleared; only the four ids
    ''' WndCommand0 to WndCommand3 are recognised.
    ''' </summary>
    Protected WithEvents HiddenSelectedCommandWindow As System.Web.UI.WebControls.HiddenField
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    Protected Overloads ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            ' Casts the request's profile to the default profile type.
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Overloads ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Snapshot of the device table last bound to the grid, stored in ViewState so it survives
    ''' postbacks and feeds the select-all branch of every command helper. The getter does not
    ''' return Nothing: on first access it stores an empty table, so a select-all command run before
    ''' any bind loops zero times and queues nothing.
    ''' </summary>
    Private Property dtTempDevices As DataTable
        Get
            If ViewState("dtTempDevices") Is Nothing Then
                ViewState("dtTempDevices") = New DataTable
            End If
            Return TryCast(ViewState("dtTempDevices"), DataTable)
        End Get
        Set(ByVal Value As DataTable)
            ViewState("dtTempDevices") = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs on every request, first load or postback: auth token check, login check and permission
    ''' trimming always, and the location list and grid binding on first load only.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The session token and the AuthToken cookie must both exist and match; either missing, or
        ' any mismatch, sends the user to LogOut.aspx. Response.Redirect with a single argument
        ' ends the response, so nothing below runs in those cases.
        If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then Response.Redirect("~/LogOut.aspx")
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' With no LoginUser in the session, a script sends the parent window to the logout page
        ' instead of redirecting this page, and none of the page's loading work is done.
        If (Session("LoginUser") Is Nothing) Then
            Response.Write("<script type='text/javascript'>window.parent.location.href='../LogOut.aspx'</script>")
        Else
            ' Called before any data is bound and on postbacks too, so a user lacking ViewDevices
            ' is redirected even when posting back.
            CheckPermission()

            If Not IsPostBack Then
                Dim dr As DataRow
                Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj

                Dim dt As New DataTable
                ' Locations are fetched for the logged-in user's location and user id; the
                ' trailing " asc" argument is passed through unchanged.
                eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(dt, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, objErrorObj, " asc")

                ' A placeholder row with Id "0" is appended after the fetched rows; selecting
                ' value "0" below makes it the default even though it sits last in the list.
                dr = dt.NewRow()
                dr.Item("Id") = "0"
                dr.Item("Code") = "-- Select Location --"
                dt.Rows.Add(dr)

                ' When the lookup reports an error the drop-down is left unbound, while the grid
                ' is still filled below.
                If objErrorObj.Message = "" Then
                    drpBaseLocation.DataTextField = "Code"
                    drpBaseLocation.DataValueField = "Id"
                    drpBaseLocation.DataSource = dt
                    drpBaseLocation.DataBind()
                    drpBaseLocation.SelectedValue = "0"
                End If

                PopulateDataGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the three device permissions held in the LoginUser's PermissionList: without
    ''' ViewDevices the user is sent to UserPermissions.aspx; without EditDevices or DeleteDevices
    ''' the matching grid column is found by its header text and hidden. The search uses the exact
    ''' header texts "Edit" and "Delete", so renaming those headers in the grid definition stops the
    ''' columns from being hidden.
    ''' </summary>
    Public Sub CheckPermission()
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ViewDevices") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditDevices") Then
                Dim i As Integer = 0
                ' Hides the first column headed "Edit" and leaves the loop on that match.
                While i < grid_Devices.Columns.Count
                    If grid_Devices.Columns(i).HeaderText = "Edit" Then
                        grid_Devices.Columns(i).HeaderText = ""
                        CType(grid_Devices.Columns(i), System.Web.UI.WebControls.DataControlField).Visible = False
                        Exit While
                    End If
                    i = i + 1
                End While
            End If

            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteDevices") Then
                Dim i As Integer = 0
                ' Same search for the first column headed "Delete".
                While i < grid_Devices.Columns.Count
                    If grid_Devices.Columns(i).HeaderText = "Delete" Then
                        grid_Devices.Columns(i).HeaderText = ""
                        CType(grid_Devices.Columns(i), System.Web.UI.WebControls.DataControlField).Visible = False
                        Exit While
                    End If
                    i = i + 1
                End While
            End If

            ' After the hiding passes, any column still headed "Edit" or "Delete" has its header
            ' text cleared, so the action columns that stay visible show no header.
            Dim j As Integer = 0
            While j < grid_Devices.Columns.Count
                If grid_Devices.Columns(j).HeaderText = "Delete" Or grid_Devices.Columns(j).HeaderText = "Edit" Then
                    grid_Devices.Columns(j).HeaderText = ""
                End If
                j = j + 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' Fetches the devices for the logged-in user, renames the upper-case columns returned into the
    ''' mixed-case names that the grid fields and the command helpers use, binds the grid, and
    ''' snapshots the data into dtTempDevices for select-all commands. A Nothing table ends the
    ''' method before any binding, leaving the grid and dtTempDevices as they were.
    ''' </summary>
    Public Sub PopulateDataGrid()
        Dim dsDevices As New DataView
        Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj

        Dim strSelectedLocation As String = ""

        ' The "0" second argument is passed as given; the rows come back through the DataView and
        ' any failure through the error object.
        eBioServerLibrary.Manage.DeviceManagement.GetDevices(dsDevices, "0", CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, (CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId), objErrorObj)
        If dsDevices.Table Is Nothing Then Exit Sub


        ' The lookups in the block further down still find these two columns, because
        ' DataColumnCollection falls back to a case-insensitive name match, so "DEVICEID" resolves
        ' to the column now named "DeviceId".
        dsDevices.Table.Columns("LASTPING").ColumnName = "LastPing"
        dsDevices.Table.Columns("DEVICEID").ColumnName = "DeviceId"

        ' An error from GetDevices stops the method here, after these renames but before the grid
        ' is bound.
        If objErrorObj.Message <> "" Then Exit Sub

        Try
            ' Text that cannot convert to Integer, such as an empty box, throws and is swallowed,
            ' keeping the grid's current PageSize; "25" gives 25 rows per page.
            grid_Devices.PageSize = CType(txtPageSize.Text, Integer)
        Catch objException As Exception

        End Try

        ' These names must match the grid's data fields and the "DeviceId" key that every command
        ' helper reads from selected records and from dtTempDevices rows; an upper-case column
        ' that is absent makes the lookup return Nothing and the rename throw.
        dsDevices.Table.Columns("DEVICEID").ColumnName = "DeviceId"
        dsDevices.Table.Columns("DEVICENAME").ColumnName = "DeviceName"
        dsDevices.Table.Columns("SERIALNUMBER").ColumnName = "SerialNumber"
        dsDevices.Table.Columns("LASTPING").ColumnName = "LastPing"
        dsDevices.Table.Columns("SERIALNUMBER1").ColumnName = "SerialNumber1"
        dsDevices.Table.Columns("TIMEZONE").ColumnName = "Timezone"
        dsDevices.Table.Columns("ACTIVATIONCODE").ColumnName = "ActivationCode"
        dsDevices.Table.Columns("LOCATION").ColumnName = "Location"
        dsDevices.Table.Columns("DEVICETYPE").ColumnName = "DeviceType"
        dsDevices.Table.Columns("ISATTENDANCEDEVICE").ColumnName = "IsAttendanceDevice"


        grid_Devices.DataSource = dsDevices
        grid_Devices.DataBind()

        ' ToTable copies the view's rows into a new DataTable that goes into ViewState, so the
        ' whole device list travels with the page on each postback.
        dtTempDevices = dsDevices.ToTable()

        Try
            ' Setting the key throws if DeviceId values repeat or are null; the exception is
            ' swallowed and the table stays keyless, which the helpers tolerate because they only
            ' loop over its rows.
            dtTempDevices.PrimaryKey = New DataColumn() {dtTempDevices.Columns("DeviceId")}
        Catch objException As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles both insert and update from the grid's edit form: values are read from the form
    ''' controls rather than from e.Record, and the outcome is written into the record's "Error"
    ''' field for display. Hdn_DeviceId decides the operation: "0" means a new device, while any
    ''' other number, such as "17", is an update that first requires EditDevices.
    ''' </summary>
    Public Sub InsertRecord(ByVal sender As Object, ByVal e As GridRecordEventArgs)
        Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
        Dim objDevice As New eBioServerLibrary.Data.Master.Device
        Dim strOperation As String = ""

        objDevice.DeviceId = Hdn_DeviceId.Value

        ' Text inputs are trimmed and stripped of apostrophes, so " Main 'A' door " is stored as
        ' "Main A door".
        objDevice.DeviceName = Trim(txt_DeviceName.Text).Replace("'", "")

        objDevice.SerialNumber = Trim(txt_SerialNo.Text).Replace("'", "")

        objDevice.DeviceDirection = drp_DeviceDiretion.SelectedItem.Value

        objDevice.DeviceType = drp_DeviceType.SelectedItem.Value

        objDevice.TimeZone = Trim(txt_TimeZone.Text).Replace("'", "")

        objDevice.DeviceActivationCode = Trim(txt_DeviceActivationCode.Text).Replace("'", "")

        ' Both the selected location id and its display text are sent; the placeholder entry would
        ' send Id "0" with its label text.
        objDevice.LocationId = drpBaseLocation.SelectedValue
        objDevice.Location = drpBaseLocation.SelectedItem.Text

        objDevice.IsAttendanceDevice = drpIsAttendanceDevice.SelectedItem.Value

        ' CDbl accepts numeric text such as "0" or "17"; empty or non-numeric text throws before
        ' anything is saved.
        If CDbl(objDevice.DeviceId) <> 0 Then
            strOperation = "Updated"
            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditDevices") Then
                e.Record.Item("Error") = "No Permission."
                Exit Sub
            End If
        Else
            strOperation = "Added"
        End If


        ' The logged-in user's location and user id go along with the device.
        eBioServerLibrary.Manage.DeviceManagement.AddUpdateDevice(objDevice, _
            CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, objErrorObj, False)

        ' An empty error message counts as success and yields "Device Added Successfully" or
        ' "Device Updated Successfully".
        If objErrorObj.Message = "" Then
            e.Record.Item("Error") = "Device " & strOperation & " Successfully"
        Else
            e.Record.Item("Error") = objErrorObj.Message
        End If


    End Sub

    ''' <summary>
    ''' Turns an error object into a one-shot alert: an empty Message reports success, and anything
    ''' else is shown as it stands. JavaScriptStringEncode escapes quotes, backslashes and line
    ''' breaks, so messages containing apostrophes do not break the script literal. Because the key
    ''' "regJSval" is fixed, only the first script registered under it in a response is emitted.
    ''' </summary>
    Public Sub ShowMessage(ByVal objErrorObj As eBioServerLibrary.Data.Common.ErrorObj)
        Dim msg As String
        If objErrorObj.Message = "" Then
            msg = "Command Added Succesfully."
        Else
            msg = objErrorObj.Message
        End If
        Dim myScr As String = "<script language=JavaScript> alert('" & HttpUtility.JavaScriptStringEncode(msg) & "'); </script>"
        Page.RegisterStartupScript("regJSval", myScr)
    End Sub

    ''' <summary>
    ''' Permission is checked before the id is read, so a user without DeleteDevices gets "No
    ''' Permission." and nothing is deleted.
    ''' </summary>
    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As GridRecordEventArgs)

        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteDevices") Then
            e.Record.Item("Error") = "No Permission."
            Exit Sub
        End If
        'Obtain the record ID 
        Dim pointId As Integer = CInt(Hdn_DeviceId.Value)

        ' The id above comes from Hdn_DeviceId, not from the grid record, and CInt throws on empty
        ' or non-numeric text.
        Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj

        ' The delete result is reported through the record's "Error" field, just as InsertRecord
        ' does.
        eBioServerLibrary.Manage.DeviceManagement.DeleteDeviceById(pointId, objErrorObj)
        If objErrorObj.Message <> "" Then
            e.Record.Item("Error") = objErrorObj.Message
        Else
            e.Record.Item("Error") = "Device deleted successfully."
        End If
    End Sub

    ''' <summary>
    ''' Rebind handler for the grid: it queries the devices again, so dtTempDevices is refreshed
    ''' along with the grid after inserts, updates and deletes.
    ''' </summary>
    Public Sub RebindGrid(ByVal sender As [Object], ByVal e As EventArgs)
        PopulateDataGrid()
    End Sub

    ''' <summary>
    ''' All four command buttons run the same dispatcher; which command runs depends on
    ''' hidSelectedCommand, not on the button that was clicked.
    ''' </summary>
    Protected Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        ProcessCommand()
    End Sub

    Protected Sub btn1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn1.Click
        ProcessCommand()
    End Sub

    Protected Sub btn2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn2.Click
        ProcessCommand()
    End Sub

    Protected Sub btn3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn3.Click
        ProcessCommand()
    End Sub

    ''' <summary>
    ''' Every branch follows one pattern: the message starts as "Option not selected"; if the
    ''' selection checkbox is ticked the helper runs on the grid's selected records, otherwise if
    ''' the all checkbox is ticked it runs on every row of dtTempDevices, and if neither is ticked
    ''' the default message stays. The helper's strError becomes the message, and an empty result
    ''' shows "Command Added Succesfully." through ShowMessage. The pair of checkboxes is unticked
    ''' afterwards.
    ''' </summary>
    Protected Sub ProcessCommand()
        Dim strError As String = ""
        ' Names must match exactly, including case and spacing; strError is shared by reference
        ' with whichever helper runs.
        If Me.hidSelectedCommand.Value = "Reset Transaction Stamp" Then

            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            ' checkedCount is a string flag: helpers set it to "1" when they process at least one
            ' selected record or when they reject the input, so "0" after a selection run means
            ' nothing was selected.
            Dim checkedCount As String = "0"

            If Me.chkSelected0.Checked = True Then
                objErrorObj.Message = ""
                ' Message is cleared before the call because the helper receives this same object
                ' by reference.
                ResetTranSactionStampNew(objErrorObj, strError, "0", checkedCount)
                ' strError replaces whatever the helper left in the error object; the reset
                ' helpers may hand back a new object, and the message is set on whichever object
                ' came back.
                objErrorObj.Message = strError
                ' Example: selection mode with no grid rows selected leaves checkedCount at "0",
                ' so the alert reads "No device selected!". A rejected input sets checkedCount to
                ' "1", so its own message is kept instead.
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If


            ElseIf Me.chkAll0.Checked = True Then
                objErrorObj.Message = ""
                ResetTranSactionStampNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError
            End If

            ' Both checkboxes are unticked whatever the outcome.
            Me.chkSelected0.Checked = False
            Me.chkAll0.Checked = False
            ShowMessage(objErrorObj)
        ElseIf Me.hidSelectedCommand.Value = "Reset Operation Stamp" Then

            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            Dim checkedCount As String = "0"

            If Me.chkSelected0.Checked = True Then
                objErrorObj.Message = ""
                ResetOpStampNew(objErrorObj, strError, "0", checkedCount)
                objErrorObj.Message = strError
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If
            ElseIf Me.chkAll0.Checked = True Then
                objErrorObj.Message = ""
                ResetOpStampNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError

            End If

            Me.chkSelected0.Checked = False
            Me.chkAll0.Checked = False
            ShowMessage(objErrorObj)
        ElseIf Me.hidSelectedCommand.Value = "Block User" Then
            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            Dim checkedCount As String = "0"

            If Me.chkSelected1.Checked = True Then
                objErrorObj.Message = ""
                BlockUserNew(objErrorObj, strError, "0", checkedCount)
                objErrorObj.Message = strError
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If
            ElseIf Me.chkAll1.Checked = True Then
                objErrorObj.Message = ""
                BlockUserNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError
            End If

            Me.chkSelected1.Checked = False
            Me.chkAll1.Checked = False
            ShowMessage(objErrorObj)

        ElseIf Me.hidSelectedCommand.Value = "UnBlock User" Then
            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            Dim checkedCount As String = "0"

            If Me.chkSelected1.Checked = True Then
                objErrorObj.Message = ""
                UnBlockUserNew(objErrorObj, strError, "0", checkedCount)
                objErrorObj.Message = strError
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If
            ElseIf Me.chkAll1.Checked = True Then
                objErrorObj.Message = ""
                UnBlockUserNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError
            End If

            Me.chkSelected1.Checked = False
            Me.chkAll1.Checked = False
            ShowMessage(objErrorObj)
        ElseIf Me.hidSelectedCommand.Value = "Get Device Logs By Date Time" Then
            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            Dim checkedCount As String = "0"

            If Me.chkSelected3.Checked = True Then
                objErrorObj.Message = ""
                GetLogsNew(objErrorObj, strError, "0", checkedCount)
                objErrorObj.Message = strError
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If
            ElseIf Me.chkAll3.Checked = True Then
                objErrorObj.Message = ""
                GetLogsNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError
            End If

            Me.chkSelected3.Checked = False
            Me.chkAll3.Checked = False
            ShowMessage(objErrorObj)
        ElseIf Me.hidSelectedCommand.Value = "Enroll User Fingerprint" Then
            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            Dim checkedCount As String = "0"

            If Me.chkSelected2.Checked = True Then
                objErrorObj.Message = ""
                EnrollFingerNew(objErrorObj, strError, "0", checkedCount)
                objErrorObj.Message = strError
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If
            ElseIf Me.chkAll2.Checked = True Then
                objErrorObj.Message = ""
                EnrollFingerNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError
            End If

            Me.chkSelected2.Checked = False
            Me.chkAll2.Checked = False
            ShowMessage(objErrorObj)
        ElseIf Me.hidSelectedCommand.Value = "Enroll User Face" Then
            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            Dim checkedCount As String = "0"

            If Me.chkSelected1.Checked = True Then
                objErrorObj.Message = ""
                EnrollFaceNew(objErrorObj, strError, "0", checkedCount)
                objErrorObj.Message = strError
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If
            ElseIf Me.chkAll1.Checked = True Then
                objErrorObj.Message = ""
                EnrollFaceNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError
            End If

            Me.chkSelected1.Checked = False
            Me.chkAll1.Checked = False
            ShowMessage(objErrorObj)
        ElseIf Me.hidSelectedCommand.Value = "Clear Logs from Device" Then
            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            Dim checkedCount As String = "0"

            If Me.chkSelected0.Checked = True Then
                objErrorObj.Message = ""
                ClearLogsNew(objErrorObj, strError, "0", checkedCount)
                objErrorObj.Message = strError
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If
            ElseIf Me.chkAll0.Checked = True Then
                objErrorObj.Message = ""
                ClearLogsNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError
            End If

            Me.chkSelected0.Checked = False
            Me.chkAll0.Checked = False
            ShowMessage(objErrorObj)
        ElseIf Me.hidSelectedCommand.Value = "Change Webserver Address" Then
            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            Dim checkedCount As String = "0"

            If Me.chkSelected1.Checked = True Then
                objErrorObj.Message = ""
                ChangeWebAddressNew(objErrorObj, strError, "0", checkedCount)
                objErrorObj.Message = strError
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If
            ElseIf Me.chkAll1.Checked = True Then
                objErrorObj.Message = ""
                ChangeWebAddressNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError
            End If

            Me.chkSelected1.Checked = False
            Me.chkAll1.Checked = False
            ShowMessage(objErrorObj)
        ElseIf Me.hidSelectedCommand.Value = "Change Webserver Port" Then
            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            Dim checkedCount As String = "0"

            If Me.chkSelected1.Checked = True Then
                objErrorObj.Message = ""
                ChangePortNew(objErrorObj, strError, "0", checkedCount)
                objErrorObj.Message = strError
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If
            ElseIf Me.chkAll1.Checked = True Then
                objErrorObj.Message = ""
                ChangePortNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError
            End If

            Me.chkSelected1.Checked = False
            Me.chkAll1.Checked = False
            ShowMessage(objErrorObj)

        ElseIf Me.hidSelectedCommand.Value = "Unlock Door" Then
            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            Dim checkedCount As String = "0"

            If Me.chkSelected0.Checked = True Then
                objErrorObj.Message = ""
                UnlockDoorNew(objErrorObj, strError, "0", checkedCount)
                objErrorObj.Message = strError
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If
            ElseIf Me.chkAll0.Checked = True Then
                objErrorObj.Message = ""
                UnlockDoorNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError
            End If

            Me.chkSelected0.Checked = False
            Me.chkAll0.Checked = False
            ShowMessage(objErrorObj)
        ElseIf Me.hidSelectedCommand.Value = "Reboot Device" Then
            Dim objErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            objErrorObj.Message = "Option not selected"
            Dim checkedCount As String = "0"

            If Me.chkSelected0.Checked = True Then
                objErrorObj.Message = ""
                RebootDeviceNew(objErrorObj, strError, "0", checkedCount)
                objErrorObj.Message = strError
                If checkedCount = "0" Then
                    strError = "No device selected!"
                    objErrorObj.Message = strError
                End If
            ElseIf Me.chkAll0.Checked = True Then
                objErrorObj.Message = ""
                RebootDeviceNew(objErrorObj, strError, "1", checkedCount)
                objErrorObj.Message = strError
            End If

            Me.chkSelected0.Checked = False
            Me.chkAll0.Checked = False
            ShowMessage(objErrorObj)
        End If

    End Sub

    ''' <summary>
    ''' Drops the grid's selected records and stops the window named in HiddenSelectedCommandWindow
    ''' from showing on the next load; one window is affected per click, and an unrecognised name
    ''' affects none.
    ''' </summary>
    Protected Sub btnClearGridSelection_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClearGridSelection.Click
        ' clear the selection
        grid_Devices.SelectedRecords = Nothing

        If Me.HiddenSelectedCommandWindow.Value = "WndCommand0" Then
            WndCommand0.VisibleOnLoad = False
        ElseIf Me.HiddenSelectedCommandWindow.Value = "WndCommand1" Then
            WndCommand1.VisibleOnLoad = False
        ElseIf Me.HiddenSelectedCommandWindow.Value = "WndCommand2" Then
            WndCommand2.VisibleOnLoad = False

        ElseIf Me.HiddenSelectedCommandWindow.Value = "WndCommand3" Then
            WndCommand3.VisibleOnLoad = False

        End If

    End Sub

    ''' <summary>
    ''' For each target device, queues the check command titled "Reset OpStamp" and, when queuing
    ''' succeeded, sets the device's stored operation stamp to "0". strSelectAll "0" targets
    ''' grid_Devices.SelectedRecords, and any other value targets every row of dtTempDevices. Ids of
    ''' devices whose command or stamp update failed are collected into strError as a comma list.
    ''' </summary>
    Public Sub ResetOpStampNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)

        If strSelectAll = "0" Then
            ' A Nothing selection skips the loop, leaving checkedCount at the caller's "0".
            If grid_Devices.SelectedRecords Is Nothing = False Then
                ' Each selected record arrives as a Hashtable keyed by data field name, so
                ' "DeviceId" must match the name given to the column in PopulateDataGrid.
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    ' Queue time is the current server time to the minute; the fixed "2000-01-01"
                    ' second date is passed as given, as it is for every command built on this
                    ' page.
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Reset OpStamp"
                    ' Command text keeps this literal prefix and ends with a line feed; every
                    ' command built on this page uses the same framing.
                    cmd1.DeviceCommand = "C:UniqueId:CHECK" & vbLf
                    cmd1.Type = "Reset OpStamp"

                    ' objErrorObj is the caller's object passed on by reference; its Message after
                    ' this call decides whether the stamp is reset.
                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    If objErrorObj.Message = "" Then
                        Dim strOpStamp1 As String = "0"
                        ' A fresh error object is used for the stamp update so the queuing result
                        ' cannot carry into it; because the parameter is ByRef, the caller
                        ' receives this new object.
                        objErrorObj = New eBioServerLibrary.Data.Common.ErrorObj
                        eBioServerLibrary.Manage.DeviceManagement.UpdateDeviceOpStamp(strDeviceId1, strOpStamp1, objErrorObj)
                    End If


                    ' The device is listed when either step reported an error, since objErrorObj
                    ' now holds the result of the last step attempted.
                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            ' Select-all mode walks the snapshot saved at the last bind, so devices added after
            ' that bind are not included until the grid is bound again.
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Reset OpStamp"
                cmd.DeviceCommand = "C:UniqueId:CHECK" & vbLf
                cmd.Type = "Reset OpStamp"

                ' Same queue-then-reset sequence as the selection branch, with ids read from the
                ' snapshot rows through ToString.
                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)

                If objErrorObj.Message = "" Then
                    Dim strOpStamp1 As String = "0"
                    objErrorObj = New eBioServerLibrary.Data.Common.ErrorObj
                    eBioServerLibrary.Manage.DeviceManagement.UpdateDeviceOpStamp(strDeviceId, strOpStamp1, objErrorObj)
                End If


                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        ' Example: failures on devices 5 and 9 give "5,9,", which is trimmed to "5,9" and followed
        ' by the fixed sentence; with no failures strError stays empty and the caller reports
        ' success.
        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If
    End Sub

    ''' <summary>
    ''' Same flow as ResetOpStampNew, with title and type "Reset Transaction Stamp", the same check
    ''' command text, and the transaction stamp rather than the operation stamp set to "0" after
    ''' each successful queue.
    ''' </summary>
    Public Sub ResetTranSactionStampNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)
        If strSelectAll = "0" Then
            If grid_Devices.SelectedRecords Is Nothing = False Then
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Reset Transaction Stamp"
                    cmd1.DeviceCommand = "C:UniqueId:CHECK" & vbLf
                    cmd1.Type = "Reset Transaction Stamp"

                    ' Queuing must succeed before the transaction stamp is touched; a failed queue
                    ' leaves the stored stamp as it was.
                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    If objErrorObj.Message = "" Then
                        Dim strTransactionStamp1 As String = "0"
                        objErrorObj = New eBioServerLibrary.Data.Common.ErrorObj
                        ' The stamp update gets its own error object, and that object is what the
                        ' caller receives when this branch ran.
                        eBioServerLibrary.Manage.DeviceManagement.UpdateDeviceTransactionStamp(strDeviceId1, strTransactionStamp1, objErrorObj)
                    End If


                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Reset Transaction Stamp"
                cmd.DeviceCommand = "C:UniqueId:CHECK" & vbLf
                cmd.Type = "Reset Transaction Stamp"

                ' Select-all branch repeating the queue-then-reset steps for each snapshot row.
                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)

                If objErrorObj.Message = "" Then
                    Dim strTransactionStamp As String = "0"
                    objErrorObj = New eBioServerLibrary.Data.Common.ErrorObj
                    eBioServerLibrary.Manage.DeviceManagement.UpdateDeviceTransactionStamp(strDeviceId, strTransactionStamp, objErrorObj)
                End If


                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        ' Joins the failed ids into the message the caller shows.
        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If
    End Sub

    ''' <summary>
    ''' Checks that the user id in CustomTextBox1 names a known employee, then queues a user-info
    ''' update carrying that id, the employee's name and Grp=100 to each target device. Rejected
    ''' input sets checkedCount to "1" and returns before anything is queued, so the caller shows
    ''' "Invalid User Id" rather than "No device selected!".
    ''' </summary>
    Public Sub BlockUserNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)

        ' Apostrophes and spaces are removed and the cleaned text is written back to the box, so "
        ' 12 34" becomes "1234".
        CustomTextBox1.Text = CustomTextBox1.Text.Replace("'", "").Replace(" ", "")

        If CustomTextBox1.Text = "" Then
            checkedCount = "1"
            strError = "Invalid User Id"
            Exit Sub
        End If

        Dim dtEmp As DataTable
        Dim strObj As New eBioServerLibrary.Data.Common.ErrorObj
        ' The lookup's own error object is not inspected; only whether any row came back matters,
        ' and the first row supplies EmployeeName.
        dtEmp = eBioServerLibrary.Manage.EmployeeManagement.GetEmployeeDetails(CustomTextBox1.Text, strObj)
        Dim strUserName As String = ""
        If dtEmp.Rows.Count > 0 Then
            strUserName = dtEmp.Rows(0)("EmployeeName").ToString
        Else
            checkedCount = "1"
            strError = "Invalid User Id"
            Exit Sub
        End If

        If strSelectAll = "0" Then
            If grid_Devices.SelectedRecords Is Nothing = False Then
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Block User " & CustomTextBox1.Text
                    ' Fields are tab-separated key=value pairs ending in a line feed;
                    ' UnBlockUserNew builds the same text with Grp=1.
                    cmd1.DeviceCommand = "C:UniqueId:DATA UPDATE USERINFO PIN=" & CustomTextBox1.Text & vbTab & "Name=" & strUserName & vbTab & "Grp=100" & vbLf
                    cmd1.Type = "Block User"

                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    ' Block commands touch no stamp, so only the queuing result decides whether a
                    ' device is listed as failed.
                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Block User " & CustomTextBox1.Text
                cmd.DeviceCommand = "C:UniqueId:DATA UPDATE USERINFO PIN=" & CustomTextBox1.Text & vbTab & "Name=" & strUserName & vbTab & "Grp=100" & vbLf
                cmd.Type = "Block User"

                ' Select-all branch sending the same text to every snapshot row.
                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)

                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        ' Turns the collected ids into the message the caller shows.
        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If
    End Sub

    ''' <summary>
    ''' Mirror of BlockUserNew that sends Grp=1 and titles the command "Un Block User" followed by
    ''' the id; the validation order and messages are the same, with checkedCount set to "1" on any
    ''' rejected input.
    ''' </summary>
    Public Sub UnBlockUserNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)

        CustomTextBox1.Text = CustomTextBox1.Text.Replace("'", "").Replace(" ", "")

        If CustomTextBox1.Text = "" Then
            strError = "Invalid User Id"
            checkedCount = "1"
            Exit Sub
        End If

        Dim dtEmp As DataTable
        Dim strObj As New eBioServerLibrary.Data.Common.ErrorObj
        ' An id with no employee row is rejected before any device is touched.
        dtEmp = eBioServerLibrary.Manage.EmployeeManagement.GetEmployeeDetails(CustomTextBox1.Text, strObj)
        Dim strUserName As String = ""

        If dtEmp.Rows.Count > 0 Then
            strUserName = dtEmp.Rows(0)("EmployeeName").ToString
        Else
            checkedCount = "1"
            strError = "Invalid User Id"
            Exit Sub
        End If


        If strSelectAll = "0" Then
            If grid_Devices.SelectedRecords Is Nothing = False Then
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Un Block User " & CustomTextBox1.Text
                    ' Only the Grp value and the title and type differ from the block command
                    ' text.
                    cmd1.DeviceCommand = "C:UniqueId:DATA UPDATE USERINFO PIN=" & CustomTextBox1.Text & vbTab & "Name=" & strUserName & vbTab & "Grp=1" & vbLf
                    cmd1.Type = "Un Block User"

                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Un Block User " & CustomTextBox1.Text
                cmd.DeviceCommand = "C:UniqueId:DATA UPDATE USERINFO PIN=" & CustomTextBox1.Text & vbTab & "Name=" & strUserName & vbTab & "Grp=1" & vbLf
                cmd.Type = "Un Block User"

                ' Select-all branch for the unblock text.
                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)

                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        ' Failed ids are joined and followed by the fixed sentence.
        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If
    End Sub

    ''' <summary>
    ''' Checks that TextBoxUserId names a known employee and that TextBoxIndex holds an integer,
    ''' then queues a fingerprint enrolment command per target device with RETRY=2 and OVERWRITE=1.
    ''' </summary>
    Public Sub EnrollFingerNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)

        ' The user id box is cleaned of apostrophes and spaces and written back before use.
        TextBoxUserId.Text = TextBoxUserId.Text.Replace("'", "").Replace(" ", "")

        If TextBoxUserId.Text = "" Then
            strError = "Invalid User Id"
            checkedCount = "1"
            Exit Sub
        End If


        Dim dtEmp As DataTable
        Dim strObj As New eBioServerLibrary.Data.Common.ErrorObj
        ' The employee name is fetched, but the enrolment command carries only the id, so this
        ' lookup serves purely as a check.
        dtEmp = eBioServerLibrary.Manage.EmployeeManagement.GetEmployeeDetails(TextBoxUserId.Text, strObj)
        Dim strUserName As String = ""
        If dtEmp.Rows.Count > 0 Then
            strUserName = dtEmp.Rows(0)("EmployeeName").ToString
        Else
            checkedCount = "1"
            strError = "Invalid User Id"
            Exit Sub
        End If

        Dim index As Integer

        Try
            ' The parsed index is used only as a check; the command embeds TextBoxIndex.Text as
            ' typed, so "3" sends FID=3 and "abc" is rejected with "Invalid Index Number".
            index = CType(TextBoxIndex.Text, Integer)
        Catch objException As Exception
            checkedCount = "1"
            strError = "Invalid Index Number"
            Exit Sub
        End Try


        If strSelectAll = "0" Then
            If grid_Devices.SelectedRecords Is Nothing = False Then
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Enroll Fingerprint " & TextBoxUserId.Text
                    ' The id and index go in as tab-separated fields ending in a line feed.
                    cmd1.DeviceCommand = "C:UniqueId:ENROLL_FP PIN=" & TextBoxUserId.Text & vbTab & "FID=" & TextBoxIndex.Text & vbTab & "RETRY=2" & vbTab & "OVERWRITE=1" & vbLf
                    cmd1.Type = "Enroll Fingerprint"

                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Enroll Fingerprint " & TextBoxUserId.Text
                cmd.DeviceCommand = "C:UniqueId:ENROLL_FP PIN=" & TextBoxUserId.Text & vbTab & "FID=" & TextBoxIndex.Text & vbTab & "RETRY=2" & vbTab & "OVERWRITE=1" & vbLf
                cmd.Type = "Enroll Fingerprint"

                ' Select-all branch sending the same enrolment text to each snapshot row.
                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)

                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        ' Failed ids are joined into the caller's message.
        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If

    End Sub

    ''' <summary>
    ''' Checks that CustomTextBox1 names a known employee and queues an enrolment command with fixed
    ''' FID=111, RETRY=1 and OVERWRITE=1 for each target device; unlike EnrollFingerNew there is no
    ''' index input.
    ''' </summary>
    Public Sub EnrollFaceNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)

        CustomTextBox1.Text = CustomTextBox1.Text.Replace("'", "").Replace(" ", "")

        If CustomTextBox1.Text = "" Then
            checkedCount = "1"
            strError = "Invalid User Id"
            Exit Sub
        End If

        Dim dtEmp As DataTable
        Dim strObj As New eBioServerLibrary.Data.Common.ErrorObj
        ' As in the block helpers, only whether a row came back is checked.
        dtEmp = eBioServerLibrary.Manage.EmployeeManagement.GetEmployeeDetails(CustomTextBox1.Text, strObj)
        Dim strUserName As String = ""
        If dtEmp.Rows.Count > 0 Then
            strUserName = dtEmp.Rows(0)("EmployeeName").ToString
        Else
            checkedCount = "1"
            strError = "Invalid User Id"
            Exit Sub
        End If

        If strSelectAll = "0" Then
            If grid_Devices.SelectedRecords Is Nothing = False Then
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Enroll Face " & CustomTextBox1.Text
                    ' Uses the same command keyword as fingerprint enrolment; the fixed FID value
                    ' and the retry count are what differ in the text.
                    cmd1.DeviceCommand = "C:UniqueId:ENROLL_FP PIN=" & CustomTextBox1.Text & vbTab & "FID=111" & vbTab & "RETRY=1" & vbTab & "OVERWRITE=1" & vbLf

                    cmd1.Type = "Enroll Face"

                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Enroll Face " & CustomTextBox1.Text
                cmd.DeviceCommand = "C:UniqueId:ENROLL_FP PIN=" & CustomTextBox1.Text & vbTab & "FID=111" & vbTab & "RETRY=1" & vbTab & "OVERWRITE=1" & vbLf

                cmd.Type = "Enroll Face"

                ' Select-all branch sending the face enrolment text to each snapshot row.
                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)

                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If

    End Sub

    ''' <summary>
    ''' Queues the clear-log command for each target device; it reads no input, so in selection mode
    ''' checkedCount stays "0" unless at least one record is selected.
    ''' </summary>
    Public Sub ClearLogsNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)

        If strSelectAll = "0" Then
            If grid_Devices.SelectedRecords Is Nothing = False Then
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Clear Logs"
                    cmd1.DeviceCommand = "C:UniqueId:CLEAR LOG" & vbLf
                    cmd1.Type = "Clear Logs"

                    ' A failure for one device is recorded and the loop moves on to the next.
                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Clear Logs"
                cmd.DeviceCommand = "C:UniqueId:CLEAR LOG" & vbLf
                cmd.Type = "Clear Logs"

                ' Select-all branch for the clear-log command.
                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)

                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If
    End Sub

    ''' <summary>
    ''' Parses the From and To boxes, rejects a range that ends before it starts, then queues an
    ''' attendance-log query carrying both times, formatted as yyyy-MM-dd HH:mm:ss, for each target
    ''' device.
    ''' </summary>
    Public Sub GetLogsNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)

        Dim dtFrom As Date
        Dim dtTo As Date

        Try
            ' Assigning text to a Date converts with the current culture; an empty or unparseable
            ' box throws and lands in the catch with "Invalid From/To Date".
            dtFrom = TextBoxFromDate.Text
            dtTo = TextBoxToDate.Text

            ' Equal dates pass; a To earlier than From is rejected before anything is queued.
            If dtTo < dtFrom Then
                checkedCount = "1"
                strError = "Invalid From/To Date"
                Exit Sub
            End If

        Catch objException As Exception
            checkedCount = "1"
            strError = "Invalid From/To Date"
            Exit Sub
        End Try

        If strSelectAll = "0" Then
            If grid_Devices.SelectedRecords Is Nothing = False Then
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Get Logs"
                    ' The boxes are parsed again with CDate for each device, and a date typed
                    ' without a time is sent with 00:00:00.
                    cmd1.DeviceCommand = "C:UniqueId:DATA QUERY ATTLOG StartTime=" & CDate(TextBoxFromDate.Text).ToString("yyyy-MM-dd HH:mm:ss") & vbTab & "EndTime=" & CDate(TextBoxToDate.Text).ToString("yyyy-MM-dd HH:mm:ss") & vbLf
                    cmd1.Type = "Get Logs"

                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Get Logs"
                ' Select-all branch building the same query text from the same two boxes.
                cmd.DeviceCommand = "C:UniqueId:DATA QUERY ATTLOG StartTime=" & CDate(TextBoxFromDate.Text).ToString("yyyy-MM-dd HH:mm:ss") & vbTab & "EndTime=" & CDate(TextBoxToDate.Text).ToString("yyyy-MM-dd HH:mm:ss") & vbLf
                cmd.Type = "Get Logs"

                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)

                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        ' Failed ids are joined into the caller's message.
        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If
    End Sub

    ''' <summary>
    ''' Cleans and length-checks the address in CustomTextBox1, then queues a SET OPTION command
    ''' that sets ICLOCKSVRURL to it on each target device.
    ''' </summary>
    Public Sub ChangeWebAddressNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)

        ' Carriage returns, line feeds and tabs are removed along with spaces and apostrophes; the
        ' command text uses tabs and a trailing line feed as separators, so such characters inside
        ' the value would split it.
        CustomTextBox1.Text = CustomTextBox1.Text.Replace("'", "").Replace(" ", "").Replace(vbCr, "").Replace(vbLf, "").Replace(vbTab, "")

        If CustomTextBox1.Text = "" Then
            strError = "Invalid URL/IP"
            checkedCount = "1"
            Exit Sub
        ElseIf CustomTextBox1.Text.Length > 150 Then
            strError = "Invalid URL/IP"
            checkedCount = "1"
            Exit Sub
        End If

        If strSelectAll = "0" Then
            If grid_Devices.SelectedRecords Is Nothing = False Then
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Change Webserver Address " & CustomTextBox1.Text
                    ' The cleaned value is inserted straight after the equals sign and closed with
                    ' a line feed.
                    cmd1.DeviceCommand = "C:UniqueId:SET OPTION ICLOCKSVRURL=" & CustomTextBox1.Text & vbLf
                    cmd1.Type = "Change Webserver Address"

                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Change Webserver Address " & CustomTextBox1.Text
                cmd.DeviceCommand = "C:UniqueId:SET OPTION ICLOCKSVRURL=" & CustomTextBox1.Text & vbLf
                cmd.Type = "Change Webserver Address"

                ' Select-all branch sending the same address to each snapshot row.
                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)

                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If
    End Sub

    ''' <summary>
    ''' Checks that CustomTextBox1 holds an integer and queues a SET OPTION command for
    ''' IclockSvrPort on each target device.
    ''' </summary>
    Public Sub ChangePortNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)

        CustomTextBox1.Text = CustomTextBox1.Text.Replace("'", "").Replace(" ", "")

        If CustomTextBox1.Text = "" Then
            strError = "Invalid Port Number"
            checkedCount = "1"
            Exit Sub
        End If

        Dim port As Integer

        Try
            ' Implicit conversion to Integer is the only check: "8080" passes and "80a" is
            ' rejected. The text, not the parsed number, goes into the command.
            port = CustomTextBox1.Text
        Catch objException As Exception
            strError = "Invalid Port Number"
            checkedCount = "1"
            Exit Sub
        End Try


        If strSelectAll = "0" Then
            If grid_Devices.SelectedRecords Is Nothing = False Then
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Change Webserver Port " & CustomTextBox1.Text
                    ' The option name here is in mixed case, unlike the upper-case one set by
                    ' ChangeWebAddressNew.
                    cmd1.DeviceCommand = "C:UniqueId:SET OPTION IclockSvrPort=" & CustomTextBox1.Text & vbLf
                    cmd1.Type = "Change Webserver Port"

                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Change Webserver Port " & CustomTextBox1.Text
                cmd.DeviceCommand = "C:UniqueId:SET OPTION IclockSvrPort=" & CustomTextBox1.Text & vbLf
                cmd.Type = "Change Webserver Port"

                ' Select-all branch sending the same port to each snapshot row.
                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)


                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If
    End Sub

    ''' <summary>
    ''' Queues the door-unlock command for each target device; no input is read, so the only
    ''' rejection in selection mode is an empty selection, reported by the caller.
    ''' </summary>
    Public Sub UnlockDoorNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)

        If strSelectAll = "0" Then
            If grid_Devices.SelectedRecords Is Nothing = False Then
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Unlock Door"
                    cmd1.DeviceCommand = "C:UniqueId:AC_UNLOCK" & vbLf
                    cmd1.Type = "Unlock Door"

                    ' A failure for one device is recorded and the loop carries on with the next.
                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Unlock Door"
                cmd.DeviceCommand = "C:UniqueId:AC_UNLOCK" & vbLf
                cmd.Type = "Unlock Door"

                ' Select-all branch for the unlock command.
                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)


                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If
    End Sub

    ''' <summary>
    ''' Queues the reboot command for each target device with no input; as in the other helpers,
    ''' failed ids are collected and the loop continues.
    ''' </summary>
    Public Sub RebootDeviceNew(ByRef objErrorObj As eBioServerLibrary.Data.Common.ErrorObj, ByRef strError As String, ByVal strSelectAll As String, ByRef checkedCount As String)

        If strSelectAll = "0" Then
            If grid_Devices.SelectedRecords Is Nothing = False Then
                For Each h As Hashtable In grid_Devices.SelectedRecords
                    checkedCount = "1"
                    Dim cmd1 As New eBioServerLibrary.Data.Master.DeviceCommand
                    Dim dtNow1 As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                    Dim dtUpdate1 As String = "2000-01-01"

                    Dim strDeviceId1 As String = h.Item("DeviceId")

                    cmd1.Title = "Reboot Device"
                    cmd1.DeviceCommand = "C:UniqueId:REBOOT" & vbLf
                    cmd1.Type = "Reboot Device"

                    eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId1, cmd1, dtNow1, dtUpdate1, objErrorObj)

                    If objErrorObj.Message <> "" Then
                        strError = strError & strDeviceId1 & ","
                    End If

                Next h
            End If
        Else
            For i As Integer = 0 To dtTempDevices.Rows.Count - 1
                Dim cmd As New eBioServerLibrary.Data.Master.DeviceCommand
                Dim dtNow As String = System.DateTime.Now.ToString("yyyy-MM-dd HH:mm")
                Dim dtUpdate As String = "2000-01-01"

                Dim strDeviceId As String = dtTempDevices.Rows(i)("DeviceId").ToString

                cmd.Title = "Reboot Device"
                cmd.DeviceCommand = "C:UniqueId:REBOOT" & vbLf
                cmd.Type = "Reboot Device"

                ' Select-all branch for the reboot command.
                eBioServerLibrary.Manage.DeviceManagement.AddDeviceCommand(strDeviceId, cmd, dtNow, dtUpdate, objErrorObj)


                If objErrorObj.Message <> "" Then
                    strError = strError & strDeviceId & ","
                End If

            Next i
        End If

        ' Failed ids are joined and followed by the fixed sentence for the caller's alert.
        If strError <> "" Then
            strError = strError.TrimEnd(CType(",", Char))
            strError = strError & " Error occured to add command for these serialnumber "
        End If
    End Sub

End Class
