Namespace Data.Master
    ''' <summary>A command queued for a device. DeviceCommand holds the text with the placeholder UniqueId.</summary>
    Public Class DeviceCommand
        Public Property Title As String = ""
        Public Property DeviceCommand As String = ""
        Public Property Type As String = ""
    End Class
End Namespace
