Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>Self-service: an employee's own leaves and those of the employees who report to it.</summary>
    Partial Public Class LeaveManagement

        Private Const EssLeaveColumns As String = "Id,EmployeeCode,EmployeeName,LeaveTypeId,LeaveType,FromDate,ToDate,Duration,Status,AppliedDate,ApprovedByCode,ApprovedBy,ApprovedDate,Remarks"

        Private Const EssLeaveSelect As String = "SELECT CAST(r.Id AS CHAR) AS Id, r.EmployeeCode, e.EmployeeName, CAST(r.LeaveTypeId AS CHAR) AS LeaveTypeId, IFNULL(t.Code, '') AS LeaveType, " &
            "DATE_FORMAT(r.FromDate, '%Y-%m-%d') AS FromDate, DATE_FORMAT(r.ToDate, '%Y-%m-%d') AS ToDate, r.Duration, r.Status, DATE_FORMAT(r.AppliedDate, '%Y-%m-%d') AS AppliedDate, " &
            "r.ApprovedByCode, IFNULL(a.EmployeeName, '') AS ApprovedBy, IFNULL(DATE_FORMAT(r.ApprovedDate, '%Y-%m-%d'), '') AS ApprovedDate, r.Remarks " &
            "FROM leaves r JOIN employees e ON e.EmployeeCode = r.EmployeeCode LEFT JOIN leavetypes t ON t.Id = r.LeaveTypeId LEFT JOIN employees a ON a.EmployeeCode = r.ApprovedByCode "

        ''' <summary>
        ''' The leaves of the employee EmployeeId beginning in Year with Status ("" = all), by From
        ''' date in SortOrder. Columns as GetLeaveById.
        ''' </summary>
        Public Shared Sub GetEmployeeLeaves(ByRef dt As DataTable, EmployeeId As String, Year As String, Status As String, ByRef err As ErrorObj, SortOrder As String)
            Try
                DatabaseConnection.Fill(dt, EssLeaveSelect & "WHERE e.EmployeeId = @p0 AND YEAR(r.FromDate) = @p1 AND (@p2 = '' OR r.Status = @p2) ORDER BY r.FromDate" & SortDirection(SortOrder) & ", r.Id",
                    RecordId(EmployeeId), If(Year, ""), If(Status, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, EssLeaveColumns)
        End Sub

        ''' <summary>
        ''' The leaves beginning in Year with Status ("" = all) of the employees who report to the
        ''' employee EmployeeId (their ReportingTo is its code), by From date in SortOrder, then code.
        ''' </summary>
        Public Shared Sub GetManagerLeaves(ByRef dt As DataTable, EmployeeId As String, Year As String, Status As String, ByRef err As ErrorObj, SortOrder As String)
            Try
                DatabaseConnection.Fill(dt, EssLeaveSelect & "JOIN employees m ON m.EmployeeCode = e.ReportingTo WHERE m.EmployeeId = @p0 AND YEAR(r.FromDate) = @p1 AND (@p2 = '' OR r.Status = @p2) " &
                    "ORDER BY r.FromDate" & SortDirection(SortOrder) & ", r.EmployeeCode, r.Id", RecordId(EmployeeId), If(Year, ""), If(Status, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, EssLeaveColumns)
        End Sub

        ''' <summary>
        ''' The leave Id: Id, EmployeeCode, EmployeeName, LeaveTypeId, LeaveType (code), FromDate,
        ''' ToDate, AppliedDate, ApprovedDate ("yyyy-MM-dd"; ApprovedDate "" when none), Duration,
        ''' Status, ApprovedByCode, ApprovedBy (name), Remarks. No row when there is none.
        ''' </summary>
        Public Shared Sub GetLeaveById(Id As String, ByRef dt As DataTable, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, EssLeaveSelect & "WHERE r.Id = @p0", RecordId(Id))
                If dt.Rows.Count = 0 Then err.Message = "Leave not found."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, EssLeaveColumns)
        End Sub

        ''' <summary>Saves the leave Id (which must exist) as AddUpdateLeave does: a manager's approval or rejection.</summary>
        Public Shared Sub UpdateLeaveById(Leave As Leave, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            If RecordId(Leave.Id) = 0 Then
                err.Message = "Leave not found."
                Exit Sub
            End If
            AddUpdateLeave(Leave, UserLocation, UserId, err)
        End Sub
    End Class
End Namespace
