Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Devices and their punch logs.</summary>
    Public Class DeviceManagement

        Private Const LogColumns As String = "l.DeviceLogId, l.LogDate, l.DownloadDate, l.EmployeeCode, d.DeviceName, d.SerialNumber, l.Direction, d.DeviceDirection, " &
            "IFNULL(v.Name, '') AS VerificationTypeName, l.WorkCode, l.GPS, IFNULL(loc.Code, '') AS Location " &
            "FROM devicelogs l JOIN devices d ON d.DeviceId = l.DeviceId LEFT JOIN verificationtypes v ON v.Id = l.VerificationType LEFT JOIN locations loc ON loc.Id = d.LocationId "

        ''' <summary>Punches logged from FromDate up to (not including) ToDate, at a location ("0" = all).</summary>
        Public Shared Sub GetDeviceLogs(ByRef dt As DataTable, LocationId As String, UserLocation As String, UserId As String, FromDate As String, ToDate As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT " & LogColumns & "WHERE l.LogDate >= @p0 AND l.LogDate < @p1 AND (@p2 = '0' OR d.LocationId = @p2) ORDER BY l.LogDate",
                    CDate(FromDate), CDate(ToDate), CStr(LocationId))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Up to MaxRows punches not yet copied to the parallel database.</summary>
        Public Shared Sub GetDeviceLogsForParalellSync(ByRef dt As DataTable, ByRef err As ErrorObj, MaxRows As Integer)
            Try
                DatabaseConnection.Fill(dt, "SELECT " & LogColumns & "WHERE l.ParalellSynced = 0 ORDER BY l.LogDate LIMIT @p0", MaxRows)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        Public Shared Sub UpdateDeviceLogsParalellSyncStatus(LogDate As String, EmployeeCode As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Execute("UPDATE devicelogs SET ParalellSynced = 1 WHERE LogDate = @p0 AND EmployeeCode = @p1", CDate(LogDate), EmployeeCode)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Up to BatchSize punches not yet posted to the webhook.</summary>
        Public Shared Sub GetDeviceLogsForWebhookSync(ByRef dt As DataTable, ByRef err As ErrorObj, BatchSize As Integer)
            Try
                DatabaseConnection.Fill(dt, "SELECT " & LogColumns & "WHERE l.WebhookSynced = 0 ORDER BY l.LogDate LIMIT @p0", BatchSize)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        Public Shared Sub UpdateDeviceLogsWebhookSyncStatus(LogDate As String, EmployeeCode As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Execute("UPDATE devicelogs SET WebhookSynced = 1 WHERE LogDate = @p0 AND EmployeeCode = @p1", CDate(LogDate), EmployeeCode)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>The day of the last daily file upload, "yyyy-MM-dd"; "2000-01-01" before the first.</summary>
        Public Shared Function GetLastFileUploadDate() As String
            Return If(DatabaseConnection.Scalar("SELECT Value FROM settings WHERE Name = 'LastFileUploadDate'"), "2000-01-01").ToString()
        End Function

        Public Shared Sub SetLastFileUploadDate(UploadDate As String)
            DatabaseConnection.Execute("REPLACE INTO settings (Name, Value) VALUES ('LastFileUploadDate', @p0)", UploadDate)
        End Sub
    End Class
End Namespace
