Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>Out Dutys of employees (table outduties).</summary>
    Partial Public Class OutDutyManagement

        ''' <summary>
        ''' Out Dutys in Year with Status ("" = all) of employees whose base location is LocationId
        ''' ("0" = all) within UserLocation. Columns Id, EmployeeCode, EmployeeName, Location, Date,
        ''' FDate, Duration, Status, AppliedDate, ApprovedByCode, ApprovedBy, ApprovedDate, Remarks;
        ''' dates "yyyy-MM-dd".
        ''' </summary>
        Public Shared Sub GetOutDuties(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, Year As String, Status As String, ByRef err As ErrorObj, SortOrder As String)
            dv = GetDayRequests("outduties", LocationId, UserLocation, Year, Status, err, SortOrder)
        End Sub

        ''' <summary>
        ''' Adds the out-duty when Id is "0" or "", else updates it. The employee must exist within
        ''' UserLocation ("" = all), the duration must be given, and an approver must be an existing employee.
        ''' AppliedDate "" means today for a new one.
        ''' </summary>
        Public Shared Sub AddUpdateOutDuty(OutDuty As OutDuty, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            Try
                Dim id As Integer = RecordId(OutDuty.Id)
                Dim day, approvedDate, appliedDate As Date
                Dim approved As Object = Nothing
                err.Message = CheckEmployee(OutDuty.EmployeeCode, UserLocation)
                If err.Message <> "" Then Exit Sub
                If Not TryDate(OutDuty.OutDutyDate, day) Then
                    err.Message = "Invalid Date " & OutDuty.OutDutyDate & "."
                ElseIf If(OutDuty.Duration, "").Trim() = "" Then
                    err.Message = "Please enter the Duration."
                ElseIf If(OutDuty.ApprovedDate, "") <> "" AndAlso Not TryDate(OutDuty.ApprovedDate, approvedDate) Then
                    err.Message = "Invalid Approved Date " & OutDuty.ApprovedDate & "."
                Else
                    err.Message = CheckApprover(OutDuty.ApprovedByCode)
                End If
                If err.Message <> "" Then Exit Sub
                If If(OutDuty.ApprovedDate, "") <> "" Then approved = approvedDate
                Dim applied As Object = If(TryDate(OutDuty.AppliedDate, appliedDate), CObj(appliedDate), Nothing)
                If id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO outduties (EmployeeCode, `Date`, Duration, Status, AppliedDate, ApprovedByCode, ApprovedDate, Remarks) " &
                        "VALUES (@p0, @p1, @p2, @p3, IFNULL(@p4, CURDATE()), @p5, @p6, @p7)", OutDuty.EmployeeCode.Trim(), day, If(OutDuty.Duration, "").Trim(), If(OutDuty.Status, ""),
                        applied, If(OutDuty.ApprovedByCode, "").Trim(), approved, If(OutDuty.Remarks, ""))
                ElseIf DatabaseConnection.Execute("UPDATE outduties SET EmployeeCode = @p0, `Date` = @p1, Duration = @p2, Status = @p3, AppliedDate = IFNULL(@p4, AppliedDate), " &
                        "ApprovedByCode = @p5, ApprovedDate = @p6, Remarks = @p7 WHERE Id = @p8", OutDuty.EmployeeCode.Trim(), day, If(OutDuty.Duration, "").Trim(), If(OutDuty.Status, ""),
                        applied, If(OutDuty.ApprovedByCode, "").Trim(), approved, If(OutDuty.Remarks, ""), id) = 0 Then
                    err.Message = "Out Duty not found."
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        Public Shared Sub DeleteOutDuty(Id As Integer, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("DELETE FROM outduties WHERE Id = @p0", Id) = 0 Then err.Message = "Out Duty not found."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
