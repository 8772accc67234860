Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Employee members of the access-control pages (Manage/Employees, biometrics, time periods).</summary>
    Partial Public Class EmployeeManagement

        ''' <summary>
        ''' The biometrics devices uploaded for this code, as ",FP0,FP3,FACE0,AI,PALM0," (type and
        ''' index; AI without an index), or "," when there are none.
        ''' </summary>
        Public Shared Function GetEmployeeBiometricList(EmployeeCode As String, ByRef err As ErrorObj) As String
            Dim dt As New DataTable()
            Try
                DatabaseConnection.Fill(dt, "SELECT DISTINCT CASE WHEN BiometricType = 'AI' THEN 'AI' ELSE CONCAT(BiometricType, BiometricIndex) END AS Token " &
                    "FROM employeebiometrics WHERE EmployeeCode = @p0 ORDER BY Token", If(EmployeeCode, ""))
            Catch ex As Exception
                err.Message = ex.Message
                Return ","
            End Try
            Dim list As String = ","
            For Each row As DataRow In dt.Rows
                list &= row("Token").ToString() & ","
            Next
            Return list
        End Function

        ''' <summary>
        ''' Fills dt with the employee's access locations (Code, Description) and their device time
        ''' periods (Settings "tp1|tp2|tp3", "" or NULL = none). dt has Code and Settings even on an error.
        ''' </summary>
        Public Shared Sub GetEmployeeLocations(ByRef dt As DataTable, EmployeeId As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT loc.Code, loc.Description, s.Settings FROM employees e JOIN locations loc ON FIND_IN_SET(loc.Code, e.Location) " &
                    "LEFT JOIN employeelocationsettings s ON s.EmployeeId = e.EmployeeId AND s.LocationCode = loc.Code WHERE e.EmployeeId = @p0 ORDER BY loc.Code",
                    If(EmployeeId, "").Trim())
            Catch ex As Exception
                err.Message = ex.Message
                For Each name As String In {"Code", "Description", "Settings"}
                    If Not dt.Columns.Contains(name) Then dt.Columns.Add(name)
                Next
            End Try
        End Sub

        ''' <summary>
        ''' Stores Employee.Location (comma list of location Codes, "" = none) as the locations the
        ''' employee with Employee.EmployeeId may punch at. Every Code must be a location. CheckOnly
        ''' validates without saving.
        ''' </summary>
        Public Shared Sub UpdateEmployeeAccess(Employee As Data.Master.Employee, UserLocation As String, UserId As String, ByRef err As ErrorObj, CheckOnly As Boolean)
            Try
                Dim codes As New List(Of String)
                For Each code As String In If(Employee.Location, "").Split(","c)
                    If code.Trim() <> "" AndAlso Not codes.Contains(code.Trim()) Then codes.Add(code.Trim())
                Next
                If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM employees WHERE EmployeeId = @p0", If(Employee.EmployeeId, "").Trim())) = 0 Then
                    err.Message = "Employee not found."
                    Exit Sub
                End If
                For Each code As String In codes
                    If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM locations WHERE Code = @p0", code)) = 0 Then
                        err.Message = "Location " & code & " not found."
                        Exit Sub
                    End If
                Next
                If CheckOnly Then Exit Sub
                DatabaseConnection.Execute("UPDATE employees SET Location = @p0 WHERE EmployeeId = @p1", String.Join(",", codes), Employee.EmployeeId.Trim())
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
