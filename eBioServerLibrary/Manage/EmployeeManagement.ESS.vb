Imports eBioServerLibrary.Data.Common

Namespace Manage
    Partial Public Class EmployeeManagement

        ''' <summary>
        ''' The employees who report to the employee EmployeeId (their ReportingTo is its code):
        ''' EmployeeId, EmployeeCode, EmployeeName, by EmployeeCode. dt has the columns even on an error.
        ''' </summary>
        Public Shared Sub GetManagerEmployeeCodes(ByRef dt As DataTable, EmployeeId As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(e.EmployeeId AS CHAR) AS EmployeeId, e.EmployeeCode, e.EmployeeName FROM employees e " &
                    "JOIN employees m ON m.EmployeeCode = e.ReportingTo WHERE m.EmployeeId = @p0 ORDER BY e.EmployeeCode", RecordId(EmployeeId))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "EmployeeId,EmployeeCode,EmployeeName")
        End Sub
    End Class
End Namespace
