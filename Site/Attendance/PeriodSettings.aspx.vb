Partial Class Attendance_PeriodSettings
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included: the token pair is checked first, then the page
    ''' permission, and only after both is the form filled.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session token and the AuthToken cookie must both exist and be equal, or the user is
        ' logged out.
        If Not Session.Item("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
            ' String.Equals here is an ordinal, case-sensitive comparison, so a token that differs
            ' only in letter case also logs the user out.
            If Not Session.Item("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        ' This check runs only after both token checks pass, since Response.Redirect ends the
        ' request.
        If Not CType(Session.Item("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("PeriodSettings") Then
            Response.Redirect("~/UserPermissions.aspx")
        ElseIf Not IsPostBack Then
            ' The form is filled only on the first request because on a postback the controls
            ' carry what the user typed, and reloading here would overwrite them before
            ' btn_Save_Click reads them.
            LoadPeriodDetails()
        End If
    End Sub

    Protected Sub btn_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        ' A new object is built from every control, so all three periods are sent together and a
        ' blank textbox is passed on as an empty string.
        Dim PeriodSettings As New eBioServerLibrary.Data.Master.PeriodSettings
        Dim Err As New eBioServerLibrary.Data.Common.ErrorObj

        ' Values are passed on exactly as typed, with no format or range check on this page.
        PeriodSettings.Period1Name = Me.txtPeriod1Name.Text
        PeriodSettings.Period1BeginTime = Me.txtPeriod1BeginTime.Text
        PeriodSettings.Period1EndTime = Me.txtPeriod1EndTime.Text
        PeriodSettings.Period1Duration = Me.txtPeriod1Duration.Text

        ' Status is stored as the string "1" for enabled and "0" for disabled.
        If Me.chkPeriod1Enabled.Checked Then
            PeriodSettings.Period1Status = "1"
        Else
            PeriodSettings.Period1Status = "0"
        End If

        ' Period 2 uses the same mapping as period 1: textboxes copied straight across and the
        ' checkbox turned into "1" or "0".
        PeriodSettings.Period2Name = Me.txtPeriod2Name.Text
        PeriodSettings.Period2BeginTime = Me.txtPeriod2BeginTime.Text
        PeriodSettings.Period2EndTime = Me.txtPeriod2EndTime.Text
        PeriodSettings.Period2Duration = Me.txtPeriod2Duration.Text

        If Me.chkPeriod2Enabled.Checked Then
            PeriodSettings.Period2Status = "1"
        Else
            PeriodSettings.Period2Status = "0"
        End If

        PeriodSettings.Period3Name = Me.txtPeriod3Name.Text
        PeriodSettings.Period3BeginTime = Me.txtPeriod3BeginTime.Text
        PeriodSettings.Period3EndTime = Me.txtPeriod3EndTime.Text
        PeriodSettings.Period3Duration = Me.txtPeriod3Duration.Text

        If Me.chkPeriod3Enabled.Checked Then
            PeriodSettings.Period3Status = "1"
        Else
            PeriodSettings.Period3Status = "0"
        End If

        ' The result is read only from Err.Message after the call, and Err is created fresh in
        ' this handler, so no message from an earlier call can carry over.
        eBioServerLibrary.Manage.PeriodSettingsManagement.SavePeriodSettings(PeriodSettings, Err)
        ' An empty error message means the save succeeded.
        If Err.Message <> "" Then
            Me.Lbl_Error.ForeColor = System.Drawing.Color.Red
            Me.Lbl_Error.Visible = True
            Me.Lbl_Error.Text = "Error:-" + Err.Message
        Else
            ' The same label reports both outcomes: success turns it blue, an error turns it red.
            Me.Lbl_Error.ForeColor = System.Drawing.Color.Blue
            Me.Lbl_Error.Visible = True
            Me.Lbl_Error.Text = "Period Settings Updated Successfully"
        End If

    End Sub

    Public Sub LoadPeriodDetails()
        Dim PeriodSettings As New eBioServerLibrary.Data.Master.PeriodSettings
        Dim Err As New eBioServerLibrary.Data.Common.ErrorObj

        ' GetPeriodSettings fills the passed object in place and reports problems through Err, the
        ' same pattern SavePeriodSettings uses.
        eBioServerLibrary.Manage.PeriodSettingsManagement.GetPeriodSettings(PeriodSettings, Err)
        If Err.Message <> "" Then
            Me.Lbl_Error.ForeColor = System.Drawing.Color.Red
            Me.Lbl_Error.Visible = True
            Me.Lbl_Error.Text = "Error:-" + Err.Message
            ' Disabling Save stops the user from writing back a form that was filled from a failed
            ' load.
            Me.Btn_Save.Enabled = False
        End If
        ' The fields are copied even after an error, from whatever the object holds at that point.
        Me.txtPeriod1Name.Text = PeriodSettings.Period1Name
        Me.txtPeriod1BeginTime.Text = PeriodSettings.Period1BeginTime
        Me.txtPeriod1EndTime.Text = PeriodSettings.Period1EndTime
        Me.txtPeriod1Duration.Text = PeriodSettings.Period1Duration
        ' Any stored status other than "1", including empty, shows the period as disabled.
        If PeriodSettings.Period1Status = "1" Then
            Me.chkPeriod1Enabled.Checked = True
        Else
            Me.chkPeriod1Enabled.Checked = False
        End If

        Me.txtPeriod2Name.Text = PeriodSettings.Period2Name
        Me.txtPeriod2BeginTime.Text = PeriodSettings.Period2BeginTime
        Me.txtPeriod2EndTime.Text = PeriodSettings.Period2EndTime
        Me.txtPeriod2Duration.Text = PeriodSettings.Period2Duration
        ' For example, a stored Period2Status of "1" ticks the box, while "0", "" or "Y" leaves it
        ' unticked, and a later save then writes "0" back.
        If PeriodSettings.Period2Status = "1" Then
            Me.chkPeriod2Enabled.Checked = True
        Else
            Me.chkPeriod2Enabled.Checked = False
        End If

        Me.txtPeriod3Name.Text = PeriodSettings.Period3Name
        Me.txtPeriod3BeginTime.Text = PeriodSettings.Period3BeginTime
        Me.txtPeriod3EndTime.Text = PeriodSettings.Period3EndTime
        Me.txtPeriod3Duration.Text = PeriodSettings.Period3Duration
        If PeriodSettings.Period3Status = "1" Then
            Me.chkPeriod3Enabled.Checked = True
        Else
            Me.chkPeriod3Enabled.Checked = False
        End If

        ' The dialog is shown on every first load, including a failed one, where it appears with
        ' the error label and Save disabled.
        Me.PeriodSettingsDialog.Visible = True
        Me.PeriodSettingsDialog.VisibleOnLoad = True
    End Sub

End Class
