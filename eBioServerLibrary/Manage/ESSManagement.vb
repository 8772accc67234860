Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>
    ''' Employee self-service sign-in and password. An employee signs in with the EmployeeCode and the
    ''' Password stored for it (EncryptPassword.getEncryptedPassword form; "" = none set, no sign-in).
    ''' </summary>
    Public Class ESSManagement

        ''' <summary>
        ''' "" when an employee has this code and this stored password, and then its EmployeeId,
        ''' EmployeeName and base location (AttendanceLocationId); else the message.
        ''' </summary>
        Public Shared Function GetLoginDetails(EmployeeCode As String, Password As String, ByRef EmployeeId As String, ByRef EmployeeName As String, ByRef EmployeeLocationId As String) As String
            Try
                Dim dt As New DataTable()
                DatabaseConnection.Fill(dt, "SELECT CAST(EmployeeId AS CHAR) AS EmployeeId, EmployeeName, CAST(AttendanceLocationId AS CHAR) AS AttendanceLocationId FROM employees " &
                    "WHERE EmployeeCode = @p0 AND Password <> '' AND Password = @p1", If(EmployeeCode, "").Trim(), If(Password, ""))
                If dt.Rows.Count = 0 Then Return "Invalid Employee Code or Password."
                EmployeeId = dt.Rows(0)("EmployeeId").ToString()
                EmployeeName = dt.Rows(0)("EmployeeName").ToString()
                EmployeeLocationId = dt.Rows(0)("AttendanceLocationId").ToString()
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>True when Password is the stored password of the employee.</summary>
        Public Shared Function IsCorrectPassword(EmployeeId As String, Password As String, ByRef err As ErrorObj) As Boolean
            Try
                Return CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM employees WHERE EmployeeId = @p0 AND Password <> '' AND Password = @p1", RecordId(EmployeeId), If(Password, ""))) > 0
            Catch ex As Exception
                err.Message = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>Stores Password (already encrypted) as the employee's password.</summary>
        Public Shared Sub ChangePassword(EmployeeId As String, Password As String, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("UPDATE employees SET Password = @p0 WHERE EmployeeId = @p1", If(Password, ""), RecordId(EmployeeId)) = 0 Then err.Message = "Employee not found."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
