Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Employees as the payroll exports list them.</summary>
    Partial Public Class EmployeeManagement

        ''' <summary>
        ''' Employees with code EmployeeCode ("" = all) and base location LocationId ("0" = all)
        ''' within UserLocation, by EmployeeCode in SortOrder: EmployeeId, EmployeeCode, EmployeeName,
        ''' Department, Designation, AttendanceLocation, all text. dt has the columns even on an error.
        ''' </summary>
        Public Shared Sub GetAttendanceEmployees(ByRef dt As DataTable, EmployeeCode As String, LocationId As String, UserLocation As String, UserId As String, ByRef err As ErrorObj, SortOrder As String)
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(e.EmployeeId AS CHAR) AS EmployeeId, e.EmployeeCode, e.EmployeeName, e.Department, e.Designation, IFNULL(l.Code, '') AS AttendanceLocation " &
                    "FROM employees e LEFT JOIN locations l ON l.Id = e.AttendanceLocationId WHERE (@p0 = '' OR e.EmployeeCode = @p0) AND " & EmployeeFilter(1) &
                    " ORDER BY e.EmployeeCode" & SortDirection(SortOrder), If(EmployeeCode, "").Trim(), If(LocationId, "0"), If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "EmployeeId,EmployeeCode,EmployeeName,Department,Designation,AttendanceLocation")
        End Sub
    End Class
End Namespace
