Namespace Data.Master
    ''' <summary>An access group (0..99) of a device: verification, holidays, and up to three time periods (0 = none).</summary>
    Public Class DeviceGroup
        ''' <summary>0 for a new row.</summary>
        Public Property Id As Integer
        Public Property DeviceId As Integer
        Public Property GroupId As Integer
        Public Property Name As String = ""
        ''' <summary>A verificationtypes Id, as text.</summary>
        Public Property VerificationCode As String = "0"
        ''' <summary>"1" or "0".</summary>
        Public Property IsHolidayApplicable As String = "0"
        Public Property TimePeriod1 As Integer
        Public Property TimePeriod2 As Integer
        Public Property TimePeriod3 As Integer
    End Class
End Namespace
