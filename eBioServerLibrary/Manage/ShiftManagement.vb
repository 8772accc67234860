Imports System.Reflection
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>The monthly shift schedule (table shiftschedule: one row per employee and day with a shift code).</summary>
    Partial Public Class ShiftManagement

        ''' <summary>
        ''' One row per employee with base location LocationId ("0" = all) within UserLocation:
        ''' EmployeeId, EmployeeCode, EmployeeName, Location, DefaultShiftCode and Day1..Day31, the
        ''' shift code of each day of Month ("01".."12") of Year ("" = none set), by EmployeeCode.
        ''' </summary>
        Public Shared Sub GetShiftSchedule(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, Month As String, Year As String, ByRef err As ErrorObj, SortOrder As String)
            ' dt is declared outside the Try so the EnsureColumns call below can still give dv the
            ' expected columns after a failed query.
            Dim dt As New DataTable()
            Try
                ' CInt throws on an empty or non-numeric Year or Month. The exception is caught
                ' below, and the view is left with only its columns and no rows.
                Dim first As New Date(CInt(Year), CInt(Month), 1)
                Dim days As New Text.StringBuilder()
                For d As Integer = 1 To 31
                    ' Pivots the month into 31 columns. Each DayN takes the MAX shift code whose
                    ' date falls on that day. In a 30-day month Day31 is always "", because the
                    ' join only admits dates up to the month's last day.
                    days.Append(", IFNULL(MAX(CASE WHEN DAY(s.ShiftDate) = " & d & " THEN s.ShiftCode END), '') AS Day" & d)
                Next
                ' The date range sits in the LEFT JOIN's ON clause rather than in WHERE, so
                ' employees with nothing scheduled still get a row with every day "". @p2 and @p3
                ' are the first and last day of the month. The first two values fill the filter's
                ' placeholders. SortDirection only changes the EmployeeCode order.
                DatabaseConnection.Fill(dt, "SELECT CAST(e.EmployeeId AS CHAR) AS EmployeeId, e.EmployeeCode, e.EmployeeName, IFNULL(l.Code, '') AS Location, e.DefaultShiftCode" & days.ToString() &
                    " FROM employees e LEFT JOIN locations l ON l.Id = e.AttendanceLocationId LEFT JOIN shiftschedule s ON s.EmployeeId = e.EmployeeId AND s.ShiftDate BETWEEN @p2 AND @p3 " &
                    "WHERE " & EmployeeFilter(0) & " GROUP BY e.EmployeeId, e.EmployeeCode, e.EmployeeName, l.Code, e.DefaultShiftCode ORDER BY e.EmployeeCode" & SortDirection(SortOrder),
                    If(LocationId, "0"), If(UserLocation, ""), first, first.AddMonths(1).AddDays(-1))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            ' The names match the query's aliases, including Day1 to Day31.
            EnsureColumns(dt, "EmployeeId,EmployeeCode,EmployeeName,Location,DefaultShiftCode," & String.Join(",", Enumerable.Range(1, 31).Select(Function(d) "Day" & d)))
            dv = New DataView(dt)
        End Sub

        ''' <summary>
        ''' Sets the shift codes of one employee (EmployeeId, or EmployeeCode when EmployeeId is "")
        ''' for the month of ShiftDate ("yyyy-MM-01"): DayN holds a shift type code, "" for the
        ''' default shift; days past the month's end are ignored. CheckOnly validates without saving.
        ''' </summary>
        Public Shared Sub UpdateShiftSchedule(Schedule As ShiftSchedule, ByRef err As ErrorObj, CheckOnly As Boolean)
            ' Checks run in a fixed order: employee, month, then each day's code. The first
            ' failure sets err.Message and stops before anything is written.
            Try
                Dim first As Date
                Dim employeeId As Object
                ' A non-empty EmployeeId takes precedence. EmployeeCode is used only when
                ' EmployeeId is blank.
                If If(Schedule.EmployeeId, "").Trim() <> "" Then
                    employeeId = DatabaseConnection.Scalar("SELECT EmployeeId FROM employees WHERE EmployeeId = @p0", RecordId(Schedule.EmployeeId))
                Else
                    employeeId = DatabaseConnection.Scalar("SELECT EmployeeId FROM employees WHERE EmployeeCode = @p0", If(Schedule.EmployeeCode, "").Trim())
                End If
                ' A lookup that yields Nothing means no employee matched.
                If employeeId Is Nothing Then
                    err.Message = "Employee " & If(Schedule.EmployeeCode, "") & " not found."
                    Exit Sub
                End If
                If Not TryDate(Schedule.ShiftDate, first) Then
                    err.Message = "Invalid Month " & Schedule.ShiftDate & "."
                    Exit Sub
                End If
                ' Snaps to the 1st of the month, so any valid date within the month selects the
                ' same month.
                first = New Date(first.Year, first.Month, 1)
                Dim codes As New Dictionary(Of Integer, String)
                ' Only days up to the month's length are read, so Day31 of a 30-day month is
                ' ignored. A blank code is skipped and gets no row, which leaves that day on the
                ' default shift.
                For d As Integer = 1 To Date.DaysInMonth(first.Year, first.Month)
                    Dim code As String = Convert.ToString(GetType(ShiftSchedule).GetProperty("Day" & d).GetValue(Schedule)).Trim()
                    If code = "" Then Continue For
                    ' Every non-blank code must exist in shifttypes. The first unknown code aborts
                    ' the whole update.
                    If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM shifttypes WHERE Code = @p0", code)) = 0 Then
                        err.Message = "Invalid Shift Code " & code & " on day " & d & "."
                        Exit Sub
                    End If
                    codes(d) = code
                Next
                ' With CheckOnly the full validation has already run, so the caller learns about
                ' any error without changing data.
                If CheckOnly Then Exit Sub
                ' The month is replaced as a whole: all its rows are deleted, then only the
                ' non-blank days are inserted. A day cleared to "" therefore loses its stored row.
                Using con = DatabaseConnection.GetConnection(), tr = con.BeginTransaction()
                    Using del As New MySqlConnector.MySqlCommand("DELETE FROM shiftschedule WHERE EmployeeId = @e AND ShiftDate BETWEEN @f AND @l", con, tr)
                        del.Parameters.AddWithValue("@e", employeeId)
                        del.Parameters.AddWithValue("@f", first)
                        del.Parameters.AddWithValue("@l", first.AddMonths(1).AddDays(-1))
                        del.ExecuteNonQuery()
                    End Using
                    For Each pair In codes
                        Using ins As New MySqlConnector.MySqlCommand("INSERT INTO shiftschedule (EmployeeId, ShiftDate, ShiftCode) VALUES (@e, @d, @c)", con, tr)
                            ins.Parameters.AddWithValue("@e", employeeId)
                            ' Day key d maps to first plus d-1 days; for example, key 15 gives the
                            ' 15th of the month.
                            ins.Parameters.AddWithValue("@d", first.AddDays(pair.Key - 1))
                            ins.Parameters.AddWithValue("@c", pair.Value)
                            ins.ExecuteNonQuery()
                        End Using
                    Next
                    ' Leaving the Using block without Commit, as when an insert throws, disposes
                    ' the transaction uncommitted. The delete and any earlier inserts are then not
                    ' kept.
                    tr.Commit()
                End Using
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
