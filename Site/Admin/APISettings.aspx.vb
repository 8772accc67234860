' Admin page for viewing and saving API credentials. On load it requires the session token to
' match the AuthToken cookie and the logged-in user to hold the APISettings permission. On the
' first request it then fills in the stored user name. The save button writes both fields back and
' reports the result in one label.
Imports eBioServerLibrary
Imports System.Web.SessionState
Imports System.Web
Imports System
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Class Admin_APISettings
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing session token, a missing cookie or a mismatch each send the user to log out.
        If Not (Session("AuthToken") Is Nothing) Then
            If Not (Request.Cookies("AuthToken") Is Nothing) Then
                If Not (Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value)) Then
                    Response.Redirect("~/LogOut.aspx")
                End If
            Else
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' Session("LoginUser") is expected to hold a User whose PermissionList names the pages the
        ' user may open.
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("APISettings") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            ' Loading only on the first request keeps what the user typed across postbacks.
            If Not IsPostBack Then
                LoadDatabaseDetails()
            End If
        End If
    End Sub

    Protected Sub btn_Save_Click(sender As Object, e As EventArgs) Handles Btn_Save.Click
        Dim ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
        ' Failure is reported by filling ErrorObj.Message, and an empty message means success.
        eBioServerLibrary.Manage.SettingsManagement.saveAPISettings(Txt_APIUserName.Text, Txt_APICode.Text, ErrorObj)

        If Not (ErrorObj.Message = "") Then
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Error:-" + ErrorObj.Message
        Else
            Lbl_Error.ForeColor = Drawing.Color.Blue
            Lbl_Error.Visible = True
            Lbl_Error.Text = "API Settings Updated Successfully"

        End If
    End Sub

    Sub LoadDatabaseDetails()
        Dim DatabaseUserName As String = ""
        Dim ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj

        ' Only the user name is read back, so the API code box stays empty.
        eBioServerLibrary.Manage.SettingsManagement.GetAPISettings(DatabaseUserName, ErrorObj)


        APISettingsDialog.Visible = True
        APISettingsDialog.VisibleOnLoad = True
        If Not (ErrorObj.Message = "") Then
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Error:-" + ErrorObj.Message
        Else
            Txt_APIUserName.Text = DatabaseUserName
        End If
    End Sub
End Class
