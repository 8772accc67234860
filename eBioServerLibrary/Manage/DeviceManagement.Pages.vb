Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>
    ''' What the Manage/ device pages call: stamps, the command queue list, access groups, time-period
    ''' lists, the users a device holds, operation logs and punch photos.
    ''' </summary>
    Partial Public Class DeviceManagement

        ''' <summary>"DESC" when the caller's sort text says so, else "ASC".</summary>
        Private Shared Function SortWord(Sort As String) As String
            Return If(If(Sort, "").Trim().ToUpperInvariant() = "DESC", "DESC", "ASC")
        End Function

        ''' <summary>Sets the device's operation-log stamp (user and OPLOG uploads start after it; "0" = from the first).</summary>
        Public Shared Sub UpdateDeviceOpStamp(DeviceId As String, OpStamp As String, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("UPDATE devices SET OpStamp = @p0 WHERE DeviceId = @p1", OpStamp, DeviceId) = 0 Then err.Message = "Device not found."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Sets the device's attendance-log stamp ("0" = the device sends its punches from the first).</summary>
        Public Shared Sub UpdateDeviceTransactionStamp(DeviceId As String, TransactionStamp As String, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("UPDATE devices SET TransactionStamp = @p0 WHERE DeviceId = @p1", TransactionStamp, DeviceId) = 0 Then err.Message = "Device not found."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' The queued commands of the devices in the user's locations (UserLocation: comma list of
        ''' location Codes, "" = all), newest first. SentDate is when getrequest served the command;
        ''' ExecutionDate stays 2000-01-01 until the device reports its result.
        ''' </summary>
        Public Shared Sub GetDeviceCommands(ByRef dv As DataView, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            Dim dt As New DataTable()
            Try
                DatabaseConnection.Fill(dt, "SELECT c.DeviceCommandId, c.DeviceId, d.DeviceName, d.SerialNumber, IFNULL(loc.Code, '') AS Location, c.Title, c.Type, c.DeviceCommand, " &
                    "c.CreatedDate, c.SentDate, c.ExecutionDate, IFNULL(c.ReturnValue, '') AS ReturnValue FROM devicecommands c JOIN devices d ON d.DeviceId = c.DeviceId " &
                    "LEFT JOIN locations loc ON loc.Id = d.LocationId WHERE (@p0 = '' OR FIND_IN_SET(loc.Code, @p0)) ORDER BY c.DeviceCommandId DESC", If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            dv = New DataView(dt)
        End Sub

        Public Shared Sub DeleteDeviceCommandById(DeviceCommandId As Integer, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("DELETE FROM devicecommands WHERE DeviceCommandId = @p0", DeviceCommandId) = 0 Then err.Message = "Device Command not found."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>The device's access groups by GroupId, in ds.Tables(0).</summary>
        Public Shared Sub GetDeviceGroups(ByRef ds As DataSet, DeviceId As String, ByRef err As ErrorObj, Sort As String)
            Dim dt As New DataTable("DeviceGroups")
            Try
                DatabaseConnection.Fill(dt, "SELECT g.Id, g.DeviceId, g.GroupId, g.Name, g.VerificationCode, IFNULL(v.Name, '') AS VerificationTypeName, g.IsHolidayApplicable, " &
                    "g.TimePeriod1, g.TimePeriod2, g.TimePeriod3 FROM devicegroups g LEFT JOIN verificationtypes v ON v.Id = g.VerificationCode " &
                    "WHERE g.DeviceId = @p0 ORDER BY g.GroupId " & SortWord(Sort), DeviceId)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            ds = New DataSet()
            ds.Tables.Add(dt)
        End Sub

        ''' <summary>Adds the access group when Id is 0, else updates that row; a device has each GroupId once.</summary>
        Public Shared Sub AddUpdateDeviceGroup(Group As Data.Master.DeviceGroup, ByRef err As ErrorObj)
            Try
                If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM devices WHERE DeviceId = @p0", Group.DeviceId)) = 0 Then
                    err.Message = "Device not found."
                    Exit Sub
                End If
                If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM devicegroups WHERE DeviceId = @p0 AND GroupId = @p1 AND Id <> @p2", Group.DeviceId, Group.GroupId, Group.Id)) > 0 Then
                    err.Message = "Access Group " & Group.GroupId & " already exists on this device."
                    Exit Sub
                End If
                If Group.Id <> 0 Then
                    If DatabaseConnection.Execute("UPDATE devicegroups SET GroupId = @p0, Name = @p1, VerificationCode = @p2, IsHolidayApplicable = @p3, TimePeriod1 = @p4, " &
                        "TimePeriod2 = @p5, TimePeriod3 = @p6 WHERE Id = @p7 AND DeviceId = @p8", Group.GroupId, Group.Name, Group.VerificationCode, Group.IsHolidayApplicable,
                        Group.TimePeriod1, Group.TimePeriod2, Group.TimePeriod3, Group.Id, Group.DeviceId) = 0 Then err.Message = "Access Group not found."
                Else
                    DatabaseConnection.Execute("INSERT INTO devicegroups (DeviceId, GroupId, Name, VerificationCode, IsHolidayApplicable, TimePeriod1, TimePeriod2, TimePeriod3) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", Group.DeviceId, Group.GroupId, Group.Name, Group.VerificationCode, Group.IsHolidayApplicable,
                        Group.TimePeriod1, Group.TimePeriod2, Group.TimePeriod3)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>The device's time periods by TimePeriodId, in ds.Tables(0).</summary>
        Public Shared Sub GetDeviceTimePeriods(ByRef ds As DataSet, DeviceId As String, ByRef err As ErrorObj, Sort As String)
            Dim dt As New DataTable("DeviceTimePeriods")
            Try
                DatabaseConnection.Fill(dt, "SELECT Id, DeviceId, TimePeriodId, Name, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday FROM devicetimeperiods " &
                    "WHERE DeviceId = @p0 ORDER BY TimePeriodId " & SortWord(Sort), DeviceId)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            ds = New DataSet()
            ds.Tables.Add(dt)
        End Sub

        Private Const DeviceUserColumns As String = "EmployeeId,EmployeeCode,EmployeeName,Role,Card,GroupId,VerificationType,UpdatedDate"

        ''' <summary>
        ''' The employees a device holds (its uploaded USER lines whose code is an employee's), by code,
        ''' in ds.Tables(0). The table and its columns are there even on an error.
        ''' </summary>
        Public Shared Sub GetDeviceEmployees(ByRef ds As DataSet, DeviceId As String, ByRef err As ErrorObj, Sort As String)
            Dim dt As New DataTable("DeviceEmployees")
            Try
                DatabaseConnection.Fill(dt, "SELECT e.EmployeeId, u.EmployeeCode, IF(e.EmployeeName = '', u.Name, e.EmployeeName) AS EmployeeName, " &
                    "IF(u.Privilege = '14', 'Admin', 'Normal User') AS Role, u.Card, u.GroupId, u.VerificationType, u.UpdatedDate " &
                    "FROM deviceusers u JOIN employees e ON e.EmployeeCode = u.EmployeeCode WHERE u.DeviceId = @p0 ORDER BY u.EmployeeCode " & SortWord(Sort), DeviceId)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            If dt.Columns.Count = 0 Then
                For Each name As String In DeviceUserColumns.Split(","c)
                    dt.Columns.Add(name)
                Next
            End If
            ds = New DataSet()
            ds.Tables.Add(dt)
        End Sub

        ''' <summary>The other users a device holds (uploaded USER lines whose code no employee has), by code, in ds.Tables(0).</summary>
        Public Shared Sub GetDeviceVisitors(ByRef ds As DataSet, DeviceId As String, ByRef err As ErrorObj, Sort As String)
            Dim dt As New DataTable("DeviceVisitors")
            Try
                DatabaseConnection.Fill(dt, "SELECT u.EmployeeCode AS Code, u.Name, IF(u.Privilege = '14', 'Admin', 'Normal User') AS Role, u.Card, u.GroupId, u.UpdatedDate " &
                    "FROM deviceusers u LEFT JOIN employees e ON e.EmployeeCode = u.EmployeeCode WHERE u.DeviceId = @p0 AND e.EmployeeId IS NULL ORDER BY u.EmployeeCode " & SortWord(Sort), DeviceId)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            ds = New DataSet()
            ds.Tables.Add(dt)
        End Sub

        ''' <summary>What an operation-log code means (the push protocol's OPLOG codes).</summary>
        Private Shared Function OPCodeText(Code As Integer) As String
            Select Case Code
                Case 0 : Return "Power on"
                Case 1 : Return "Power off"
                Case 2 : Return "Authentication failed"
                Case 3 : Return "Alarm"
                Case 4 : Return "Menu opened"
                Case 5 : Return "Settings changed"
                Case 6 : Return "Fingerprint enrolled"
                Case 7 : Return "Password enrolled"
                Case 8 : Return "Card enrolled"
                Case 9 : Return "User deleted"
                Case 10 : Return "Fingerprint deleted"
                Case 11 : Return "Password deleted"
                Case 12 : Return "Card deleted"
                Case 13 : Return "Data cleared"
                Case 21 : Return "Time set"
                Case 22 : Return "Factory settings restored"
                Case 23 : Return "Attendance records deleted"
                Case 24 : Return "Administrator rights cleared"
                Case 30 : Return "User enrolled"
                Case Else : Return "Operation " & Code
            End Select
        End Function

        ''' <summary>
        ''' Operation logs from FromDate up to (not including) ToDate, at a location ("0" = all) and
        ''' within the user's locations (comma list of Codes, "" = all), with a Description of each code.
        ''' </summary>
        Public Shared Sub GetDeviceOPLogs(ByRef dt As DataTable, LocationId As String, UserLocation As String, UserId As String, FromDate As String, ToDate As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT o.OPLogId, o.DeviceId, o.OPLogDate, d.DeviceName, d.SerialNumber, IFNULL(loc.Code, '') AS Location, o.OPCode, o.Operator, " &
                    "o.Obj1, o.Obj2, o.Obj3, o.Obj4 FROM deviceoplogs o JOIN devices d ON d.DeviceId = o.DeviceId LEFT JOIN locations loc ON loc.Id = d.LocationId " &
                    "WHERE o.OPLogDate >= @p0 AND o.OPLogDate < @p1 AND (@p2 = '0' OR d.LocationId = @p2) AND (@p3 = '' OR FIND_IN_SET(loc.Code, @p3)) ORDER BY o.OPLogDate",
                    CDate(FromDate), CDate(ToDate), LocationId, If(UserLocation, ""))
                If Not dt.Columns.Contains("Description") Then dt.Columns.Add("Description")
                For Each r As DataRow In dt.Rows
                    Dim operands As String = String.Join(" ", {r("Obj1"), r("Obj2"), r("Obj3"), r("Obj4")}.Select(Function(o) o.ToString()).Where(Function(s) s <> "" AndAlso s <> "0"))
                    r("Description") = OPCodeText(CInt(r("OPCode"))) & If(r("Operator").ToString() <> "" AndAlso r("Operator").ToString() <> "0", " by " & r("Operator").ToString(), "") &
                        If(operands <> "", " (" & operands & ")", "")
                Next
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' The photo the device uploaded with the punch of this employee at this time (LogDate as the
        ''' log lists show it), as base64; "" when there is none. Photos are stored for legal and
        ''' illegal punches alike, so IsLegal does not change the look-up.
        ''' </summary>
        Public Shared Function GetDeviceLogPhoto(DeviceId As String, Code As String, LogDate As String, IsLegal As String) As String
            Try
                Dim photo As Object = DatabaseConnection.Scalar("SELECT Photo FROM devicelogphotos WHERE DeviceId = @p0 AND EmployeeCode = @p1 AND LogDate = @p2", DeviceId, Code, CDate(LogDate))
                If TypeOf photo Is Byte() Then Return Convert.ToBase64String(DirectCast(photo, Byte()))
            Catch ex As Exception
            End Try
            Return ""
        End Function
    End Class
End Namespace
