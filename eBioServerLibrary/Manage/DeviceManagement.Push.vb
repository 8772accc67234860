Imports System.Globalization
Imports System.Text
Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>
    ''' What the device push endpoints (ping, cdata, getrequest, devicecmd, fdata) call. Devices send
    ''' lines ending in LF or CR; fields are tab-separated; the pages' bodies may end with a NUL.
    ''' </summary>
    Partial Public Class DeviceManagement

        Private Shared ReadOnly LineBreaks As String() = {vbCrLf, vbCr, vbLf}

        ''' <summary>The body's lines without the NULs and blanks around them; empty lines are left out.</summary>
        Private Shared Function BodyLines(Data As String) As List(Of String)
            Dim lines As New List(Of String)()
            If Data Is Nothing Then Return lines
            For Each line As String In Data.Split(LineBreaks, StringSplitOptions.None)
                line = line.Trim(ChrW(0), " "c)
                If line <> "" Then lines.Add(line)
            Next
            Return lines
        End Function

        ''' <summary>"KEY=value" fields separated by tabs, keys in upper case.</summary>
        Private Shared Function Fields(Text As String) As Dictionary(Of String, String)
            Dim result As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each part As String In Text.Split(ControlChars.Tab)
                Dim at As Integer = part.IndexOf("="c)
                If at > 0 Then result(part.Substring(0, at).Trim()) = part.Substring(at + 1)
            Next
            Return result
        End Function

        Private Shared Function FieldOf(f As Dictionary(Of String, String), Name As String) As String
            Dim value As String = Nothing
            If f.TryGetValue(Name, value) Then Return value.Trim()
            Return ""
        End Function

        Private Shared Function ParseDeviceDate(Text As String, ByRef Value As Date) As Boolean
            Return Date.TryParseExact(Text.Trim(), {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyyMMddHHmmss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, Value)
        End Function

        Private Shared Function ToInt(Text As String) As Integer
            Dim n As Integer
            If Integer.TryParse(If(Text, "").Trim(), n) Then Return n
            Return 0
        End Function

        ''' <summary>
        ''' The device with this serial number, its last ping set to now. Never Nothing: for an
        ''' unknown (or missing) serial DeviceId is "".
        ''' </summary>
        Public Shared Function PingDevice(SerialNumber As String) As Data.Master.Device
            Dim device As New Data.Master.Device()
            device.DeviceId = ""
            If String.IsNullOrEmpty(SerialNumber) Then Return device
            Dim dt As New DataTable()
            DatabaseConnection.Fill(dt, "SELECT d.DeviceId, d.DeviceName, d.SerialNumber, d.DeviceDirection, d.DeviceType, d.TimeZone, d.DeviceActivationCode, d.LocationId, " &
                "IFNULL(loc.Code, '') AS Location, d.IsAttendanceDevice, d.TransactionStamp, d.OpStamp FROM devices d LEFT JOIN locations loc ON loc.Id = d.LocationId " &
                "WHERE d.SerialNumber = @p0", SerialNumber)
            If dt.Rows.Count = 0 Then Return device
            Dim r As DataRow = dt.Rows(0)
            device.DeviceId = r("DeviceId").ToString()
            device.DeviceName = r("DeviceName").ToString()
            device.SerialNumber = r("SerialNumber").ToString()
            device.DeviceDirection = r("DeviceDirection").ToString()
            device.DeviceType = r("DeviceType").ToString()
            device.TimeZone = r("TimeZone").ToString()
            device.DeviceActivationCode = r("DeviceActivationCode").ToString()
            device.LocationId = CInt(r("LocationId"))
            device.Location = r("Location").ToString()
            device.IsAttendanceDevice = r("IsAttendanceDevice").ToString()
            device.TransactionStamp = r("TransactionStamp").ToString()
            device.OpStamp = r("OpStamp").ToString()
            DatabaseConnection.Execute("UPDATE devices SET LastPing = @p0 WHERE DeviceId = @p1", Date.Now, device.DeviceId)
            Return device
        End Function

        ''' <summary>The IN/OUT direction of a punch state: 0 check-in, 1 check-out, 2 break-out, 3 break-in, 4 overtime-in, 5 overtime-out.</summary>
        Private Shared Function DirectionOf(State As String) As String
            Select Case State.Trim()
                Case "0", "3", "4" : Return "IN"
                Case "1", "2", "5" : Return "OUT"
                Case Else : Return ""
            End Select
        End Function

        ''' <summary>
        ''' Stores the punches of an attendance-log upload, one line each: PIN, "yyyy-MM-dd HH:mm:ss",
        ''' state, verification type, work code (tab-separated). A punch already stored (same device,
        ''' employee and time) is kept once. Saves the device's TransactionStamp. Returns the number of
        ''' new punches.
        ''' </summary>
        Public Shared Function UpdateLogs(Data As String, Device As Data.Master.Device) As Integer
            Dim added As Integer = 0
            Dim downloaded As Date = Date.Now
            For Each line As String In BodyLines(Data)
                Dim f As String() = line.Split(ControlChars.Tab)
                If f.Length < 2 Then Continue For
                Dim code As String = f(0).Trim()
                Dim logDate As Date
                If code = "" OrElse Not ParseDeviceDate(f(1), logDate) Then Continue For
                Dim state As String = If(f.Length > 2, f(2), "")
                Dim verify As Integer = If(f.Length > 3, ToInt(f(3)), 0)
                Dim workCode As String = If(f.Length > 4, f(4).Trim(), "")
                added += DatabaseConnection.Execute("INSERT IGNORE INTO devicelogs (DeviceId, EmployeeCode, LogDate, DownloadDate, Direction, WorkCode, VerificationType) " &
                    "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", Device.DeviceId, code, logDate, downloaded, DirectionOf(state), workCode, verify)
            Next
            DatabaseConnection.Execute("UPDATE devices SET TransactionStamp = @p0 WHERE DeviceId = @p1", If(Device.TransactionStamp, "0"), Device.DeviceId)
            Return added
        End Function

        ''' <summary>
        ''' Stores a user/operation-log upload: USER lines (the device's users), OPLOG lines (its
        ''' operation log), FP, FACE, BIODATA and BIOPHOTO lines (an employee's templates). Other lines
        ''' are skipped. Saves the device's OpStamp.
        ''' </summary>
        Public Shared Sub UpdateUsers(Data As String, Device As Data.Master.Device)
            Dim now As Date = Date.Now
            For Each line As String In BodyLines(Data)
                Dim space As Integer = line.IndexOf(" "c)
                If space <= 0 Then Continue For
                Dim tag As String = line.Substring(0, space).ToUpperInvariant()
                Dim rest As String = line.Substring(space + 1)
                Select Case tag
                    Case "USER"
                        Dim f As Dictionary(Of String, String) = Fields(rest)
                        Dim code As String = FieldOf(f, "PIN")
                        If code = "" Then Continue For
                        DatabaseConnection.Execute("INSERT INTO deviceusers (DeviceId, EmployeeCode, Name, Privilege, Password, Card, GroupId, TimeZones, VerificationType, UpdatedDate) " &
                            "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9) ON DUPLICATE KEY UPDATE Name = @p2, Privilege = @p3, Password = @p4, Card = @p5, " &
                            "GroupId = @p6, TimeZones = @p7, VerificationType = @p8, UpdatedDate = @p9", Device.DeviceId, code, FieldOf(f, "Name"), FieldOf(f, "Pri"),
                            FieldOf(f, "Passwd"), FieldOf(f, "Card"), FieldOf(f, "Grp"), FieldOf(f, "TZ"), FieldOf(f, "Verify"), now)
                    Case "OPLOG"
                        ' OPLOG code, operator, time, obj1..obj4
                        Dim f As String() = rest.Split(ControlChars.Tab)
                        Dim opDate As Date
                        If f.Length < 3 OrElse Not ParseDeviceDate(f(2), opDate) Then Continue For
                        DatabaseConnection.Execute("INSERT IGNORE INTO deviceoplogs (DeviceId, OPCode, Operator, OPLogDate, Obj1, Obj2, Obj3, Obj4) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
                            Device.DeviceId, ToInt(f(0)), f(1).Trim(), opDate, If(f.Length > 3, f(3).Trim(), ""), If(f.Length > 4, f(4).Trim(), ""),
                            If(f.Length > 5, f(5).Trim(), ""), If(f.Length > 6, f(6).Trim(), ""))
                    Case "FP", "FACE", "BIODATA", "BIOPHOTO"
                        Dim f As Dictionary(Of String, String) = Fields(rest)
                        Dim code As String = FieldOf(f, "PIN")
                        Dim kind As String = tag
                        Dim index As Integer = ToInt(FieldOf(f, "FID"))
                        Dim template As String = FieldOf(f, "TMP")
                        If tag = "BIODATA" OrElse tag = "BIOPHOTO" Then
                            ' Type 1 fingerprint, 2 face, 8 palm, 9 visible-light (AI) face.
                            Select Case FieldOf(f, "Type")
                                Case "1" : kind = "FP"
                                Case "2" : kind = "FACE"
                                Case "8" : kind = "PALM"
                                Case "9" : kind = "AI"
                                Case Else : Continue For
                            End Select
                            index = ToInt(FieldOf(f, "No"))
                            If tag = "BIOPHOTO" Then
                                template = FieldOf(f, "Content")
                                index = 0
                            End If
                        End If
                        If code = "" OrElse template = "" Then Continue For
                        DatabaseConnection.Execute("REPLACE INTO employeebiometrics (EmployeeCode, BiometricType, BiometricIndex, Template, DeviceId, UpdatedDate) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                            code, kind, index, template, Device.DeviceId, now)
                        If tag = "BIOPHOTO" AndAlso kind = "AI" Then
                            ' The web service and the biometrics pages read the AI face back with Decrypt(..., "FACE_ENCRYPTION_KEY").
                            Dim face As String = Utilities.Encryption64.Encrypt(template, "FACE_ENCRYPTION_KEY")
                            DatabaseConnection.Execute("UPDATE employees SET AIFace = @p0 WHERE EmployeeCode = @p1", face, code)
                            DatabaseConnection.Execute("UPDATE members SET AIFace = @p0 WHERE MemberCode = @p1", face, code)
                        End If
                End Select
            Next
            DatabaseConnection.Execute("UPDATE devices SET OpStamp = @p0 WHERE DeviceId = @p1", If(Device.OpStamp, "0"), Device.DeviceId)
        End Sub

        ''' <summary>
        ''' The device's pending commands, each with the placeholder UniqueId replaced by its
        ''' DeviceCommandId, joined as queued (each ends with LF); they are marked sent.
        ''' </summary>
        Public Shared Function GetDeviceCommands(Device As Data.Master.Device) As String
            Dim dt As New DataTable()
            DatabaseConnection.Fill(dt, "SELECT DeviceCommandId, DeviceCommand FROM devicecommands WHERE DeviceId = @p0 AND SentDate IS NULL ORDER BY DeviceCommandId", Device.DeviceId)
            Dim commands As New StringBuilder()
            For Each r As DataRow In dt.Rows
                commands.Append(r("DeviceCommand").ToString().Replace("UniqueId", r("DeviceCommandId").ToString()))
                DatabaseConnection.Execute("UPDATE devicecommands SET SentDate = @p0 WHERE DeviceCommandId = @p1", Date.Now, r("DeviceCommandId"))
            Next
            Return commands.ToString()
        End Function

        ''' <summary>
        ''' Stores the results a device posts, one "ID=n&amp;Return=r&amp;CMD=..." line per command:
        ''' the command's Return code, the line and the time it was executed.
        ''' </summary>
        Public Shared Sub ProcessCommandResults(Data As String, Device As Data.Master.Device)
            For Each line As String In BodyLines(Data)
                Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each part As String In line.Split("&"c)
                    Dim at As Integer = part.IndexOf("="c)
                    If at > 0 Then values(part.Substring(0, at).Trim()) = part.Substring(at + 1).Trim()
                Next
                Dim id As Integer
                If Not values.ContainsKey("ID") OrElse Not Integer.TryParse(values("ID"), id) Then Continue For
                DatabaseConnection.Execute("UPDATE devicecommands SET ReturnValue = @p0, ResultData = @p1, ExecutionDate = @p2 WHERE DeviceCommandId = @p3 AND DeviceId = @p4",
                    If(values.ContainsKey("Return"), values("Return"), ""), line, Date.Now, id, Device.DeviceId)
            Next
        End Sub

        ''' <summary>
        ''' Stores an attendance photo: the header (PIN=yyyyMMddHHmmss-code.jpg, SN=, size=, CMD=
        ''' lines) up to the first NUL of Data, and the image bytes after the first NUL of Bytes,
        ''' against the punch of that employee and time.
        ''' </summary>
        Public Shared Sub UpdatePhotoLogs(Data As String, Bytes As Byte(), Device As Data.Master.Device)
            If Data Is Nothing OrElse Bytes Is Nothing Then Exit Sub
            Dim nul As Integer = Data.IndexOf(ChrW(0))
            Dim header As String = If(nul >= 0, Data.Substring(0, nul), Data)
            Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each line As String In BodyLines(header.Replace(ControlChars.Tab, vbLf))
                Dim at As Integer = line.IndexOf("="c)
                If at > 0 Then values(line.Substring(0, at).Trim()) = line.Substring(at + 1).Trim()
            Next
            Dim fileName As String = If(values.ContainsKey("PIN"), values("PIN"), "")
            ' yyyyMMddHHmmss-code.jpg
            Dim name As String = IO.Path.GetFileNameWithoutExtension(fileName)
            Dim dash As Integer = name.IndexOf("-"c)
            Dim logDate As Date
            If dash <= 0 OrElse Not ParseDeviceDate(name.Substring(0, dash), logDate) Then Exit Sub
            Dim code As String = name.Substring(dash + 1)
            Dim start As Integer = Array.IndexOf(Bytes, CByte(0))
            If start < 0 OrElse start + 1 >= Bytes.Length Then Exit Sub
            Dim image(Bytes.Length - start - 2) As Byte
            Array.Copy(Bytes, start + 1, image, 0, image.Length)
            DatabaseConnection.Execute("REPLACE INTO devicelogphotos (DeviceId, EmployeeCode, LogDate, FileName, Header, Photo, UploadDate) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                Device.DeviceId, code, logDate, fileName, header, image, Date.Now)
        End Sub
    End Class
End Namespace
