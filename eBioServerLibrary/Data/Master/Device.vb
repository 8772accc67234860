Namespace Data.Master
    ''' <summary>A biometric device as the device forms save it.</summary>
    Public Class Device
        ''' <summary>"0" for a new device; "" from PingDevice for an unknown serial (the device pages compare it with "").</summary>
        Public Property DeviceId As String = "0"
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
        ''' <summary>Last attendance-log stamp the device sent (Stamp).</summary>
        Public Property TransactionStamp As String = "0"
        ''' <summary>Last user/operation-log stamp the device sent (OpStamp).</summary>
        Public Property OpStamp As String = "0"
    End Class
End Namespace
