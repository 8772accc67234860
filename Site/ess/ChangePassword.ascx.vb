Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Manage

''' <summary>
''' Changes the signed-in employee's password. The old password, run through getEncryptedPassword,
''' must match the stored one for the session's EmployeeId. The new password must be non-blank and
''' equal the confirmation before its encrypted form is saved through ESSManagement. Each failed
''' check writes ltlError and stops.
''' </summary>
Public Class ess_ChangePassword
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    If IsPostBack = False Then
        ltlSuccess.Text = ""
        ltlError.Text = ""
    End If


    End Sub

    Protected Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ltlSuccess.Text = ""
        ltlError.Text = ""

        Dim m_Err As New ErrorObj
        ' Checks run in order and the first failure ends the click, so a wrong old password is
        ' reported before the new one is looked at.
        If ESSManagement.IsCorrectPassword(Session("EmployeeId"), getEncryptedPassword(txtOldPassword.Text), m_Err) = False Then
            ltlError.Text = "Invalid Old Password."
            Exit Sub
        End If

        If txtNewPassword.Text.Trim = "" Or txtNewPassword.Text.Trim = " " Then
            ltlError.Text = "Please enter New Password."
            Exit Sub
        End If

        If txtNewPassword.Text <> txtConfirmPassword.Text Then
            ltlError.Text = "New and Confirm Password donot match."
            Exit Sub
        End If

        ' Cleared so that only an error raised by the save decides the outcome.
        m_Err.Message = ""
        ESSManagement.ChangePassword(Session("EmployeeId"), getEncryptedPassword(txtNewPassword.Text), m_Err)
        If m_Err.Message <> "" Then
            ltlError.Text = m_Err.Message
            Exit Sub
        End If

        ltlSuccess.Text = "Password changed successfully."
        Exit Sub

    End Sub
End Class
