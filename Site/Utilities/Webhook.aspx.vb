' Lets a permitted user view and edit the stored webhook settings, after the same session and
' cookie token check used elsewhere. On the first request the page fills the controls from
' GetWebhookDetails and reads the last sync date separately. It then calls selectwebhookType to
' show the rows for the stored type. Saving sends all fields to UpdateWebhook, and a separate
' button writes a new last sync date once it parses as a date.
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Common

Partial Class Utilities_Webhook
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            'Session Token and cookie token are same or not
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' Settings are loaded only on the first request, so postbacks keep whatever the user has
        ' typed.
        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("Webhook") = False Then
            Response.Redirect("~/UserPermissions.aspx")
        ElseIf IsPostBack = False Then
            Dim _WebhookDetails As Webhook = New Webhook
            Dim _ErrorObj As New ErrorObj
            eBioServerLibrary.Manage.CompanyManagement.GetWebhookDetails(_WebhookDetails, _ErrorObj)
            chk_IsWebhookEnabled.Checked = False
            If _WebhookDetails.WebhookEnabled = "1" Then
                chk_IsWebhookEnabled.Checked = True
            End If
            txt_URL.Text = _WebhookDetails.WebhookURL
            txt_BatchSize.Text = _WebhookDetails.WebhookBatchsize
            ' This value is replaced three lines below by GetLastWebhookSyncDate, so the box shows
            ' that result instead.
            txt_LastSyncDate.Text = _WebhookDetails.WebhookLastSyncLogDate
            drpEnableEncryption.SelectedValue = _WebhookDetails.WebhookEnableEncryption
            txtWebhookResponse.Text = _WebhookDetails.WebhookResponse
            txt_LastSyncDate.Text = eBioServerLibrary.Manage.CompanyManagement.GetLastWebhookSyncDate()
            txtWebhookAPIKey.Text = _WebhookDetails.WebhookAPIKey
            drpWebhookType.SelectedValue = _WebhookDetails.WebhookType
            ' This runs after the fields are filled to show the type's rows, then the stored
            ' batch size is put back in the box.
            selectwebhookType()
            txt_BatchSize.Text = _WebhookDetails.WebhookBatchsize
        End If
    End Sub

    Protected Sub Btn_Save_Click(sender As Object, e As EventArgs) Handles Btn_Save.Click
        Dim _WebhookInfo As Webhook = New Webhook
        ' When the box is unchecked, WebhookEnabled keeps the new object's default. Page_Load
        ' treats only the value "1" as enabled.
        If chk_IsWebhookEnabled.Checked = True Then
            _WebhookInfo.WebhookEnabled = 1
        End If
        _WebhookInfo.WebhookURL = txt_URL.Text.Replace("'", "")
        ' The password is sent as typed, without apostrophe removal. Page_Load never fills this
        ' box, so it starts empty on each visit.
        _WebhookInfo.WebhookPassword = txt_Password.Text
        _WebhookInfo.WebhookBatchsize = txt_BatchSize.Text.Replace("'", "")
        _WebhookInfo.WebhookEnableEncryption = drpEnableEncryption.SelectedValue
        _WebhookInfo.WebhookResponse = txtWebhookResponse.Text.Replace("'", "")
        _WebhookInfo.WebhookType = drpWebhookType.SelectedValue
        _WebhookInfo.WebhookAPIKey = txtWebhookAPIKey.Text.Replace("'", "")
        Dim _ErrorObj As New ErrorObj
        eBioServerLibrary.Manage.CompanyManagement.UpdateWebhook(_WebhookInfo, _ErrorObj)
        If _ErrorObj.Message <> "" Then
            Lbl_Error.Text = Server.HtmlEncode(_ErrorObj.Message)
            Exit Sub
        Else
            Lbl_Error.Text = "Webhook details saved successfully."
        End If

    End Sub

    Protected Sub Btn_Reset_Click(sender As Object, e As EventArgs) Handles Btn_Reset.Click
        Try
            ' The parse only validates the text. Text that is not a date throws here, so
            ' SetLastWebhookSyncDate is skipped and the message is shown instead. Valid text is
            ' passed on as the original string, not as the parsed date.
            Dim dtSyncDate As Date = CType(txt_LastSyncDate.Text, Date)
            eBioServerLibrary.Manage.CompanyManagement.SetLastWebhookSyncDate(txt_LastSyncDate.Text)
            ' The color is set to blue only here. The catch block leaves whatever color the label
            ' already had.
            Lbl_Error.ForeColor = System.Drawing.Color.Blue
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Last Sync Date Updated Successfully"
        Catch ex As Exception
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Error:-" + Server.HtmlEncode(ex.Message)
        End Try


    End Sub

    Private Sub drpWebhookType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpWebhookType.SelectedIndexChanged
        ' Changing the type always overwrites the batch size with that type's default, replacing
        ' any value the user entered.
        selectwebhookType()
    End Sub

    Private Sub selectwebhookType()
        ' For "Default", the API key row is hidden, the encryption and response rows are shown,
        ' and the batch size becomes 100. Any other value does the opposite and sets the batch
        ' size to 20.
        If drpWebhookType.SelectedValue = "Default" Then
            trAPIKey.Visible = False
            trEncryption.Visible = True
            trResponse.Visible = True
            txt_BatchSize.Text = 100
        Else
            trAPIKey.Visible = True
            trEncryption.Visible = False
            trResponse.Visible = False
            txt_BatchSize.Text = 20
        End If
    End Sub
End Class
