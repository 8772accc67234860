Imports eBioServerLibrary.Data.Common

Namespace Manage
    Partial Public Class DeviceManagement

        ''' <summary>
        ''' The punches of the employee EmployeeId from FromDate up to (not including) ToDate, by
        ''' time, with the device, its location and direction and the verification type.
        ''' AttendanceOnly limits them to attendance devices, the punches the attendance counts.
        ''' </summary>
        Public Shared Sub GetEmployeeDeviceLogs(ByRef dt As DataTable, EmployeeId As String, AttendanceOnly As Boolean, FromDate As String, ToDate As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT " & LogColumns & "WHERE e.EmployeeId = @p0 AND l.LogDate >= @p1 AND l.LogDate < @p2 AND (@p3 = 0 OR d.IsAttendanceDevice = '1') " &
                    "ORDER BY l.LogDate", RecordId(EmployeeId), CDate(FromDate), CDate(ToDate), If(AttendanceOnly, 1, 0))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
