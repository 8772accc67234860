Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>Comp Offs of employees (table compoffs).</summary>
    Partial Public Class CompOffManagement

        ''' <summary>
        ''' Comp Offs in Year with Status ("" = all) of employees whose base location is LocationId
        ''' ("0" = all) within UserLocation. Columns Id, EmployeeCode, EmployeeName, Location, Date,
        ''' FDate, Duration, Status, AppliedDate, ApprovedByCode, ApprovedBy, ApprovedDate, Remarks;
        ''' dates "yyyy-MM-dd".
        ''' </summary>
        Public Shared Sub GetCompOffs(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, Year As String, Status As String, ByRef err As ErrorObj, SortOrder As String)
            dv = GetDayRequests("compoffs", LocationId, UserLocation, Year, Status, err, SortOrder)
        End Sub

        ''' <summary>
        ''' Adds the comp-off when Id is "0" or "", else updates it. The employee must exist within
        ''' UserLocation ("" = all), and an approver must be an existing employee.
        ''' AppliedDate "" means today for a new one.
        ''' </summary>
        Public Shared Sub AddUpdateCompOff(CompOff As CompOff, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            Try
                Dim id As Integer = RecordId(CompOff.Id)
                Dim day, approvedDate, appliedDate As Date
                Dim approved As Object = Nothing
                err.Message = CheckEmployee(CompOff.EmployeeCode, UserLocation)
                If err.Message <> "" Then Exit Sub
                If Not TryDate(CompOff.CompOffDate, day) Then
                    err.Message = "Invalid Date " & CompOff.CompOffDate & "."
                ElseIf If(CompOff.ApprovedDate, "") <> "" AndAlso Not TryDate(CompOff.ApprovedDate, approvedDate) Then
                    err.Message = "Invalid Approved Date " & CompOff.ApprovedDate & "."
                Else
                    err.Message = CheckApprover(CompOff.ApprovedByCode)
                End If
                If err.Message <> "" Then Exit Sub
                If If(CompOff.ApprovedDate, "") <> "" Then approved = approvedDate
                Dim applied As Object = If(TryDate(CompOff.AppliedDate, appliedDate), CObj(appliedDate), Nothing)
                If id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO compoffs (EmployeeCode, `Date`, Duration, Status, AppliedDate, ApprovedByCode, ApprovedDate, Remarks) " &
                        "VALUES (@p0, @p1, @p2, @p3, IFNULL(@p4, CURDATE()), @p5, @p6, @p7)", CompOff.EmployeeCode.Trim(), day, If(CompOff.Duration, "").Trim(), If(CompOff.Status, ""),
                        applied, If(CompOff.ApprovedByCode, "").Trim(), approved, If(CompOff.Remarks, ""))
                ElseIf DatabaseConnection.Execute("UPDATE compoffs SET EmployeeCode = @p0, `Date` = @p1, Duration = @p2, Status = @p3, AppliedDate = IFNULL(@p4, AppliedDate), " &
                        "ApprovedByCode = @p5, ApprovedDate = @p6, Remarks = @p7 WHERE Id = @p8", CompOff.EmployeeCode.Trim(), day, If(CompOff.Duration, "").Trim(), If(CompOff.Status, ""),
                        applied, If(CompOff.ApprovedByCode, "").Trim(), approved, If(CompOff.Remarks, ""), id) = 0 Then
                    err.Message = "Comp Off not found."
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        Public Shared Sub DeleteCompOff(Id As Integer, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("DELETE FROM compoffs WHERE Id = @p0", Id) = 0 Then err.Message = "Comp Off not found."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
