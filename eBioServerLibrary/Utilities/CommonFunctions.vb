Namespace Utilities
    Public Class CommonFunctions
        ''' <summary>True when the text holds one of the characters [ ] ' ! @ % #.</summary>
        Public Shared Function CheckSpecialCharacters(Text As String) As Boolean
            If Text Is Nothing Then Return False
            Return Text.IndexOfAny("[]'!@%#".ToCharArray()) >= 0
        End Function
    End Class
End Namespace
