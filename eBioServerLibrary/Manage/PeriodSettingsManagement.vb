Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>The three periods of the period-wise report (table periodsettings, PeriodNo 1..3).</summary>
    Partial Public Class PeriodSettingsManagement

        ''' <summary>Fills PeriodSettings in place from the stored periods.</summary>
        Public Shared Sub GetPeriodSettings(PeriodSettings As PeriodSettings, ByRef err As ErrorObj)
            ' Reads fill PeriodSettings in place. An exception only sets err.Message, so
            ' properties already set by earlier rows keep their new values.
            Try
                Dim dt As New DataTable()
                ' Only PeriodNo 1 to 3 are read. A period with no stored row keeps whatever its
                ' properties held before the call.
                DatabaseConnection.Fill(dt, "SELECT PeriodNo, Name, BeginTime, EndTime, Duration, Status FROM periodsettings WHERE PeriodNo BETWEEN 1 AND 3")
                For Each row As DataRow In dt.Rows
                    Dim n As String = row("PeriodNo").ToString()
                    For Each field As String In {"Name", "BeginTime", "EndTime", "Duration", "Status"}
                        ' The property name is built from the row, for example PeriodNo 2 and
                        ' field "BeginTime" give Period2BeginTime. Every value is stored as text
                        ' through ToString.
                        GetType(PeriodSettings).GetProperty("Period" & n & field).SetValue(PeriodSettings, row(field).ToString())
                    Next
                Next
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Stores the three periods; an enabled period (Status "1") needs a name and "HH:mm" times and duration.</summary>
        Public Shared Sub SavePeriodSettings(PeriodSettings As PeriodSettings, ByRef err As ErrorObj)
            Try
                ' Reads a property by the same naming rule. Convert.ToString turns Nothing into
                ' "", so a missing value compares as empty after Trim.
                Dim value = Function(n As Integer, field As String) Convert.ToString(GetType(PeriodSettings).GetProperty("Period" & n & field).GetValue(PeriodSettings)).Trim()
                For n As Integer = 1 To 3
                    ' Only enabled periods are validated. Disabled ones are still written by the
                    ' second loop, with Status "0".
                    If value(n, "Status") <> "1" Then Continue For
                    If value(n, "Name") = "" Then
                        err.Message = "Please enter the name of Period " & n & "."
                    ElseIf Not IsTime(value(n, "BeginTime")) OrElse Not IsTime(value(n, "EndTime")) OrElse Not IsTime(value(n, "Duration")) Then
                        err.Message = "Invalid Begin Time, End Time or Duration of Period " & n & " (HH:mm)."
                    End If
                    ' All three periods are checked before any write, so a validation failure
                    ' leaves the stored periods untouched.
                    If err.Message <> "" Then Exit Sub
                Next
                For n As Integer = 1 To 3
                    ' The upsert is keyed by PeriodNo. Status is normalised, so anything other
                    ' than "1" is stored as "0". Each period is a separate statement, so an
                    ' exception on period 2 leaves period 1 already written.
                    DatabaseConnection.Execute("INSERT INTO periodsettings (PeriodNo, Name, BeginTime, EndTime, Duration, Status) VALUES (@p0, @p1, @p2, @p3, @p4, @p5) " &
                        "ON DUPLICATE KEY UPDATE Name = @p1, BeginTime = @p2, EndTime = @p3, Duration = @p4, Status = @p5",
                        n, value(n, "Name"), value(n, "BeginTime"), value(n, "EndTime"), value(n, "Duration"), If(value(n, "Status") = "1", "1", "0"))
                Next
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
