Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Manage

Partial Class AboutUs
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without MasterSettings in session nothing here can be shown or validated, so the script
        ' moves the top-level window, not just the frame, to Default.aspx.
        If Session("MasterSettings") Is Nothing Then
            Response.Write("<script type='text/javascript'>top.location.href='Default.aspx'</script>")
            Return
        End If
        Dim user As eBioServerLibrary.Data.Admin.User = CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)
        Dim PermissionName As String = "License"
        ' Only users whose permission list holds the literal name License get past here; for
        ' everyone else Response.Redirect ends the request.
        Dim flag As Boolean = user.PermissionList.Contains(PermissionName)
        If Not flag Then Response.Redirect("~/UserPermissions.aspx")
        AboutUsDialog.VisibleOnLoad = True
        AboutUsDialog.Visible = True
        ' LoadDetails is skipped on post-backs so the key typed into txt_LicenceKey is not
        ' overwritten.
        If (Not IsPostBack) Then

            LoadDetails()

        End If
    End Sub
    ''' <summary>
    ''' The attendance choice is written to web.config on every click, whether or not the key was
    ''' accepted.
    ''' </summary>
    Public Sub lnk_EditLicense_onServerClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim isverified As Boolean
        Dim isExpired As Boolean
        Dim res As Boolean
        Dim RDeviceId As Integer
        Dim RCompanyId As Integer
        Dim key As String

        key = txt_LicenceKey.Text
        ' Only res and isverified decide the outcome below.
        res = MasterSettingsManagement.ValidateLicense(key, CType(Session("MasterSettings"), eBioServerLibrary.Data.Admin.MasterSettings).ActivationCode, RCompanyId, RDeviceId, isExpired, isverified)

        ' This text is set first and is replaced only when both res and isverified are True.
        lbl_Message.Text = "Invalid License Key"
        If (res And isverified) Then

            ' Changing the session object before saving keeps later session reads in step without
            ' a reload.
            CType(Session("MasterSettings"), eBioServerLibrary.Data.Admin.MasterSettings).License = txt_LicenceKey.Text

            MasterSettingsManagement.SaveLicenseKey(CType(Session("MasterSettings"), eBioServerLibrary.Data.Admin.MasterSettings))

            lbl_Message.ForeColor = Drawing.Color.Blue
            lbl_Message.Text = "License Key Updated Successfully."

        End If

        Try
            Dim config As System.Configuration.Configuration = System.Web.Configuration.WebConfigurationManager.OpenWebConfiguration("~")

            Dim configSection As System.Configuration.KeyValueConfigurationElement = config.AppSettings.Settings("IsAttendanceEnabled")

            If configSection Is Nothing Then ' add

                config.AppSettings.Settings.Add("IsAttendanceEnabled", drpEnableAttendance.SelectedValue)

                config.Save(System.Configuration.ConfigurationSaveMode.Modified)
            Else ' update
                configSection.Value = drpEnableAttendance.SelectedValue
                config.Save(System.Configuration.ConfigurationSaveMode.Modified)
            End If
        Catch ex As Exception
            ' The text is appended, so a rejected key plus a failed save reads "Invalid License
            ' Key Attendance setting could not be saved." in red.
            lbl_Message.ForeColor = Drawing.Color.Red
            lbl_Message.Text &= " Attendance setting could not be saved."

        End Try

    End Sub
    ''' <summary>
    ''' Replaces the session copy of MasterSettings with a fresh one, and the click handler takes
    ''' the activation code from that copy.
    ''' </summary>
    Private Sub LoadDetails()


        Dim ErrorObj As New ErrorObj
        Dim Ms As eBioServerLibrary.Data.Admin.MasterSettings = New eBioServerLibrary.Data.Admin.MasterSettings
        MasterSettingsManagement.GetMasterSettingsDetails(Ms, ErrorObj, True)
        Session("MasterSettings") = Ms

        txt_LicenceKey.Text = CType(Session("MasterSettings"), eBioServerLibrary.Data.Admin.MasterSettings).License
        lbl_ActivationCode.Text = CType(Session("MasterSettings"), eBioServerLibrary.Data.Admin.MasterSettings).ActivationCode

        lbl_Noofemployee.Text = "(#Employees:" & CStr(CType(Session("MasterSettings"), eBioServerLibrary.Data.Admin.MasterSettings).LEmployees) & ")"
        lbl_NoofDevice.Text = "(#Device:" & CStr(CType(Session("MasterSettings"), eBioServerLibrary.Data.Admin.MasterSettings).LDevices) & ")"
        ' At 990 or more devices both labels say No Limit, so LDevices 990 with LEmployees 500
        ' shows "(#Employees:No Limit)", not 500.
        If CType(Session("MasterSettings"), eBioServerLibrary.Data.Admin.MasterSettings).LDevices >= 990 Then
            lbl_Noofemployee.Text = "(#Employees:No Limit)"
            lbl_NoofDevice.Text = "(#Device:No Limit)"
        End If
        txt_Version.Text = CompanyManagement.GetSoftwareVersion()

        Dim config As System.Configuration.Configuration = System.Web.Configuration.WebConfigurationManager.OpenWebConfiguration("~")

        Dim configSection As System.Configuration.KeyValueConfigurationElement = config.AppSettings.Settings("IsAttendanceEnabled")

        ' Without the key in web.config the drop-down keeps its default selection.
        If Not IsNothing(configSection) Then
            drpEnableAttendance.SelectedValue = configSection.Value
        End If


    End Sub

End Class
