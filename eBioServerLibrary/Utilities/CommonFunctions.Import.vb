Namespace Utilities
    Partial Public Class CommonFunctions

        ''' <summary>How many times the character occurs in the text (0 for Nothing).</summary>
        Public Shared Function CountCharacter(Text As String, Character As Char) As Integer
            If Text Is Nothing Then Return 0
            Return Text.Count(Function(c) c = Character)
        End Function
    End Class
End Namespace
