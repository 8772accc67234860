Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Utilities

Namespace Manage
    ''' <summary>The attendance details of employees: department, shift, weekly offs, manager, status.</summary>
    Partial Public Class EmployeeManagement

        ''' <summary>
        ''' Lists the columns in the order and under the aliases of the SELECT in
        ''' GetAttendanceEmployeeDetailsWithFilterExperession, which passes this list to
        ''' EnsureColumns after its query. A column added to or renamed in that SELECT needs the
        ''' same change here.
        ''' </summary>
        Private Const AttendanceEmployeeColumns As String = "EmployeeId,EmployeeCode,EmployeeName,AttendanceLocationId,AttendanceLocation,Department,Designation,DefaultShiftCode," &
            "WeeklyOff1,WeeklyOff2,WeeklyOffDays,AllPunchConsideration,ReportingTo,WorkStatus,OverTimeApplicable"

        ''' <summary>
        ''' Up to count employees whose code or name begins with prefixText, with base location
        ''' LocationId ("0" or "" = any) within UserLocation; columns EmployeeCode, EmployeeName.
        ''' </summary>
        Public Shared Sub SearchEmployee(ByRef dt As DataTable, prefixText As String, count As Integer, LocationId As String, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            Try
                ' Escapes the LIKE wildcards so the prefix matches literally, then appends % to
                ' match anything after it: "A_1" becomes "A\_1%", which finds "A_1" and "A_12" but
                ' not "AB1". The backslash is doubled first, because doubling it last would also
                ' double the backslashes the other two replacements add. A Nothing or blank prefix
                ' gives "%", which matches every code.
                Dim pattern As String = If(prefixText, "").Trim().Replace("\", "\\").Replace("%", "\%").Replace("_", "\_") & "%"
                ' Values bind in @p order. The pattern is @p0 and is tried against both code and
                ' name. LocationId (Nothing becomes "0") and UserLocation are @p1 and @p2 for the
                ' EmployeeFilter text. The row limit is @p3, and a count of 0 or less still asks
                ' for one row.
                DatabaseConnection.Fill(dt, "SELECT e.EmployeeCode, e.EmployeeName FROM employees e LEFT JOIN locations l ON l.Id = e.AttendanceLocationId " &
                    "WHERE (e.EmployeeCode LIKE @p0 OR e.EmployeeName LIKE @p0) AND " & EmployeeFilter(1) & " ORDER BY e.EmployeeCode LIMIT @p3",
                    pattern, If(LocationId, "0"), If(UserLocation, ""), Math.Max(count, 1))
            Catch ex As Exception
                ' On any failure the message goes back through err, and EnsureColumns is still
                ' given the same two column names the query selects.
                err.Message = ex.Message
                EnsureColumns(dt, "EmployeeCode,EmployeeName")
            End Try
        End Sub

        ''' <summary>
        ''' Employees with their attendance details, base location LocationId ("0" = all) within
        ''' UserLocation, WorkStatus Status ("" = all), by EmployeeCode. dv holds the columns even on
        ''' an error.
        ''' </summary>
        Public Shared Sub GetAttendanceEmployeeDetailsWithFilterExperession(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, Status As String, ByRef err As ErrorObj, SortOrder As String)
            ' Created outside the Try so the steps after it always have a table to wrap, even when
            ' Fill throws.
            Dim dt As New DataTable()
            Try
                ' Ids are cast to text and a missing location Code becomes "". The LEFT JOIN keeps
                ' employees whose base location has no row in locations. EmployeeFilter(0) takes
                ' LocationId and UserLocation as @p0 and @p1. Status is @p2, and "" makes its test
                ' true for every row. SortDirection(SortOrder) is appended right after ORDER BY
                ' e.EmployeeCode.
                DatabaseConnection.Fill(dt, "SELECT CAST(e.EmployeeId AS CHAR) AS EmployeeId, e.EmployeeCode, e.EmployeeName, CAST(e.AttendanceLocationId AS CHAR) AS AttendanceLocationId, " &
                    "IFNULL(l.Code, '') AS AttendanceLocation, e.Department, e.Designation, e.DefaultShiftCode, e.WeeklyOff1, e.WeeklyOff2, e.WeeklyOffDays, e.AllPunchConsideration, " &
                    "e.ReportingTo, e.WorkStatus, e.OverTimeApplicable FROM employees e LEFT JOIN locations l ON l.Id = e.AttendanceLocationId " &
                    "WHERE " & EmployeeFilter(0) & " AND (@p2 = '' OR e.WorkStatus = @p2) ORDER BY e.EmployeeCode" & SortDirection(SortOrder),
                    If(LocationId, "0"), If(UserLocation, ""), If(Status, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            ' Runs after success and failure alike, with the full column list of the SELECT.
            EnsureColumns(dt, AttendanceEmployeeColumns)
            ' dv is assigned on every path, replacing whatever view the caller passed in.
            dv = New DataView(dt)
        End Sub

        ''' <summary>
        ''' Adds the employee with its attendance details when EmployeeId is "0" or "", else updates
        ''' the name, code, base location and attendance details (the punch locations stay). A
        ''' non-empty Password is stored encrypted; "" keeps the stored one. FromWebService is not
        ''' used here. CheckOnly validates without saving.
        ''' </summary>
        Public Shared Sub AddUpdateEmployeeForAttendance(Employee As Data.Master.Employee, FromWebService As Boolean, UserLocation As String, UserId As String, ByRef err As ErrorObj, CheckOnly As Boolean)
            Try
                ' The employee imports give the base location by its Code only,
                If Employee.AttendanceLocationId = 0 AndAlso If(Employee.AttendanceLocation, "") <> "" Then Employee.AttendanceLocationId = CInt(If(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", Employee.AttendanceLocation.Trim()), 0))
                ' and the weeks of WeeklyOffDays without the trailing comma the stored form ends with.
                If If(Employee.WeeklyOffDays, "").Trim() <> "" AndAlso Not Employee.WeeklyOffDays.Trim().EndsWith(",") Then Employee.WeeklyOffDays = Employee.WeeklyOffDays.Trim() & ","
                ' An id of 0 means a new employee: it picks the INSERT below and, in the
                ' duplicate-code check, excludes no existing row.
                Dim id As Integer = RecordId(Employee.EmployeeId)
                Dim code As String = If(Employee.EmployeeCode, "").Trim()
                ' Looked up after the Code resolution above, so an unknown import Code (left at id
                ' 0) and an id with no locations row both give Nothing and the location message.
                ' The Code found here is what the permission check matches against UserLocation.
                Dim locationCode As Object = DatabaseConnection.Scalar("SELECT Code FROM locations WHERE Id = @p0", Employee.AttendanceLocationId)
                ' Checks run in this order and only the first failure is reported; a blank code
                ' and blank name together report only the code.
                If code = "" Then
                    err.Message = "Please enter the Employee Code."
                ElseIf If(Employee.EmployeeName, "").Trim() = "" Then
                    err.Message = "Please enter the Employee Name."
                ElseIf locationCode Is Nothing Then
                    err.Message = "Please select the Location."
                ElseIf Not InUserLocations(locationCode.ToString(), UserLocation) Then
                    err.Message = "No Permission."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM employees WHERE EmployeeCode = @p0 AND EmployeeId <> @p1", code, id)) > 0 Then
                    err.Message = "Employee Code " & code & " already exists."
                ElseIf id <> 0 AndAlso CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM employees WHERE EmployeeId = @p0", id)) = 0 Then
                    err.Message = "Employee not found."
                ElseIf If(Employee.DefaultShiftCode, "").Trim() <> "" AndAlso CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM shifttypes WHERE Code = @p0", Employee.DefaultShiftCode.Trim())) = 0 Then
                    err.Message = "Shift Code " & Employee.DefaultShiftCode & " not found."
                ElseIf If(Employee.ReportingTo, "").Trim() <> "" AndAlso (Employee.ReportingTo.Trim() = code OrElse CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM employees WHERE EmployeeCode = @p0", Employee.ReportingTo.Trim())) = 0) Then
                    err.Message = "Reporting To Employee Code " & Employee.ReportingTo & " not found."
                End If
                ' Nothing is saved once any message is set, including one already in err on entry.
                ' CheckOnly stops here after a full validation.
                If err.Message <> "" OrElse CheckOnly Then Exit Sub
                ' An empty password becomes Nothing so the SQL's IFNULL can tell it apart: the
                ' INSERT stores '' and the UPDATE keeps the stored value.
                Dim password As String = If(If(Employee.Password, "") = "", Nothing, EncryptPassword.getEncryptedPassword(Employee.Password))
                ' Array positions are the @p numbers. @p14 (Location) is read only by the INSERT
                ' and @p15 (id) only by the UPDATE's WHERE, so an update leaves Location as
                ' stored.
                Dim values As Object() = {code, Employee.EmployeeName.Trim(), Employee.AttendanceLocationId, If(Employee.Department, ""), If(Employee.Designation, ""),
                    If(Employee.DefaultShiftCode, "").Trim(), If(Employee.ReportingTo, "").Trim(), If(Employee.WeeklyOff1, ""), If(Employee.WeeklyOff2, ""), If(Employee.WeeklyOffDays, ""),
                    If(Employee.AllPunchConsideration, ""), If(Employee.WorkStatus, ""), If(Employee.OverTimeApplicable, ""), password, If(Employee.Location, ""), id}
                If id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO employees (EmployeeCode, EmployeeName, AttendanceLocationId, Department, Designation, DefaultShiftCode, ReportingTo, WeeklyOff1, " &
                        "WeeklyOff2, WeeklyOffDays, AllPunchConsideration, WorkStatus, OverTimeApplicable, Password, Location) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, IFNULL(@p13, ''), @p14)", values)
                Else
                    ' Code, name and base location may all change here, since the code was checked
                    ' unique and the id checked to exist above.
                    DatabaseConnection.Execute("UPDATE employees SET EmployeeCode = @p0, EmployeeName = @p1, AttendanceLocationId = @p2, Department = @p3, Designation = @p4, " &
                        "DefaultShiftCode = @p5, ReportingTo = @p6, WeeklyOff1 = @p7, WeeklyOff2 = @p8, WeeklyOffDays = @p9, AllPunchConsideration = @p10, WorkStatus = @p11, " &
                        "OverTimeApplicable = @p12, Password = IFNULL(@p13, Password) WHERE EmployeeId = @p15", values)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>The code of the employee with this id; "" and a message when there is none.</summary>
        Public Shared Function GetEmployeeCodeById(EmployeeId As String, ByRef err As ErrorObj) As String
            Try
                Dim code As Object = DatabaseConnection.Scalar("SELECT EmployeeCode FROM employees WHERE EmployeeId = @p0", RecordId(EmployeeId))
                ' A Nothing result is taken as no employee with this id.
                If code Is Nothing Then
                    err.Message = "Employee not found."
                    Return ""
                End If
                Return code.ToString()
            Catch ex As Exception
                ' Returns "" on failure as well, so callers tell the cases apart only by
                ' err.Message.
                err.Message = ex.Message
                Return ""
            End Try
        End Function
    End Class
End Namespace
