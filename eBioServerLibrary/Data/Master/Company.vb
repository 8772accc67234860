Namespace Data.Master
    ''' <summary>The company settings: name, logo (an image URL or a whole data URL, "" for none) and attendance defaults.</summary>
    Public Class Company
        Public Property Name As String = ""
        Public Property Logo As String = ""
        ''' <summary>Day of the month the attendance period begins ("1".."28").</summary>
        Public Property AttendanceDay As String = "1"
        ''' <summary>Month the attendance (leave) year begins ("1".."12").</summary>
        Public Property AttendanceMonth As String = "1"
        ''' <summary>Times as "HH:mm".</summary>
        Public Property WorkBeginTime As String = ""
        Public Property WorkEndTime As String = ""
        ''' <summary>Punches of an employee closer than this many seconds count once.</summary>
        Public Property DuplicatePunchSeconds As String = ""
        Public Property PunchBeginBefore As String = ""
        Public Property PunchEndAfter As String = ""
        Public Property FullDayDuration As String = ""
    End Class
End Namespace
