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
        ''' <summary>Code of the base location (the attendance reports set it).</summary>
        Public Property AttendanceLocation As String = ""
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
        ' Attendance details (Attendance/Employees.aspx).
        Public Property Department As String = ""
        Public Property Designation As String = ""
        Public Property DefaultShiftCode As String = ""
        ''' <summary>Code of the employee's manager.</summary>
        Public Property ReportingTo As String = ""
        ''' <summary>Weekday names or "None".</summary>
        Public Property WeeklyOff1 As String = "Sunday"
        Public Property WeeklyOff2 As String = "None"
        ''' <summary>Weeks of the month WeeklyOff2 applies to, as "1,3," (trailing comma).</summary>
        Public Property WeeklyOffDays As String = ""
        ''' <summary>"Yes" or "No".</summary>
        Public Property AllPunchConsideration As String = "No"
        ''' <summary>"Working" or "Resigned".</summary>
        Public Property WorkStatus As String = "Working"
        ''' <summary>"Yes" or "No".</summary>
        Public Property OverTimeApplicable As String = "No"
        ''' <summary>Self-service password as typed; "" keeps the stored one.</summary>
        Public Property Password As String = ""
    End Class
End Namespace
