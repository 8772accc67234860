Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>Self-service: an employee's own comp-offs and those of the employees who report to it.</summary>
    Partial Public Class CompOffManagement

        Private Const EssCompOffColumns As String = "Id,EmployeeCode,EmployeeName,Date,Duration,Status,AppliedDate,ApprovedByCode,ApprovedBy,ApprovedDate,Remarks"

        Private Const EssCompOffSelect As String = "SELECT CAST(r.Id AS CHAR) AS Id, r.EmployeeCode, e.EmployeeName, DATE_FORMAT(r.`Date`, '%Y-%m-%d') AS `Date`, r.Duration, r.Status, " &
            "DATE_FORMAT(r.AppliedDate, '%Y-%m-%d') AS AppliedDate, r.ApprovedByCode, IFNULL(a.EmployeeName, '') AS ApprovedBy, IFNULL(DATE_FORMAT(r.ApprovedDate, '%Y-%m-%d'), '') AS ApprovedDate, " &
            "r.Remarks FROM compoffs r JOIN employees e ON e.EmployeeCode = r.EmployeeCode LEFT JOIN employees a ON a.EmployeeCode = r.ApprovedByCode "

        ''' <summary>
        ''' The comp-offs of the employee EmployeeId in Year with Status ("" = all), by date in
        ''' SortOrder. Columns as GetCompOffById.
        ''' </summary>
        Public Shared Sub GetEmployeeCompOffs(ByRef dt As DataTable, EmployeeId As String, Year As String, Status As String, ByRef err As ErrorObj, SortOrder As String)
            Try
                DatabaseConnection.Fill(dt, EssCompOffSelect & "WHERE e.EmployeeId = @p0 AND YEAR(r.`Date`) = @p1 AND (@p2 = '' OR r.Status = @p2) ORDER BY r.`Date`" & SortDirection(SortOrder) & ", r.Id",
                    RecordId(EmployeeId), If(Year, ""), If(Status, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, EssCompOffColumns)
        End Sub

        ''' <summary>
        ''' The comp-offs in Year with Status ("" = all) of the employees who report to the employee
        ''' EmployeeId (their ReportingTo is its code), by date in SortOrder, then code.
        ''' </summary>
        Public Shared Sub GetManagerCompOffs(ByRef dt As DataTable, EmployeeId As String, Year As String, Status As String, ByRef err As ErrorObj, SortOrder As String)
            Try
                DatabaseConnection.Fill(dt, EssCompOffSelect & "JOIN employees m ON m.EmployeeCode = e.ReportingTo WHERE m.EmployeeId = @p0 AND YEAR(r.`Date`) = @p1 AND (@p2 = '' OR r.Status = @p2) " &
                    "ORDER BY r.`Date`" & SortDirection(SortOrder) & ", r.EmployeeCode, r.Id", RecordId(EmployeeId), If(Year, ""), If(Status, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, EssCompOffColumns)
        End Sub

        ''' <summary>
        ''' The Comp Off Id: Id, EmployeeCode, EmployeeName, Date, AppliedDate, ApprovedDate
        ''' ("yyyy-MM-dd"; ApprovedDate "" when none), Duration, Status, ApprovedByCode, ApprovedBy
        ''' (name), Remarks. No row when there is none.
        ''' </summary>
        Public Shared Sub GetCompOffById(Id As String, ByRef dt As DataTable, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, EssCompOffSelect & "WHERE r.Id = @p0", RecordId(Id))
                If dt.Rows.Count = 0 Then err.Message = "Comp Off not found."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, EssCompOffColumns)
        End Sub

        ''' <summary>Saves the comp-off Id (which must exist) as AddUpdateCompOff does: a manager's approval or rejection.</summary>
        Public Shared Sub UpdateCompOffById(CompOff As CompOff, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            If RecordId(CompOff.Id) = 0 Then
                err.Message = "Comp Off not found."
                Exit Sub
            End If
            AddUpdateCompOff(CompOff, UserLocation, UserId, err)
        End Sub
    End Class
End Namespace
