Namespace Data.Master
    ''' <summary>The three periods of the period-wise report; Status "1" = enabled.</summary>
    Public Class PeriodSettings
        ''' <summary>
        ''' CalculatePeriodwiseAttendance reads these fields by reflection as "Period" plus the
        ''' number plus BeginTime, EndTime, Duration or Status, so each name must keep that pattern;
        ''' Name is not read there.
        ''' </summary>
        Public Property Period1Name As String = ""
        Public Property Period1BeginTime As String = ""
        Public Property Period1EndTime As String = ""
        ''' <summary>
        ''' Times are "HH:mm"; a Duration that is not one makes the period's whole length the full
        ''' mark.
        ''' </summary>
        Public Property Period1Duration As String = ""
        Public Property Period1Status As String = "0"
        Public Property Period2Name As String = ""
        Public Property Period2BeginTime As String = ""
        Public Property Period2EndTime As String = ""
        Public Property Period2Duration As String = ""
        Public Property Period2Status As String = "0"
        Public Property Period3Name As String = ""
        Public Property Period3BeginTime As String = ""
        Public Property Period3EndTime As String = ""
        Public Property Period3Duration As String = ""
        Public Property Period3Status As String = "0"
    End Class
End Namespace
