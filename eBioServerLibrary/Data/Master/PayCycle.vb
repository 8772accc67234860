Namespace Data.Master
    ''' <summary>A pay period with its pay date; a "Freezed" cycle's payslips no longer change.</summary>
    Public Class PayCycle
        ''' <summary>0 for a new cycle.</summary>
        Public Property Id As Integer
        Public Property Name As String = ""
        ''' <summary>Dates as "yyyy-MM-dd" (the page builds "yyyy-MM-dd" from its drop-downs).</summary>
        Public Property FromDate As String = ""
        Public Property ToDate As String = ""
        Public Property PayDate As String = ""
        ''' <summary>"Open" or "Freezed".</summary>
        Public Property Status As String = ""
    End Class
End Namespace
