Imports System.Security.Cryptography
Imports System.Text

Namespace Utilities
    ''' <summary>
    ''' Text encryption used for stored secrets and query tokens (Triple DES keyed by the MD5 of a
    ''' passphrase: the same text and passphrase always give the same base64 text), the device log
    ''' XOR cipher, and AES for webhook bodies.
    ''' </summary>
    Public Class Encryption64

        Private Const LogCipherKey As String = "eBioServer"

        Private Shared Function TripleDes(Passphrase As String) As TripleDESCryptoServiceProvider
            Dim des As New TripleDESCryptoServiceProvider()
            Using md5 As New MD5CryptoServiceProvider()
                des.Key = md5.ComputeHash(Encoding.UTF8.GetBytes(If(Passphrase, "")))
            End Using
            des.Mode = CipherMode.ECB
            des.Padding = PaddingMode.PKCS7
            Return des
        End Function

        Public Shared Function Encrypt(PlainText As String, Passphrase As String) As String
            Dim data As Byte() = Encoding.UTF8.GetBytes(If(PlainText, ""))
            Using des As TripleDESCryptoServiceProvider = TripleDes(Passphrase), enc As ICryptoTransform = des.CreateEncryptor()
                Return Convert.ToBase64String(enc.TransformFinalBlock(data, 0, data.Length))
            End Using
        End Function

        ''' <summary>The plain text, or "" when the text is empty or was not made by Encrypt with this passphrase.</summary>
        Public Shared Function Decrypt(CipherText As String, Passphrase As String) As String
            If String.IsNullOrEmpty(CipherText) Then Return ""
            Try
                Dim data As Byte() = Convert.FromBase64String(CipherText)
                Using des As TripleDESCryptoServiceProvider = TripleDes(Passphrase), dec As ICryptoTransform = des.CreateDecryptor()
                    Return Encoding.UTF8.GetString(dec.TransformFinalBlock(data, 0, data.Length))
                End Using
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is CryptographicException
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Device logs sent enciphered arrive as base64 of the log bytes XORed with the repeating
        ''' cipher key. Returns the log text, or "" when the body is not such text.
        ''' </summary>
        Public Shared Function DecryptLogs_XORCipher(Text As String) As String
            Try
                Dim data As Byte() = Convert.FromBase64String(Text.Trim(ChrW(0), " "c, ControlChars.Cr, ControlChars.Lf))
                Dim key As Byte() = Encoding.ASCII.GetBytes(LogCipherKey)
                For i As Integer = 0 To data.Length - 1
                    data(i) = data(i) Xor key(i Mod key.Length)
                Next
                Return Encoding.ASCII.GetString(data)
            Catch ex As FormatException
                Return ""
            End Try
        End Function

        ''' <summary>AES-256-CBC with the SHA-256 of Key; the random IV comes first in the base64 result.</summary>
        Public Shared Function AESEncryptString(Key As String, PlainText As String) As String
            Using aes As Aes = Aes.Create(), sha As SHA256 = SHA256.Create()
                aes.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(If(Key, "")))
                aes.GenerateIV()
                Dim data As Byte() = Encoding.UTF8.GetBytes(If(PlainText, ""))
                Using enc As ICryptoTransform = aes.CreateEncryptor()
                    Dim cipher As Byte() = enc.TransformFinalBlock(data, 0, data.Length)
                    Return Convert.ToBase64String(aes.IV.Concat(cipher).ToArray())
                End Using
            End Using
        End Function
    End Class
End Namespace
