Namespace Data.Admin
    ''' <summary>The installation's licence details (one row of table mastersettings).</summary>
    Public Class MasterSettings
        Public Property ActivationCode As String = ""
        ''' <summary>The licence key as the user typed it (AboutUs).</summary>
        Public Property License As String = ""
        ''' <summary>The stored licence key as the login page reads it.</summary>
        Public Property LiecenecKey As String = ""
        Public Property IsValidLicense As Boolean
        Public Property LEmployees As Integer
        Public Property LDevices As Integer
    End Class
End Namespace
