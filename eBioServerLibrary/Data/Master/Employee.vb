Namespace Data.Master
    ''' <summary>An employee as the employee forms save it.</summary>
    Public Class Employee
        ''' <summary>"0" or "" for a new employee.</summary>
        Public Property EmployeeId As String = "0"
        Public Property EmployeeCode As String = ""
        Public Property EmployeeName As String = ""
        ''' <summary>Comma list of the Codes of the locations the employee may punch at.</summary>
        Public Property Location As String = ""
        ''' <summary>Id of the employee's base (attendance) location.</summary>
        Public Property AttendanceLocationId As Integer
        ''' <summary>"Normal User" or "Admin User".</summary>
        Public Property Role As String = "Normal User"
        ''' <summary>Code of a verification type.</summary>
        Public Property VerificationType As String = "0"
        Public Property EmployeeRFIDNumber As String = ""
        ''' <summary>Dates as typed ("yyyy-MM-dd"); checked on save.</summary>
        Public Property ExpiryFrom As String = "2000-01-01"
        Public Property ExpiryTo As String = "3000-01-01"
        Public Property GroupId As String = "1"
        ''' <summary>Password for the device keypad.</summary>
        Public Property EmployeeDevicePassword As String = ""
        ''' <summary>Photo as the web service stores it (encrypted base64).</summary>
        Public Property Photo As String = ""
    End Class
End Namespace
