Imports eBioServerLibrary

''' <summary>
''' Changes the desk program's own login password, kept as line 2 of eBioServerDesk.dat the way
''' frmLogin reads it.
''' </summary>
Public Class frmPassword
    ''' <summary>
    ''' The file sits in the program's own folder, next to the executable.
    ''' </summary>
    Private Fileurl As String = AppDomain.CurrentDomain.BaseDirectory & "\eBioServerDesk.dat"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim lines As String() = System.IO.File.ReadAllLines(Fileurl)
        ' The old password is checked before anything else, so a wrong old password stops the
        ' change even when the new entries are valid.
        If Utilities.Encryption64.Decrypt(lines(1), "torrania1234") <> txtOldPassword.Text Then
            MessageBox.Show("Invalid Old Password.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' An empty new password is refused before the match check, so two empty boxes cannot pass.
        If txtNewPassword.Text = "" Then
            MessageBox.Show("Please Enter New Password.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txtNewPassword.Text <> txtConfirmPassword.Text Then
            MessageBox.Show("New Password and Confirm Password do not match.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Writes back exactly two lines, so any lines after the second are dropped. Encrypt uses
        ' the same key argument as Decrypt above, so the next check reads the new password back.
        System.IO.File.WriteAllLines(Fileurl, {lines(0), Utilities.Encryption64.Encrypt(txtNewPassword.Text, "torrania1234")})
        MessageBox.Show("Password Changed Successfully.")
        Me.Close()
    End Sub
End Class
