Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Devices and their punch logs.</summary>
    Public Class DeviceManagement

        ''' <summary>
        ''' Shared select list and FROM clause of the punch queries; it ends with a space so callers
        ''' append "WHERE ...". The inner join on devices drops punches whose device row is gone,
        ''' while the left joins turn a missing verification type, location or employee into ""
        ''' instead of dropping the punch.
        ''' </summary>
        Private Const LogColumns As String = "l.DeviceLogId, l.DeviceId, l.LogDate, l.DownloadDate, l.EmployeeCode, d.DeviceName, d.SerialNumber, l.Direction, d.DeviceDirection, " &
            "IFNULL(v.Name, '') AS VerificationTypeName, l.WorkCode, l.GPS, IFNULL(loc.Code, '') AS Location, IFNULL(e.EmployeeName, '') AS EmployeeName " &
            "FROM devicelogs l JOIN devices d ON d.DeviceId = l.DeviceId LEFT JOIN verificationtypes v ON v.Id = l.VerificationType LEFT JOIN locations loc ON loc.Id = d.LocationId " &
            "LEFT JOIN employees e ON e.EmployeeCode = l.EmployeeCode "

        ''' <summary>
        ''' The column names GetDevices' query yields, in its order; on a failed fill they become
        ''' the columns of an empty table so pages bound to the view still find every column.
        ''' </summary>
        Private Const DeviceColumns As String = "DeviceId,DeviceName,SerialNumber,SerialNumber1,DeviceDirection,DeviceType,TimeZone,ActivationCode,LocationId,Location,IsAttendanceDevice,TransactionStamp,OPStamp,LastPing"

        ''' <summary>
        ''' Devices at a location ("0" = all), limited to the user's locations (UserLocation: comma list of
        ''' location Codes, "" = all). On an error dv holds the columns without rows.
        ''' </summary>
        Public Shared Sub GetDevices(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            Dim dt As New DataTable()
            Try
                ' LocationId "0" and UserLocation "" each switch their filter off; otherwise
                ' FIND_IN_SET matches whole items, so UserLocation "HQ,BR1" keeps a device at BR1,
                ' and a device without a location (NULL Code) is left out.
                DatabaseConnection.Fill(dt, "SELECT d.DeviceId, d.DeviceName, d.SerialNumber, d.SerialNumber AS SerialNumber1, d.DeviceDirection, d.DeviceType, d.TimeZone, " &
                    "d.DeviceActivationCode AS ActivationCode, CAST(d.LocationId AS CHAR) AS LocationId, IFNULL(loc.Code, '') AS Location, d.IsAttendanceDevice, d.TransactionStamp, d.OpStamp AS OPStamp, d.LastPing " &
                    "FROM devices d LEFT JOIN locations loc ON loc.Id = d.LocationId WHERE (@p0 = '0' OR d.LocationId = @p0) AND (@p1 = '' OR FIND_IN_SET(loc.Code, @p1)) ORDER BY d.DeviceName",
                    LocationId, If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
                ' Fill may have created columns before it failed, so they are added only to a
                ' table that has none, which avoids duplicate-column errors.
                If dt.Columns.Count = 0 Then
                    For Each name As String In DeviceColumns.Split(","c)
                        dt.Columns.Add(name)
                    Next
                End If
            End Try
            ' dv is assigned on every path, so a caller never receives Nothing.
            dv = New DataView(dt)
        End Sub

        ''' <summary>Adds the device when DeviceId is 0, else updates it. CheckOnly validates without saving.</summary>
        Public Shared Sub AddUpdateDevice(Device As Data.Master.Device, UserLocation As String, UserId As String, ByRef err As ErrorObj, CheckOnly As Boolean)
            Try
                ' The device imports give the location by its Code only.
                If Device.LocationId = 0 AndAlso If(Device.Location, "") <> "" Then Device.LocationId = CInt(If(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", Device.Location.Trim()), 0))
                ' Checks run in order and only the first failure is reported. The duplicate test
                ' excludes the device's own DeviceId, so saving a device with its current serial
                ' number passes.
                If Device.SerialNumber = "" Then
                    err.Message = "Please enter the Serial Number."
                ElseIf Device.DeviceName = "" Then
                    err.Message = "Please enter the Device Name."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM devices WHERE SerialNumber = @p0 AND DeviceId <> @p1", Device.SerialNumber, Device.DeviceId)) > 0 Then
                    err.Message = "Serial Number " & Device.SerialNumber & " already exists."
                End If
                ' The whole of err.Message is tested, so a message already set before the call
                ' also stops the save, as does CheckOnly.
                If err.Message <> "" OrElse CheckOnly Then Exit Sub
                ' The insert leaves DeviceId to the database; the update changes only the device
                ' with that DeviceId, and nothing reports when no row matched.
                If RecordId(Device.DeviceId) = 0 Then
                    DatabaseConnection.Execute("INSERT INTO devices (DeviceName, SerialNumber, DeviceDirection, DeviceType, TimeZone, DeviceActivationCode, LocationId, IsAttendanceDevice) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", Device.DeviceName, Device.SerialNumber, Device.DeviceDirection, Device.DeviceType,
                        Device.TimeZone, Device.DeviceActivationCode, Device.LocationId, Device.IsAttendanceDevice)
                Else
                    DatabaseConnection.Execute("UPDATE devices SET DeviceName = @p0, SerialNumber = @p1, DeviceDirection = @p2, DeviceType = @p3, TimeZone = @p4, " &
                        "DeviceActivationCode = @p5, LocationId = @p6, IsAttendanceDevice = @p7 WHERE DeviceId = @p8", Device.DeviceName, Device.SerialNumber,
                        Device.DeviceDirection, Device.DeviceType, Device.TimeZone, Device.DeviceActivationCode, Device.LocationId, Device.IsAttendanceDevice, Device.DeviceId)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        Public Shared Sub DeleteDeviceById(DeviceId As Integer, ByRef err As ErrorObj)
            Try
                ' Execute's affected-row count is compared with 0, so an unknown DeviceId gives
                ' "Device not found." rather than silent success.
                If DatabaseConnection.Execute("DELETE FROM devices WHERE DeviceId = @p0", DeviceId) = 0 Then err.Message = "Device not found."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Punches logged from FromDate up to (not including) ToDate, at a location ("0" = all) among the user's locations ("" = all).</summary>
        Public Shared Sub GetDeviceLogs(ByRef dt As DataTable, LocationId As String, UserLocation As String, UserId As String, FromDate As String, ToDate As String, ByRef err As ErrorObj)
            Try
                ' The range is half-open: FromDate is included, ToDate is not, so one whole day
                ' needs ToDate set to the next day. Text CDate cannot read throws, and the message
                ' lands in err.
                DatabaseConnection.Fill(dt, "SELECT " & LogColumns & "WHERE l.LogDate >= @p0 AND l.LogDate < @p1 AND (@p2 = '0' OR d.LocationId = @p2) AND (@p3 = '' OR FIND_IN_SET(loc.Code, @p3)) ORDER BY l.LogDate",
                    CDate(FromDate), CDate(ToDate), LocationId, If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Up to MaxRows punches not yet copied to the parallel database.</summary>
        Public Shared Sub GetDeviceLogsForParalellSync(ByRef dt As DataTable, ByRef err As ErrorObj, MaxRows As Integer)
            Try
                ' Oldest unsynced punches come first; a batch repeats until the sync flags its
                ' rows with UpdateDeviceLogsParalellSyncStatus.
                DatabaseConnection.Fill(dt, "SELECT " & LogColumns & "WHERE l.ParalellSynced = 0 ORDER BY l.LogDate LIMIT @p0", MaxRows)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        Public Shared Sub UpdateDeviceLogsParalellSyncStatus(LogDate As String, EmployeeCode As String, ByRef err As ErrorObj)
            Try
                ' Punches are matched by exact LogDate and EmployeeCode, not DeviceLogId, so every
                ' punch of that employee at that instant is flagged, whatever the device.
                DatabaseConnection.Execute("UPDATE devicelogs SET ParalellSynced = 1 WHERE LogDate = @p0 AND EmployeeCode = @p1", CDate(LogDate), EmployeeCode)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Up to BatchSize punches not yet posted to the webhook.</summary>
        Public Shared Sub GetDeviceLogsForWebhookSync(ByRef dt As DataTable, ByRef err As ErrorObj, BatchSize As Integer)
            Try
                ' Same paging as the parallel sync but on WebhookSynced, so the two syncs advance
                ' independently over the same punches.
                DatabaseConnection.Fill(dt, "SELECT " & LogColumns & "WHERE l.WebhookSynced = 0 ORDER BY l.LogDate LIMIT @p0", BatchSize)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        Public Shared Sub UpdateDeviceLogsWebhookSyncStatus(LogDate As String, EmployeeCode As String, ByRef err As ErrorObj)
            Try
                ' Keyed like the parallel flag: all of the employee's punches at exactly that time
                ' are marked posted together.
                DatabaseConnection.Execute("UPDATE devicelogs SET WebhookSynced = 1 WHERE LogDate = @p0 AND EmployeeCode = @p1", CDate(LogDate), EmployeeCode)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>The day of the last daily file upload, "yyyy-MM-dd"; "2000-01-01" before the first.</summary>
        Public Shared Function GetLastFileUploadDate() As String
            ' A missing settings row gives Nothing from Scalar, which falls back to the default
            ' day; the stored text is returned as saved, without parsing.
            Return If(DatabaseConnection.Scalar("SELECT Value FROM settings WHERE Name = 'LastFileUploadDate'"), "2000-01-01").ToString()
        End Function

        Public Shared Sub SetLastFileUploadDate(UploadDate As String)
            ' The text is written as given without checking its format, and GetLastFileUploadDate
            ' hands it back unchanged.
            DatabaseConnection.Execute("REPLACE INTO settings (Name, Value) VALUES ('LastFileUploadDate', @p0)", UploadDate)
        End Sub
    End Class
End Namespace
