''' <summary>The login check of the SOAP web service.</summary>
Partial Public Class DatabaseConnection

    ''' <summary>
    ''' True when UserName equals the settings row APIUserName and Password is the code whose stored
    ''' form (EncryptPassword.getEncryptedPassword, as SettingsManagement.saveAPISettings keeps it) is
    ''' the row APICode. No API login is valid while either is unset.
    ''' </summary>
    Public Shared Function IsValidAPILogin(UserName As String, Password As String) As Boolean
        Try
            Dim storedName As String = If(Scalar("SELECT Value FROM settings WHERE Name = 'APIUserName'"), "").ToString()
            Dim storedCode As String = If(Scalar("SELECT Value FROM settings WHERE Name = 'APICode'"), "").ToString()
            If storedName = "" OrElse storedCode = "" Then Return False
            Return String.Equals(UserName, storedName, StringComparison.Ordinal) AndAlso String.Equals(Utilities.EncryptPassword.getEncryptedPassword(Password), storedCode, StringComparison.Ordinal)
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
