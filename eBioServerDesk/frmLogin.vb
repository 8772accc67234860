Imports eBioServerLibrary

Public Class frmLogin
    ''' <summary>
    ''' Credential file in the application's base directory: line one holds the login name and line
    ''' two the password, encrypted with the same key used below.
    ''' </summary>
    Private Fileurl As String = AppDomain.CurrentDomain.BaseDirectory & "\eBioServerDesk.dat"

    Private Sub btn_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Login.Click
        If Trim(txt_LoginName.Text) = "" Then
            MessageBox.Show("Please Enter Login Name.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txt_password.Text = "" Then
            MessageBox.Show("Please Enter Password.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim lines As String() = System.IO.File.ReadAllLines(Fileurl)
        ' The login name must match exactly, but surrounding spaces are ignored only in the empty
        ' check above. Because "And" evaluates both sides, Decrypt runs even when the name
        ' differs.
        If lines(0) = txt_LoginName.Text And Utilities.Encryption64.Decrypt(lines(1), "torrania1234") = txt_password.Text Then
            ' Returning OK tells the caller that showed this dialog that login succeeded.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Invalid login details.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        End
    End Sub

    Private Sub lnk_DatabaseSettings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_DatabaseSettings.LinkClicked
        Dim dlg As New frmDatabaseSettings
        dlg.ShowDialog()
        ' The dialog is shown modally, so it is disposed only after the user closes it.
        dlg.Dispose()
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On first run, this writes the default name and encrypted password that the login check
        ' reads.
        If Not System.IO.File.Exists(Fileurl) Then
            Dim LogStream As System.IO.FileStream
            'create File
            LogStream = New System.IO.FileStream(Fileurl, IO.FileMode.CreateNew, System.IO.FileAccess.Write)
            Dim Writer As New System.IO.StreamWriter(LogStream)
            Writer.BaseStream.Seek(0, IO.SeekOrigin.End)
            Writer.WriteLine("torrania")
            Writer.WriteLine(Utilities.Encryption64.Encrypt("torrania", "torrania1234"))
            Writer.Close()
            LogStream.Close()
        End If

        Dim lines As String() = System.IO.File.ReadAllLines(Fileurl)
        ' If the file still holds the default credentials, both fields are prefilled.
        If lines(0) = "torrania" And lines(1) = Utilities.Encryption64.Encrypt("torrania", "torrania1234") Then
            txt_LoginName.Text = "torrania"
            txt_password.Text = "torrania"
        End If
    End Sub

End Class
