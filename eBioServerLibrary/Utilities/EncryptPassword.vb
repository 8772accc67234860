Imports System.Security.Cryptography
Imports System.Text

Namespace Utilities
    Public Module EncryptPassword

        ''' <summary>The stored form of a password: the hex SHA-256 of its UTF-8 bytes, so equal passwords compare equal.</summary>
        Public Function getEncryptedPassword(Plain As String) As String
            Using sha As SHA256 = SHA256.Create()
                Return String.Concat(sha.ComputeHash(Encoding.UTF8.GetBytes(If(Plain, ""))).Select(Function(b) b.ToString("x2")))
            End Using
        End Function

        ''' <summary>"" when the password is strong, else the message to show.</summary>
        Public Function CheckStrongPassword(Password As String, LoginName As String) As String
            Password = If(Password, "")
            If Password.Length < 8 OrElse Not Password.Any(AddressOf Char.IsUpper) OrElse Not Password.Any(AddressOf Char.IsLower) _
                OrElse Not Password.Any(AddressOf Char.IsDigit) OrElse Password.All(AddressOf Char.IsLetterOrDigit) Then
                Return "Password must have at least 8 characters with an upper case letter, a lower case letter, a digit and a special character."
            End If
            If Not String.IsNullOrEmpty(LoginName) AndAlso Password.IndexOf(LoginName, StringComparison.OrdinalIgnoreCase) >= 0 Then
                Return "Password must not contain the login name."
            End If
            Return ""
        End Function
    End Module
End Namespace
