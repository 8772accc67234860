Namespace Data.Master
    ''' <summary>A biometric device as the device forms save it.</summary>
    Public Class Device
        ''' <summary>0 for a new device.</summary>
        Public Property DeviceId As Integer
        Public Property DeviceName As String = ""
        Public Property SerialNumber As String = ""
        ''' <summary>IN, OUT, INOUT, or DEVICE (the punch's own direction counts).</summary>
        Public Property DeviceDirection As String = "DEVICE"
        Public Property TimeZone As String = "0"
        Public Property DeviceActivationCode As String = ""
        Public Property LocationId As Integer
        ''' <summary>The location's Code.</summary>
        Public Property Location As String = ""
        ''' <summary>"1" or "0".</summary>
        Public Property IsAttendanceDevice As String = "0"
        ''' <summary>"AI" or "".</summary>
        Public Property DeviceType As String = ""
    End Class
End Namespace
