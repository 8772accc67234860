Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Employees as the devices know them: code, name, card, role, verification and locations.</summary>
    Public Class EmployeeManagement

        ''' <summary>
        ''' Holds the SELECT's result names in order. It is used only to give the table columns when
        ''' the query fails before any are created.
        ''' </summary>
        Private Const EmployeeColumns As String = "EmployeeId,EmployeeCode,EmployeeName,Location,AttendanceLocationId,AttendanceLocation,Role,EmployeeRFIDNumber,VerificationType,VerificationTypeName,ExpiryFrom,ExpiryTo,GroupId"

        ''' <summary>
        ''' Employees whose base location is LocationId ("0" = all), limited to the user's locations
        ''' (UserLocation: comma list of Codes, "" = all), by EmployeeCode in SortOrder. On an error dv
        ''' holds the columns without rows.
        ''' </summary>
        Public Shared Sub GetEmployeeDetailsWithFilterExperession(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, ByRef err As ErrorObj, SortOrder As String)
            ' Local so the view below always wraps a table, even after a failed Fill.
            Dim dt As New DataTable()
            Try
                ' LocationId "0" drops the location test. With a non-empty UserLocation,
                ' FIND_IN_SET keeps an employee only when its base location Code is in the list.
                ' For "HQ,B2", an employee at B2 matches at position 2, while an employee with no
                ' base location has a NULL Code and is left out. The LEFT JOINs give "" for a
                ' missing location or verification type name.
                DatabaseConnection.Fill(dt, "SELECT e.EmployeeId, e.EmployeeCode, e.EmployeeName, e.Location, CAST(e.AttendanceLocationId AS CHAR) AS AttendanceLocationId, IFNULL(loc.Code, '') AS AttendanceLocation, e.Role, " &
                    "e.EmployeeRFIDNumber, CAST(e.VerificationType AS CHAR) AS VerificationType, IFNULL(v.Name, '') AS VerificationTypeName, e.ExpiryFrom, e.ExpiryTo, e.GroupId " &
                    "FROM employees e LEFT JOIN locations loc ON loc.Id = e.AttendanceLocationId LEFT JOIN verificationtypes v ON v.Id = e.VerificationType " &
                    "WHERE (@p0 = '0' OR e.AttendanceLocationId = @p0) AND (@p1 = '' OR FIND_IN_SET(loc.Code, @p1)) ORDER BY e.EmployeeCode" &
                    SortDirection(SortOrder), LocationId, If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
                ' Columns are added only when the failed Fill created none, so columns it already
                ' made are not added twice.
                If dt.Columns.Count = 0 Then
                    For Each name As String In EmployeeColumns.Split(","c)
                        dt.Columns.Add(name)
                    Next
                End If
            End Try
            ' Assigned on every path, replacing the caller's view.
            dv = New DataView(dt)
        End Sub

        ''' <summary>
        ''' Adds the employee when EmployeeId is "0" or "", else updates it. FromWebService: the web
        ''' service gives one location Code in Location, which is also the base location. CheckOnly
        ''' validates without saving.
        ''' </summary>
        Public Shared Sub AddUpdateEmployee(Employee As Data.Master.Employee, FromWebService As Boolean, UserLocation As String, UserId As String, ByRef err As ErrorObj, CheckOnly As Boolean)
            Try
                ' Done before the Code lookup below so the web service's Location also resolves
                ' the base location id.
                If FromWebService Then Employee.AttendanceLocation = Employee.Location
                ' The employee imports give the base location by its Code only.
                If Employee.AttendanceLocationId = 0 AndAlso If(Employee.AttendanceLocation, "") <> "" Then Employee.AttendanceLocationId = CInt(If(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", Employee.AttendanceLocation.Trim()), 0))
                ' VB compares Nothing as equal to "", so a missing id also means insert.
                ' Non-numeric text makes CInt throw, which ends in the Catch with its message.
                Dim id As Integer = If(Employee.EmployeeId = "", 0, CInt(Employee.EmployeeId))
                ' Set by the TryParse calls in the checks and written by the INSERT or UPDATE,
                ' which run only when every check passes.
                Dim fromDate, toDate As Date
                If Employee.EmployeeCode = "" Then
                    err.Message = "Please enter the Employee Code."
                ElseIf Employee.EmployeeName = "" Then
                    err.Message = "Please enter the Employee Name."
                ElseIf Not Date.TryParse(Employee.ExpiryFrom, fromDate) OrElse Not Date.TryParse(Employee.ExpiryTo, toDate) OrElse toDate < fromDate Then
                    err.Message = "Invalid Expiry Dates."
                ElseIf Not Integer.TryParse(If(Employee.VerificationType, "0"), Nothing) Then
                    err.Message = "Invalid Verification Type " & Employee.VerificationType & "."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM employees WHERE EmployeeCode = @p0 AND EmployeeId <> @p1", Employee.EmployeeCode, id)) > 0 Then
                    err.Message = "Employee Code " & Employee.EmployeeCode & " already exists."
                End If
                ' Any message, including one set before the call, stops the save. CheckOnly stops
                ' here after validation.
                If err.Message <> "" OrElse CheckOnly Then Exit Sub
                If id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO employees (EmployeeCode, EmployeeName, Location, AttendanceLocationId, Role, EmployeeRFIDNumber, VerificationType, ExpiryFrom, ExpiryTo, GroupId) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", Employee.EmployeeCode, Employee.EmployeeName, Employee.Location, Employee.AttendanceLocationId,
                        Employee.Role, Employee.EmployeeRFIDNumber, CInt(Employee.VerificationType), fromDate, toDate, Employee.GroupId)
                Else
                    DatabaseConnection.Execute("UPDATE employees SET EmployeeCode = @p0, EmployeeName = @p1, Location = @p2, AttendanceLocationId = @p3, Role = @p4, EmployeeRFIDNumber = @p5, " &
                        "VerificationType = @p6, ExpiryFrom = @p7, ExpiryTo = @p8, GroupId = @p9 WHERE EmployeeId = @p10", Employee.EmployeeCode, Employee.EmployeeName, Employee.Location,
                        Employee.AttendanceLocationId, Employee.Role, Employee.EmployeeRFIDNumber, CInt(Employee.VerificationType), fromDate, toDate, Employee.GroupId, id)
                End If
                ' The device keypad password as Manage/Employees.aspx sends it; "" keeps the stored one.
                If Employee.EmployeeDevicePassword <> "" Then DatabaseConnection.Execute("UPDATE employees SET EmployeeDevicePassword = @p0 WHERE EmployeeCode = @p1", Employee.EmployeeDevicePassword, Employee.EmployeeCode)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Deletes the employee with this code. CheckOnly only checks that it exists.</summary>
        Public Shared Sub DeleteEmployee(EmployeeCode As String, UserLocation As String, UserId As String, ByRef err As ErrorObj, CheckOnly As Boolean)
            Try
                ' Existence is checked first so a missing code gets its own message instead of a
                ' DELETE that removes nothing.
                If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM employees WHERE EmployeeCode = @p0", EmployeeCode)) = 0 Then
                    err.Message = "Employee " & EmployeeCode & " not found."
                ElseIf Not CheckOnly Then
                    DatabaseConnection.Execute("DELETE FROM employees WHERE EmployeeCode = @p0", EmployeeCode)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
