' Lets a user holding the "ParalellLogsExport" permission view and edit the settings for exporting
' logs to a second database, then test the connection or reset the last sync date. Page_Load first
' requires the session token to match the "AuthToken" cookie and then checks the permission. On
' the first request it fills the form from a 22-slot string array that GetParalellDBSettings
' returns. Btn_Save_Click rebuilds that array in the same slot order and passes it to
' saveParalellDBSettings, so any slot change must be made in both methods. The test and reset
' buttons act on the values currently shown and do not save the other settings.
Partial Class Utilities_ParallelDataExport
    Inherits System.Web.UI.Page
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Both the session token and the cookie must exist and be equal; a missing or mismatched
        ' token sends the user to the logout page.
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        ' The cast assumes Session("LoginUser") holds a User object, and the permission text must
        ' match exactly as spelled.
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ParalellLogsExport") Then
            Response.Redirect("~/UserPermissions.aspx")
        ElseIf Not IsPostBack Then
            ' A bound of 21 gives 22 slots, indices 0 to 21; slot 21 is not read or written on
            ' this page.
            Dim _Settings(21) As String

            Dim _Error As New eBioServerLibrary.Data.Common.ErrorObj
            eBioServerLibrary.Manage.SettingsManagement.GetParalellDBSettings(_Settings, _Error)

            ' An empty ErrorObj.Message means the read succeeded.
            If _Error.Message <> "" Then
                Lbl_Error.Visible = True
                Lbl_Error.Text = "Error:-" & _Error.Message
            Else
                ' The box is checked only when slot 0 is "1"; any other value, including an empty
                ' one, unchecks it.
                If _Settings(0) = "1" Then
                    chk_IsParallelDatabaseExport.Checked = True
                Else
                    chk_IsParallelDatabaseExport.Checked = False
                End If

                drp_DatabaseType.SelectedValue = _Settings(1)
                txt_Service.Text = _Settings(2)
                txt_Port.Text = _Settings(3)
                txt_Ip.Text = _Settings(4)
                txt_DBName.Text = _Settings(5)
                txt_UserName.Text = _Settings(6)
                ' Slot 7 holds the stored password in the form Btn_Save_Click wrote it, encrypted
                ' when a new one was typed; Btn_Save_Click reuses it from txt_Password1 when no
                ' new password is entered.
                txt_Password1.Text = _Settings(7)

                txt_TableName.Text = _Settings(8)
                txt_EmployeeCode.Text = _Settings(9)
                txt_LogDateTime.Text = _Settings(10)
                txt_DeviceName.Text = _Settings(11)
                txt_SerialNumb.Text = _Settings(12)
                txt_Direction.Text = _Settings(13)
                txt_WorkCode.Text = _Settings(14)
                txt_VerificationType.Text = _Settings(15)
                txt_GPS.Text = _Settings(16)

                txt_LogDate.Text = _Settings(19)
                txt_LogTime.Text = _Settings(20)

                ' If reading slot 17 or 18 throws, the exception is ignored and the defaults below
                ' apply.
                Try
                    txt_PunchIn.Text = _Settings(17)
                    txt_PunchOut.Text = _Settings(18)

                Catch ex As Exception
                End Try

                ' An empty punch label defaults to "IN", and the one below defaults to "OUT".
                If txt_PunchIn.Text = "" Then
                    txt_PunchIn.Text = "IN"
                End If

                If txt_PunchOut.Text = "" Then
                    txt_PunchOut.Text = "OUT"
                End If


                txt_LastSyncDate.Text = eBioServerLibrary.Manage.DeviceManagement.GetLastParalellSyncDate()

            End If
        End If
    End Sub

    Protected Sub Btn_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Save.Click

        Dim _Settings(21) As String
        If chk_IsParallelDatabaseExport.Checked Then
            _Settings(0) = "1"
        Else
            _Settings(0) = "0"
        End If
        _Settings(1) = drp_DatabaseType.SelectedValue
        ' Single quotes are stripped from each text setting before saving, so "O'Neil" is stored
        ' as "ONeil".
        _Settings(2) = txt_Service.Text.Replace("'", "")
        _Settings(3) = txt_Port.Text.Replace("'", "")
        _Settings(4) = txt_Ip.Text.Replace("'", "")
        _Settings(5) = txt_DBName.Text.Replace("'", "")
        _Settings(6) = txt_UserName.Text.Replace("'", "")
        ' An empty new-password box keeps the previously stored value; otherwise the typed text is
        ' encrypted before it is stored.
        If txt_Password.Text = "" Then
            _Settings(7) = txt_Password1.Text
        Else
            _Settings(7) = eBioServerLibrary.Utilities.Encryption64.Encrypt(txt_Password.Text, "<encryption-key>")
        End If

        _Settings(8) = txt_TableName.Text.Replace("'", "")
        _Settings(9) = txt_EmployeeCode.Text.Replace("'", "")
        _Settings(10) = txt_LogDateTime.Text.Replace("'", "")
        _Settings(11) = txt_DeviceName.Text.Replace("'", "")
        _Settings(12) = txt_SerialNumb.Text.Replace("'", "")
        _Settings(13) = txt_Direction.Text.Replace("'", "")
        _Settings(14) = txt_WorkCode.Text.Replace("'", "")
        _Settings(15) = txt_VerificationType.Text.Replace("'", "")
        _Settings(16) = txt_GPS.Text.Replace("'", "")
        _Settings(17) = txt_PunchIn.Text.Replace("'", "")
        _Settings(18) = txt_PunchOut.Text.Replace("'", "")
        _Settings(19) = txt_LogDate.Text.Replace("'", "")
        _Settings(20) = txt_LogTime.Text.Replace("'", "")

        Dim _Error As New eBioServerLibrary.Data.Common.ErrorObj
        eBioServerLibrary.Manage.SettingsManagement.saveParalellDBSettings(_Settings, _Error)
        If _Error.Message <> "" Then
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Error:-" & _Error.Message
        Else
            ' The label turns blue only on success, and error text keeps the label's existing
            ' color.
            Lbl_Error.ForeColor = Drawing.Color.Blue
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Settings Updated Successfully"
        End If
    End Sub

    Protected Sub Btn_Reset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Reset.Click
        Try
            ' CDate is only a check that throws on text it cannot parse, which the Catch reports;
            ' the raw text, not the parsed date, is then stored.
            Dim _DateTime As Date = CDate(txt_LastSyncDate.Text)

            eBioServerLibrary.Manage.DeviceManagement.SetLastParalellSyncDate(txt_LastSyncDate.Text)
            Lbl_Error.ForeColor = Drawing.Color.Blue
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Last Sync Date Updated Successfully"
        Catch ex As Exception
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Error:-" & ex.Message
        End Try

    End Sub

    Protected Sub btn_TestConnection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_TestConnection.Click
        Dim _AuthType As String
        Dim _ErrMsg As String = ""
        ' A non-empty user name selects SQL Server authentication and an empty one selects Windows
        ' authentication; only the SQL Server test uses this value.
        _AuthType = IIf(txt_UserName.Text <> "", "Sql Server Authentication", "Windows Authentication")
        ' The tests use the typed txt_Password rather than the stored password. With any other
        ' database type, _ErrMsg stays empty and the success message appears.
        If drp_DatabaseType.SelectedValue = "MS SQL Server" Or drp_DatabaseType.SelectedValue = "MS SQL Server (TLS)" Then
            _ErrMsg = eBioServerLibrary.DatabaseConnection.TestSqlDB(drp_DatabaseType.SelectedValue, txt_Ip.Text, txt_DBName.Text, _AuthType, txt_UserName.Text, txt_Password.Text)
        ElseIf drp_DatabaseType.SelectedValue = "Oracle" Then
            _ErrMsg = eBioServerLibrary.DatabaseConnection.TestOracleDB(txt_Ip.Text, txt_UserName.Text, txt_Password.Text, txt_Port.Text, txt_Service.Text)
        ElseIf drp_DatabaseType.SelectedValue = "My Sql" Then
            _ErrMsg = eBioServerLibrary.DatabaseConnection.TestMySqlDB(txt_Ip.Text, txt_Port.Text, txt_DBName.Text, txt_UserName.Text, txt_Password.Text)
        End If
        If _ErrMsg.Equals("") Then
            Lbl_Error.ForeColor = Drawing.Color.Blue
            Lbl_Error.Text = "Connection established Successfully."
        Else
            ' For MySQL failures the driver name is appended to the message.
            If drp_DatabaseType.SelectedValue = "My Sql" Then
                Lbl_Error.Text = _ErrMsg & "(MySQL ODBC 8.1 ANSI Driver)"
            Else
                Lbl_Error.Text = _ErrMsg
            End If
        End If
    End Sub
End Class
