Namespace Data.Master
    ''' <summary>An access time period (1..50) of a device; each day is "HH:mm-HH:mm".</summary>
    Public Class DeviceTimePeriod
        ''' <summary>0 for a new row.</summary>
        Public Property Id As Integer
        Public Property DeviceId As Integer
        Public Property TimePeriodId As Integer
        Public Property Name As String = ""
        Public Property Sunday As String = ""
        Public Property Monday As String = ""
        Public Property Tuesday As String = ""
        Public Property Wednesday As String = ""
        Public Property Thursday As String = ""
        Public Property Friday As String = ""
        Public Property Saturday As String = ""
    End Class
End Namespace
