Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Employee members the SOAP web service calls.</summary>
    Partial Public Class EmployeeManagement

        ''' <summary>The EmployeeId of the code as text, "" when no employee has it.</summary>
        Public Shared Function GetEmployeeIdByCode(EmployeeCode As String, ByRef err As ErrorObj) As String
            Try
                Dim id As Object = DatabaseConnection.Scalar("SELECT EmployeeId FROM employees WHERE EmployeeCode = @p0", If(EmployeeCode, ""))
                If id Is Nothing Then Return ""
                Return id.ToString()
            Catch ex As Exception
                err.Message = ex.Message
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' The employee with this code (0 or 1 row): EmployeeId, EmployeeCode, EmployeeName, Location
        ''' (comma list of Codes), Role, VerificationType, ExpiryFrom, ExpiryTo ("yyyy-MM-dd"), GroupId,
        ''' EmployeeRFIDNumber. Never Nothing.
        ''' </summary>
        Public Shared Function GetEmployeeDetails(EmployeeCode As String, ByRef err As ErrorObj) As DataTable
            Dim dt As New DataTable()
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(EmployeeId AS CHAR) AS EmployeeId, EmployeeCode, EmployeeName, Location, Role, CAST(VerificationType AS CHAR) AS VerificationType, " &
                    "DATE_FORMAT(ExpiryFrom, '%Y-%m-%d') AS ExpiryFrom, DATE_FORMAT(ExpiryTo, '%Y-%m-%d') AS ExpiryTo, GroupId, EmployeeRFIDNumber FROM employees WHERE EmployeeCode = @p0",
                    If(EmployeeCode, ""))
            Catch ex As Exception
                err.Message = ex.Message
                For Each name As String In {"EmployeeId", "EmployeeCode", "EmployeeName", "Location", "Role", "VerificationType", "ExpiryFrom", "ExpiryTo", "GroupId", "EmployeeRFIDNumber"}
                    If Not dt.Columns.Contains(name) Then dt.Columns.Add(name)
                Next
            End Try
            Return dt
        End Function

        ''' <summary>Stores Employee.Photo for the employee with Employee.EmployeeCode; an empty Photo leaves the stored one.</summary>
        Public Shared Sub UpdateEmployeePhoto(Employee As Data.Master.Employee, ByRef err As ErrorObj)
            Try
                If GetEmployeeIdByCode(Employee.EmployeeCode, err) = "" Then
                    If err.Message = "" Then err.Message = "Employee " & Employee.EmployeeCode & " not found."
                    Exit Sub
                End If
                If String.IsNullOrEmpty(Employee.Photo) Then Exit Sub
                DatabaseConnection.Execute("UPDATE employees SET Photo = @p0 WHERE EmployeeCode = @p1", Employee.Photo, Employee.EmployeeCode)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>The stored AI face of the employee or member ("" when none), as stored: encrypted with "FACE_ENCRYPTION_KEY".</summary>
        Public Shared Function GetEmployeeAIFace(EmployeeCode As String, ByRef err As ErrorObj) As String
            Try
                Dim face As Object = DatabaseConnection.Scalar("SELECT AIFace FROM employees WHERE EmployeeCode = @p0 UNION ALL SELECT AIFace FROM members WHERE MemberCode = @p0", If(EmployeeCode, ""))
                If face Is Nothing Then Return ""
                Return face.ToString()
            Catch ex As Exception
                err.Message = ex.Message
                Return ""
            End Try
        End Function

        ''' <summary>Stores the employee's device time periods ("tp1|tp2|tp3", "" = none) at the location with this Code.</summary>
        Public Shared Sub UpdateEmployeeLocationSettings(LocationCode As String, EmployeeId As String, DeviceTimePeriods As String, ByRef err As ErrorObj)
            Try
                If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM locations WHERE Code = @p0", If(LocationCode, ""))) = 0 Then
                    err.Message = "Location " & LocationCode & " not found."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM employees WHERE EmployeeId = @p0", EmployeeId)) = 0 Then
                    err.Message = "Employee not found."
                Else
                    DatabaseConnection.Execute("INSERT INTO employeelocationsettings (EmployeeId, LocationCode, Settings) VALUES (@p0, @p1, @p2) ON DUPLICATE KEY UPDATE Settings = @p2",
                        CInt(EmployeeId), LocationCode, If(DeviceTimePeriods, ""))
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Fills dt with column EmployeeCode: the employees whose base location is LocationId ("0" = all), by code.</summary>
        Public Shared Sub GetEmployeeCodes(ByRef dt As DataTable, LocationId As String, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT e.EmployeeCode FROM employees e LEFT JOIN locations loc ON loc.Id = e.AttendanceLocationId " &
                    "WHERE (@p0 = '0' OR e.AttendanceLocationId = @p0) AND (@p1 = '' OR FIND_IN_SET(loc.Code, @p1)) ORDER BY e.EmployeeCode", LocationId, If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
                If Not dt.Columns.Contains("EmployeeCode") Then dt.Columns.Add("EmployeeCode")
            End Try
        End Sub

        ''' <summary>The employee's punches from FromDate up to (not including) ToDate, in time order (column LogDate and the log columns).</summary>
        Public Shared Function GetEmployeeDeviceLogs(FromDate As String, ToDate As String, EmployeeCode As String, ByRef err As ErrorObj) As DataTable
            Dim dt As New DataTable()
            Try
                DatabaseConnection.Fill(dt, "SELECT l.DeviceLogId, l.LogDate, l.EmployeeCode, d.DeviceName, d.SerialNumber, l.Direction, d.DeviceDirection FROM devicelogs l " &
                    "JOIN devices d ON d.DeviceId = l.DeviceId WHERE l.EmployeeCode = @p0 AND l.LogDate >= @p1 AND l.LogDate < @p2 ORDER BY l.LogDate",
                    If(EmployeeCode, ""), CDate(FromDate), CDate(ToDate))
            Catch ex As Exception
                err.Message = ex.Message
                If Not dt.Columns.Contains("LogDate") Then dt.Columns.Add("LogDate", GetType(Date))
            End Try
            Return dt
        End Function
    End Class
End Namespace
