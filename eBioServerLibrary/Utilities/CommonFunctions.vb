Namespace Utilities
    Public Class CommonFunctions
        ''' <summary>True when the text holds one of the characters [ ] ' ! @ % #.</summary>
        Public Shared Function CheckSpecialCharacters(Text As String) As Boolean
            If Text Is Nothing Then Return False
            Return Text.IndexOfAny("[]'!@%#".ToCharArray()) >= 0
        End Function

        ''' <summary>The text in quotes, its own quotes doubled, so a comma or line break in it stays in its CSV column.</summary>
        Public Shared Function CsvField(Value As Object) As String
            Return """" & Convert.ToString(Value).Replace("""", """""") & """"
        End Function
    End Class
End Namespace
