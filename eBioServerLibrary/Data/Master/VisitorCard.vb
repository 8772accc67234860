Namespace Data.Master
    ''' <summary>A card handed to visitors: its base location and the locations it gives access to.</summary>
    Public Class VisitorCard
        ''' <summary>0 for a new card.</summary>
        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property CardNumber As String = ""
        ''' <summary>Codes of the locations the card gives access to, comma-separated.</summary>
        Public Property Location As String = ""
        ''' <summary>The base location's Id.</summary>
        Public Property LocationId As String = "0"
        Public Property ExpiryFrom As String = ""
        Public Property ExpiryTo As String = ""
    End Class
End Namespace
