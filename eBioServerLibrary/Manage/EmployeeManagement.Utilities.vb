Imports System.Globalization
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>Employee members of the Utilities import and export pages: leave limits and access checks.</summary>
    Partial Public Class EmployeeManagement

        ''' <summary>
        ''' The days of the leave type the employee is allowed in the year, written as the leave-limit
        ''' import reads it back ("12", "2.5"); "0" when none is set.
        ''' </summary>
        Public Shared Function GetEmployeeLeaveLimit(EmployeeId As Object, LeaveTypeId As Object, Year As String, ByRef err As ErrorObj) As String
            Try
                Dim limit As Object = DatabaseConnection.Scalar("SELECT AllowedLimit FROM employeeleavelimits WHERE EmployeeId = @p0 AND LeaveTypeId = @p1 AND `Year` = @p2",
                    RecordId(EmployeeId), RecordId(LeaveTypeId), RecordId(Year))
                If limit Is Nothing Then Return "0"
                Return CDec(limit).ToString("0.#", CultureInfo.InvariantCulture)
            Catch ex As Exception
                err.Message = ex.Message
                Return "0"
            End Try
        End Function

        ''' <summary>Sets the days of one leave type an employee is allowed in one year.</summary>
        Public Shared Sub UpdateEmployeeLeaveLimit(Limit As EmployeeLeaveLimit, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Execute("INSERT INTO employeeleavelimits (EmployeeId, LeaveTypeId, `Year`, AllowedLimit) VALUES (@p0, @p1, @p2, @p3) " &
                    "ON DUPLICATE KEY UPDATE AllowedLimit = @p3", RecordId(Limit.EmployeeId), RecordId(Limit.LeaveTypeId), RecordId(Limit.Year),
                    Decimal.Parse(Limit.AllowedLimit, CultureInfo.InvariantCulture))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>True when an employee with this code exists and has a base location within UserLocation (comma list of Codes, "" = all).</summary>
        Public Shared Function IsEmployeeAccessible(EmployeeCode As String, UserLocation As String, UserId As String, ByRef err As ErrorObj) As Boolean
            Try
                Return CheckEmployee(EmployeeCode, UserLocation) = ""
            Catch ex As Exception
                err.Message = ex.Message
                Return False
            End Try
        End Function
    End Class
End Namespace
