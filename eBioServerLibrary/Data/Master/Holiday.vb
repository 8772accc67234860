Namespace Data.Master
    Public Class Holiday
        ''' <summary>"0" for a new holiday.</summary>
        Public Property Id As String = "0"
        Public Property Name As String = ""
        ''' <summary>"0" = every location.</summary>
        Public Property LocationId As String = "0"
        ''' <summary>"yyyy-MM-dd".</summary>
        Public Property HolidayDate As String = ""
    End Class
End Namespace
