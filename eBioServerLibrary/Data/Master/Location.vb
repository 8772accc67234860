Namespace Data.Master
    Public Class Location
        ''' <summary>"0" for a new location.</summary>
        Public Property Id As String = "0"
        Public Property Code As String = ""
        Public Property Description As String = ""
    End Class
End Namespace
