Namespace Data.Master
    ''' <summary>A shift type. Times and durations are "HH:mm".</summary>
    Public Class ShiftType
        ''' <summary>"0" for a new shift type.</summary>
        Public Property Id As String = "0"
        Public Property Code As String = ""
        Public Property Name As String = ""
        ''' <summary>"0" = every location.</summary>
        Public Property LocationId As String = "0"
        Public Property BeginTime As String = ""
        Public Property EndTime As String = ""
        Public Property PartialDayBeginTime As String = ""
        Public Property PartialDayEndTime As String = ""
        ''' <summary>Weekday with the partial shift, or "None".</summary>
        Public Property PartialDay As String = "None"
        Public Property FullDayDuration As String = ""
        Public Property PartialDayDuration As String = ""
        Public Property PunchBeginBefore As String = ""
        Public Property PunchEndAfter As String = ""
    End Class
End Namespace
