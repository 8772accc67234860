Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>Leaves of employees (table leaves).</summary>
    Partial Public Class LeaveManagement

        ''' <summary>
        ''' Leaves beginning in Year with Status ("" = all) of employees whose base location is
        ''' LocationId ("0" = all) within UserLocation. Columns Id, EmployeeCode, EmployeeName,
        ''' Location, LeaveTypeId, LeaveType, FromDate, ToDate, FDate, Duration, Status, AppliedDate,
        ''' ApprovedByCode, ApprovedBy, ApprovedDate, Remarks; dates "yyyy-MM-dd".
        ''' </summary>
        Public Shared Sub GetLeaves(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, Year As String, Status As String, ByRef err As ErrorObj, SortOrder As String)
            Dim dt As New DataTable()
            Try
                ' LocationId and UserLocation fill value positions 0 and 1 for the
                ' EmployeeFilter(0) text, so Year and Status are @p2 and @p3, and inserting a
                ' value would shift them all. A leave counts only in the year it begins: one
                ' starting in December and ending in January is listed under the December year. An
                ' empty Status makes the status test true for every row. FDate repeats FromDate in
                ' the same format.
                DatabaseConnection.Fill(dt, "SELECT CAST(r.Id AS CHAR) AS Id, r.EmployeeCode, e.EmployeeName, IFNULL(l.Code, '') AS Location, CAST(r.LeaveTypeId AS CHAR) AS LeaveTypeId, " &
                    "IFNULL(t.Code, '') AS LeaveType, DATE_FORMAT(r.FromDate, '%Y-%m-%d') AS FromDate, DATE_FORMAT(r.ToDate, '%Y-%m-%d') AS ToDate, DATE_FORMAT(r.FromDate, '%Y-%m-%d') AS FDate, " &
                    "r.Duration, r.Status, DATE_FORMAT(r.AppliedDate, '%Y-%m-%d') AS AppliedDate, r.ApprovedByCode, IFNULL(a.EmployeeName, '') AS ApprovedBy, " &
                    "IFNULL(DATE_FORMAT(r.ApprovedDate, '%Y-%m-%d'), '') AS ApprovedDate, r.Remarks FROM leaves r JOIN employees e ON e.EmployeeCode = r.EmployeeCode " &
                    "LEFT JOIN locations l ON l.Id = e.AttendanceLocationId LEFT JOIN leavetypes t ON t.Id = r.LeaveTypeId LEFT JOIN employees a ON a.EmployeeCode = r.ApprovedByCode " &
                    "WHERE " & EmployeeFilter(0) & " AND YEAR(r.FromDate) = @p2 AND (@p3 = '' OR r.Status = @p3) ORDER BY r.FromDate" & SortDirection(SortOrder) & ", r.EmployeeCode",
                    If(LocationId, "0"), If(UserLocation, ""), If(Year, ""), If(Status, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            ' This runs after the Try whether or not the query failed, so callers that bind to
            ' these column names get them even when err carries a message.
            EnsureColumns(dt, "Id,EmployeeCode,EmployeeName,Location,LeaveTypeId,LeaveType,FromDate,ToDate,FDate,Duration,Status,AppliedDate,ApprovedByCode,ApprovedBy,ApprovedDate,Remarks")
            dv = New DataView(dt)
        End Sub

        ''' <summary>
        ''' Adds the leave when Id is "0" or "", else updates it. The employee must exist within
        ''' UserLocation ("" = all), the To date must not come before the From date, and an approver
        ''' must be an existing employee. AppliedDate "" means today for a new leave.
        ''' </summary>
        Public Shared Sub AddUpdateLeave(Leave As Leave, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            Try
                ' An Id that RecordId turns into 0 selects the INSERT below; any other value
                ' selects the UPDATE of that row.
                Dim id As Integer = RecordId(Leave.Id)
                Dim fromDate, toDate, approvedDate, appliedDate As Date
                Dim approved As Object = Nothing
                ' The employee check comes first and ends the call on its own message, before any
                ' date is parsed.
                err.Message = CheckEmployee(Leave.EmployeeCode, UserLocation)
                If err.Message <> "" Then Exit Sub
                ' Each branch is reached only when the earlier ones passed, so only the first
                ' failure is reported. From equal to To passes; a To before the From fails. An
                ' empty ApprovedDate skips its parse, but a non-empty one must be a valid date.
                If Not TryDate(Leave.FromDate, fromDate) Then
                    err.Message = "Invalid From Date " & Leave.FromDate & "."
                ElseIf Not TryDate(Leave.ToDate, toDate) Then
                    err.Message = "Invalid To Date " & Leave.ToDate & "."
                ElseIf toDate < fromDate Then
                    err.Message = "To Date must not be before From Date."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM leavetypes WHERE Id = @p0", RecordId(Leave.LeaveTypeId))) = 0 Then
                    err.Message = "Please select the Leave Type."
                ElseIf If(Leave.ApprovedDate, "") <> "" AndAlso Not TryDate(Leave.ApprovedDate, approvedDate) Then
                    err.Message = "Invalid Approved Date " & Leave.ApprovedDate & "."
                Else
                    ' The approver is checked only when every other field passed, and its result
                    ' becomes the message.
                    err.Message = CheckApprover(Leave.ApprovedByCode)
                End If
                If err.Message <> "" Then Exit Sub
                If If(Leave.ApprovedDate, "") <> "" Then approved = approvedDate
                ' When AppliedDate does not parse, applied stays Nothing. The INSERT's IFNULL then
                ' stores the current date, and the UPDATE's IFNULL keeps the date already stored.
                Dim applied As Object = If(TryDate(Leave.AppliedDate, appliedDate), CObj(appliedDate), Nothing)
                If id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO leaves (EmployeeCode, LeaveTypeId, FromDate, ToDate, Duration, Status, AppliedDate, ApprovedByCode, ApprovedDate, Remarks) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, IFNULL(@p6, CURDATE()), @p7, @p8, @p9)", Leave.EmployeeCode.Trim(), RecordId(Leave.LeaveTypeId), fromDate, toDate,
                        If(Leave.Duration, ""), If(Leave.Status, ""), applied, If(Leave.ApprovedByCode, "").Trim(), approved, If(Leave.Remarks, ""))
                ElseIf DatabaseConnection.Execute("UPDATE leaves SET EmployeeCode = @p0, LeaveTypeId = @p1, FromDate = @p2, ToDate = @p3, Duration = @p4, Status = @p5, " &
                        "AppliedDate = IFNULL(@p6, AppliedDate), ApprovedByCode = @p7, ApprovedDate = @p8, Remarks = @p9 WHERE Id = @p10", Leave.EmployeeCode.Trim(), RecordId(Leave.LeaveTypeId),
                        fromDate, toDate, If(Leave.Duration, ""), If(Leave.Status, ""), applied, If(Leave.ApprovedByCode, "").Trim(), approved, If(Leave.Remarks, ""), id) = 0 Then
                    ' The UPDATE returns how many rows it changed, and zero is treated as no leave
                    ' with that Id.
                    err.Message = "Leave not found."
                End If
            Catch ex As Exception
                ' An exception from any query or conversion replaces whatever message was set
                ' before.
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Deletes the leave by its numeric Id. Zero deleted rows is reported as not found, not as
        ''' an exception.
        ''' </summary>
        Public Shared Sub DeleteLeave(Id As Integer, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("DELETE FROM leaves WHERE Id = @p0", Id) = 0 Then err.Message = "Leave not found."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
