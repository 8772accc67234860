Imports eBioServerLibrary.Utilities
Imports Xunit

''' <summary>The encoding rules the pages' links, logins and stored keys rest on.</summary>
Public Class UtilitiesTests

    <Fact>
    Public Sub AnEncodedQueryIsUrlSafeAndItsKeysMatchWithoutCase()
        ' The raw value holds '/', '+' and '?', which all carry meaning inside a URL.
        Dim encoded As String = URLEncodeDecode.Encode("id=12&sessionid=ab/c+d??")
        ' Escaping the encoded text again changes nothing, so it is already URL-safe.
        Assert.Equal(Uri.EscapeDataString(encoded), encoded)
        Dim decoded As String = URLEncodeDecode.Decode(encoded)
        ' Key lookup ignores case: "id" is found when asked for "Id".
        Assert.Equal("12", URLEncodeDecode.GetQueryString(decoded, "Id"))
        Assert.Equal("ab/c+d??", URLEncodeDecode.GetQueryString(decoded, "SessionId"))
        ' A missing key, a null input and malformed escapes each give an empty string, not an
        ' exception.
        Assert.Equal("", URLEncodeDecode.GetQueryString(decoded, "Date"))
        Assert.Equal("", URLEncodeDecode.Decode(Nothing))
        Assert.Equal("", URLEncodeDecode.Decode("%%%"))
    End Sub

    <Fact>
    Public Sub DecryptGivesBackTheTextOnlyForTheSamePassphrase()
        Dim cipher As String = Encryption64.Encrypt("key;ABC", "one")
        ' The same text and passphrase give the same cipher, so encrypted values can be compared
        ' directly.
        Assert.Equal(cipher, Encryption64.Encrypt("key;ABC", "one"))
        Assert.Equal("key;ABC", Encryption64.Decrypt(cipher, "one"))
        Assert.NotEqual("key;ABC", Encryption64.Decrypt(cipher, "two"))
        Assert.Equal("", Encryption64.Decrypt("", "one"))
        ' Decrypt of empty or non-Base64 input returns an empty string instead of throwing.
        Assert.Equal("", Encryption64.Decrypt("not base64!", "one"))
    End Sub

    <Fact>
    Public Sub AStrongPasswordNeedsEveryKindOfCharacterAndNotTheLogin()
        Assert.Equal("", EncryptPassword.CheckStrongPassword("Str0ng#Pass", "admin"))
        Assert.NotEqual("", EncryptPassword.CheckStrongPassword("Sh0rt#", "admin"))
        Assert.NotEqual("", EncryptPassword.CheckStrongPassword("NoDigits#Here", "admin"))
        Assert.NotEqual("", EncryptPassword.CheckStrongPassword("N0Special1", "admin"))
        ' Long enough and holding every kind of character, it is still refused for containing the
        ' login in another case.
        Assert.NotEqual("", EncryptPassword.CheckStrongPassword("Admin#2024x", "admin"))
    End Sub
End Class
