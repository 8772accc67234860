Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Device members the SOAP web service calls: lookups, log lists, the command queue, time periods.</summary>
    Partial Public Class DeviceManagement

        ''' <summary>The DeviceId of the serial number as text, "" when no device has it.</summary>
        Public Shared Function GetDeviceIdBySerialNumber(SerialNumber As String, ByRef err As ErrorObj) As String
            Try
                Dim id As Object = DatabaseConnection.Scalar("SELECT DeviceId FROM devices WHERE SerialNumber = @p0", If(SerialNumber, ""))
                If id Is Nothing Then Return ""
                Return id.ToString()
            Catch ex As Exception
                err.Message = ex.Message
                Return ""
            End Try
        End Function

        ''' <summary>The device's last ping as "yyyy-MM-dd HH:mm:ss", "" when it never pinged or is unknown.</summary>
        Public Shared Function GetDeviceLastPing(DeviceId As String) As String
            Try
                Dim lastPing As Object = DatabaseConnection.Scalar("SELECT LastPing FROM devices WHERE DeviceId = @p0", DeviceId)
                If lastPing Is Nothing Then Return ""
                Return CDate(lastPing).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Up to LogCount punches from DeviceLogId LogId on, by DeviceLogId, at a location ("0" = all)
        ''' and within the user's locations (comma list of Codes, "" = all).
        ''' </summary>
        Public Shared Sub GetDeviceLogsByLogId(ByRef dt As DataTable, LocationId As String, UserLocation As String, UserId As String, LogId As String, LogCount As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT " & LogColumns & "WHERE l.DeviceLogId >= @p0 AND (@p1 = '0' OR d.LocationId = @p1) AND (@p2 = '' OR FIND_IN_SET(loc.Code, @p2)) " &
                    "ORDER BY l.DeviceLogId LIMIT @p3", CLng(LogId), LocationId, If(UserLocation, ""), CInt(LogCount))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Punches from FromDate up to (not including) ToDate that were not allowed: by a code no
        ''' employee has, or at a device whose location is not among the employee's locations.
        ''' </summary>
        Public Shared Sub GetDeviceIllegalLogs(ByRef dt As DataTable, LocationId As String, UserLocation As String, UserId As String, FromDate As String, ToDate As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT " & LogColumns & "WHERE l.LogDate >= @p0 AND l.LogDate < @p1 AND (@p2 = '0' OR d.LocationId = @p2) AND (@p3 = '' OR FIND_IN_SET(loc.Code, @p3)) " &
                    "AND (e.EmployeeId IS NULL OR (e.Location <> '' AND NOT FIND_IN_SET(IFNULL(loc.Code, ''), REPLACE(e.Location, ', ', ',')))) ORDER BY l.LogDate",
                    CDate(FromDate), CDate(ToDate), LocationId, If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Queues a command for the device. CreatedOn ("yyyy-MM-dd HH:mm") is when it was queued;
        ''' ExecutedOn ("2000-01-01" = not yet) becomes the time the device reports its result.
        ''' err.Message is cleared first: the device list passes one ErrorObj for device after device.
        ''' </summary>
        Public Shared Sub AddDeviceCommand(DeviceId As String, Command As Data.Master.DeviceCommand, CreatedOn As String, ExecutedOn As String, ByRef err As ErrorObj)
            err.Message = ""
            Try
                If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM devices WHERE DeviceId = @p0", DeviceId)) = 0 Then
                    err.Message = "Device not found."
                    Exit Sub
                End If
                DatabaseConnection.Execute("INSERT INTO devicecommands (DeviceId, Title, DeviceCommand, Type, CreatedDate, ExecutionDate) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                    CInt(DeviceId), Command.Title, Command.DeviceCommand, Command.Type, CDate(CreatedOn), CDate(ExecutedOn))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Adds the device's time period TimePeriodId, or updates it when the device has it (or Id names it).</summary>
        Public Shared Sub AddUpdateDeviceTimePeriod(TimePeriod As Data.Master.DeviceTimePeriod, ByRef err As ErrorObj)
            Try
                If TimePeriod.TimePeriodId < 1 OrElse TimePeriod.TimePeriodId > 50 Then
                    err.Message = "Time Period shall be 1-50."
                    Exit Sub
                End If
                If TimePeriod.Id <> 0 Then
                    DatabaseConnection.Execute("UPDATE devicetimeperiods SET DeviceId = @p0, TimePeriodId = @p1, Name = @p2, Sunday = @p3, Monday = @p4, Tuesday = @p5, " &
                        "Wednesday = @p6, Thursday = @p7, Friday = @p8, Saturday = @p9 WHERE Id = @p10", TimePeriod.DeviceId, TimePeriod.TimePeriodId, TimePeriod.Name,
                        TimePeriod.Sunday, TimePeriod.Monday, TimePeriod.Tuesday, TimePeriod.Wednesday, TimePeriod.Thursday, TimePeriod.Friday, TimePeriod.Saturday, TimePeriod.Id)
                Else
                    DatabaseConnection.Execute("INSERT INTO devicetimeperiods (DeviceId, TimePeriodId, Name, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9) ON DUPLICATE KEY UPDATE Name = @p2, Sunday = @p3, Monday = @p4, Tuesday = @p5, " &
                        "Wednesday = @p6, Thursday = @p7, Friday = @p8, Saturday = @p9", TimePeriod.DeviceId, TimePeriod.TimePeriodId, TimePeriod.Name,
                        TimePeriod.Sunday, TimePeriod.Monday, TimePeriod.Tuesday, TimePeriod.Wednesday, TimePeriod.Thursday, TimePeriod.Friday, TimePeriod.Saturday)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
