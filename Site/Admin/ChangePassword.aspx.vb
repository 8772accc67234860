' Lets a signed-in user change their own password from a page hosted inside a window of a parent
' page. On every load the session token must match the token cookie, and a user object must be in
' the session; otherwise the browser is sent to LogOut. The save button runs
' ChangeLoginUserPassword, which checks the input in a fixed order, stops at the first failure
' with a message in Lbl_Error, and only then stores the encrypted new password through
' UserManagement.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing

Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Utilities

Public Class Admin_ChangePassword
    Inherits System.Web.UI.Page

    Protected WithEvents Header1 As Global.header
    Protected WithEvents MyHeader As Global.header
    Protected WithEvents txt_OldPassword As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_NewPassword As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_ConfirmPassword As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Btn_Save As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Lbl_Error As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ChangePassword As Global.OboutInc.Window.Window
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' With only a URL argument, Response.Redirect ends the request, so the checks below run only
    ''' when the session and cookie tokens match.
    ''' </summary>
    Protected Sub Admin_ChangePassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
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
        If Session("LoginUser") Is Nothing Then
            ' This sets window.parent, so the whole enclosing page goes to LogOut rather than only
            ' this embedded page.
            Response.Write("<script type='text/javascript'>window.parent.location.href='../LogOut.aspx'</script>")
        Else
            ' Turning autocomplete off stops the browser from offering saved values for the three
            ' password boxes.
            txt_NewPassword.Attributes.Add("autocomplete", "off")
            txt_OldPassword.Attributes.Add("autocomplete", "off")
            txt_ConfirmPassword.Attributes.Add("autocomplete", "off")
        End If

    End Sub
    Protected Sub Btn_Save_Click(sender As Object, e As EventArgs) Handles Btn_Save.Click
        ChangeLoginUserPassword()

    End Sub

    ''' <summary>
    ''' The old password is checked first by encrypting the typed text and passing it to
    ''' IsCorrectPassword, so a wrong old password is reported before any rule about the new one.
    ''' </summary>
    Sub ChangeLoginUserPassword()
        Dim Err As New Common.ErrorObj
        Dim UserId As Integer = 0
        Dim LoginName As String
        Dim EncryptedPass As String = ""

        LoginName = DirectCast(Session("LoginUser"), Admin.User).Login
        UserId = DirectCast(Session("LoginUser"), Admin.User).UserId
        If UserManagement.IsCorrectPassword(UserId, EncryptPassword.getEncryptedPassword(txt_OldPassword.Text), Err) = False Then
            Lbl_Error.Text = "Please enter Correct Old Password."
            Exit Sub
        End If
        ' This compares the typed plain text, not the encrypted values.
        If txt_NewPassword.Text = txt_OldPassword.Text Then
            Lbl_Error.Text = "Old & New Password cannot be same."
            Exit Sub
        End If

        ' Len counts characters, so 50 passes and 51 is rejected.
        If Len(txt_NewPassword.Text) > 50 Then
            Lbl_Error.Text = "Please enter New Password within 50 characters."
            Exit Sub
        End If
        If txt_NewPassword.Text = "" Then
            Lbl_Error.Text = "Please enter New Password Password."
            Exit Sub
        End If
        If Len(txt_ConfirmPassword.Text) > 50 Then
            Lbl_Error.Text = "Please enter Confirm Password within 50 characters."
            Exit Sub
        End If
        If txt_ConfirmPassword.Text = "" Then
            Lbl_Error.Text = "Please enter Confirm Password Password."
            Exit Sub

        End If

        If txt_NewPassword.Text <> txt_ConfirmPassword.Text Then
            Lbl_Error.Text = "New Password and Confirm Password doesnot match."
            Exit Sub
        End If
        ' The strength rule applies only when the user's StrongPassword flag is "1";
        ' CheckStrongPassword returns an empty string on a pass, and otherwise a message that is
        ' shown as it is.
        If DirectCast(Session("LoginUser"), Admin.User).StrongPassword = "1" Then
            Dim StrongPassword As String = EncryptPassword.CheckStrongPassword(txt_NewPassword.Text, LoginName)
            If StrongPassword <> "" Then
                Lbl_Error.Text = StrongPassword
                Exit Sub
            End If
        End If
        ' New and confirm are equal at this point, so encrypting the confirm text gives the same
        ' result as encrypting the new text.
        If Trim(txt_ConfirmPassword.Text) <> "" Then
            EncryptedPass = eBioServerLibrary.Utilities.EncryptPassword.getEncryptedPassword(txt_ConfirmPassword.Text)

        End If

        UserManagement.ChangePassword(UserId, EncryptedPass, Err)
        ' A non-empty Err.Message from ChangePassword means the update failed; on success the
        ' label turns blue.
        If Err.Message <> "" Then
            Lbl_Error.Text = Err.Message
            Exit Sub
        Else
            Lbl_Error.ForeColor = System.Drawing.Color.Blue
            Lbl_Error.Text = "Password Changed Successfully"
        End If


    End Sub

End Class
