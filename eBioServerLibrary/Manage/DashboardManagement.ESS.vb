Imports eBioServerLibrary.Data.Common

Namespace Manage
    Partial Public Class DashboardManagement

        ''' <summary>
        ''' The pending leaves (by From date), out-duties and comp-offs (by date) in Year of the
        ''' employees who report to the employee EmployeeId (their ReportingTo is its code).
        ''' </summary>
        Public Shared Sub GetManagerPendingApprovals(Year As Integer, EmployeeId As String, ByRef Leaves As Integer, ByRef OutDuties As Integer, ByRef CompOffs As Integer, ByRef err As ErrorObj)
            Try
                Dim team As String = "JOIN employees e ON e.EmployeeCode = r.EmployeeCode JOIN employees m ON m.EmployeeCode = e.ReportingTo WHERE m.EmployeeId = @p0 AND r.Status = 'Pending' AND "
                Dim id As Integer = RecordId(EmployeeId)
                Leaves = CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM leaves r " & team & "YEAR(r.FromDate) = @p1", id, Year))
                OutDuties = CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM outduties r " & team & "YEAR(r.`Date`) = @p1", id, Year))
                CompOffs = CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM compoffs r " & team & "YEAR(r.`Date`) = @p1", id, Year))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
