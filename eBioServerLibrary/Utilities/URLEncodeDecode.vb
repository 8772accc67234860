Imports System.Text

Namespace Utilities
    ''' <summary>Packs query parameters ("Id=..&amp;sessionid=..") into one URL-safe value and back.</summary>
    Public Class URLEncodeDecode

        Public Shared Function Encode(Plain As String) As String
            Return Convert.ToBase64String(Encoding.UTF8.GetBytes(If(Plain, ""))).Replace("+", "-").Replace("/", "_").Replace("=", ".")
        End Function

        ''' <summary>The packed text, or "" when the value is missing or not one Encode made.</summary>
        Public Shared Function Decode(Encoded As String) As String
            If String.IsNullOrEmpty(Encoded) Then Return ""
            Try
                Return Encoding.UTF8.GetString(Convert.FromBase64String(Encoded.Replace("-", "+").Replace("_", "/").Replace(".", "=")))
            Catch ex As FormatException
                Return ""
            End Try
        End Function

        ''' <summary>The value of Key (matched without case) in "a=1&amp;b=2", or "".</summary>
        Public Shared Function GetQueryString(Decoded As String, Key As String) As String
            For Each pair As String In If(Decoded, "").Split("&"c)
                Dim at As Integer = pair.IndexOf("="c)
                If at > 0 AndAlso String.Equals(pair.Substring(0, at), Key, StringComparison.OrdinalIgnoreCase) Then
                    Return pair.Substring(at + 1)
                End If
            Next
            Return ""
        End Function
    End Class
End Namespace
