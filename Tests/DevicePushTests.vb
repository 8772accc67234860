Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports eBioServerLibrary
Imports Xunit

''' <summary>
''' The device push endpoints (ping, cdata, getrequest, devicecmd, fdata), played as a device with
''' plain HTTP requests, and the SOAP web service, called with plain SOAP posts.
''' </summary>
<Collection("Site")>
Public Class DevicePushTests
    Private ReadOnly Site As SiteFixture
    ''' <summary>
    ''' One client serves every test in the class, and the three-minute timeout leaves room for the
    ''' large punch upload that the busy-serial test sends through a second client of its own.
    ''' </summary>
    Private Shared ReadOnly Client As New HttpClient() With {.Timeout = TimeSpan.FromMinutes(3)}
    Private Const ApiUser As String = "api-test"
    Private Const ApiCode As String = "api-code-5"

    Public Sub New(site As SiteFixture)
        Me.Site = site
        ' xUnit builds a new instance for each test, so this constructor runs before every test;
        ' INSERT IGNORE keeps the two locations from clashing on reruns, and REPLACE resets the
        ' API login every time.
        DatabaseConnection.Execute("INSERT IGNORE INTO locations (Code, Description) VALUES ('DP-HQ', 'Push tests'), ('DP-B', 'Push tests B')")
        ' The settings row holds the encrypted form of the code, while the requests send ApiCode
        ' in plain text, so the service has to encrypt or decrypt before it compares them.
        DatabaseConnection.Execute("REPLACE INTO settings (Name, Value) VALUES ('APIUserName', @p0), ('APICode', @p1)", ApiUser, Utilities.EncryptPassword.getEncryptedPassword(ApiCode))
    End Sub

    ''' <summary>A device at DP-HQ with a serial of its own; returns the serial.</summary>
    Private Shared Function NewDevice(Optional direction As String = "DEVICE") As String
        ' "DP" plus ten upper-case hex digits from a new GUID gives each test its own device, so
        ' stamps, logs and queued commands never mix between tests that share the database.
        Dim serial As String = "DP" & Guid.NewGuid().ToString("N").Substring(0, 10).ToUpperInvariant()
        ' @p0 fills both DeviceName and SerialNumber; the sub-select ties the device to DP-HQ, the
        ' location the constructor ensures.
        DatabaseConnection.Execute("INSERT INTO devices (DeviceName, SerialNumber, DeviceDirection, LocationId) VALUES (@p0, @p0, @p1, (SELECT Id FROM locations WHERE Code = 'DP-HQ'))", serial, direction)
        Return serial
    End Function

    Private Shared Function DeviceIdOf(serial As String) As Integer
        Return CInt(DatabaseConnection.Scalar("SELECT DeviceId FROM devices WHERE SerialNumber = @p0", serial))
    End Function

    ''' <summary>
    ''' The call blocks on .Result; the body is decoded as ASCII because the device endpoints answer
    ''' in short CR-terminated text, and the raw response is returned as well so tests can read
    ''' headers such as Retry-After.
    ''' </summary>
    Private Function Send(method As String, path As String, Optional body As Byte() = Nothing) As (Status As HttpStatusCode, Text As String, Response As HttpResponseMessage)
        Dim request As New HttpRequestMessage(New HttpMethod(method), Site.BaseUrl & path)
        If body IsNot Nothing Then request.Content = New ByteArrayContent(body)
        Dim response As HttpResponseMessage = Client.SendAsync(request).Result
        Return (response.StatusCode, Encoding.ASCII.GetString(response.Content.ReadAsByteArrayAsync().Result), response)
    End Function

    Private Function Post(path As String, body As String) As (Status As HttpStatusCode, Text As String, Response As HttpResponseMessage)
        Return Send("POST", path, Encoding.ASCII.GetBytes(body))
    End Function

    ''' <summary>Calls a WebMethod with a plain SOAP 1.1 post; returns its result text.</summary>
    Private Function Soap(method As String, ParamArray args() As Object) As String
        Dim xml As New StringBuilder()
        xml.Append("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>")
        xml.Append("<" & method & " xmlns=""http://tempuri.org/"">")
        ' args alternate element name and value, so the loop steps by two; an odd count makes
        ' args(i + 1) run past the end and throw.
        For i As Integer = 0 To args.Length - 1 Step 2
            ' Only the value is HTML-encoded, so a value holding < or & still forms valid XML;
            ' element names are written as given.
            xml.Append("<" & args(i) & ">" & WebUtility.HtmlEncode(CStr(args(i + 1))) & "</" & args(i) & ">")
        Next
        xml.Append("</" & method & "></soap:Body></soap:Envelope>")
        Dim content As New StringContent(xml.ToString(), Encoding.UTF8, "text/xml")
        ' SOAP 1.1 requires the SOAPAction header value in double quotes, which is why the quotes
        ' are doubled inside the string.
        content.Headers.Add("SOAPAction", """http://tempuri.org/" & method & """")
        Dim response As HttpResponseMessage = Client.PostAsync(Site.BaseUrl & "WebService.asmx", content).Result
        Dim text As String = response.Content.ReadAsStringAsync().Result
        ' A SOAP fault comes back with a non-success status, so the test fails here and shows the
        ' fault body.
        Assert.True(response.IsSuccessStatusCode, text)
        ' The second alternative matches an empty self-closing result element; group 1 is then
        ' empty and the method returns "", which is how calls such as DeviceCommand_Reboot report
        ' nothing.
        Dim m As Match = Regex.Match(text, "<" & method & "Result>(.*?)</" & method & "Result>|<" & method & "Result\s*/>", RegexOptions.Singleline)
        Assert.True(m.Success, text)
        ' The result text arrives XML-escaped, so decoding restores characters such as & and <
        ' before tests compare it.
        Return WebUtility.HtmlDecode(m.Groups(1).Value)
    End Function

    ''' <summary>A WebMethod called with the API login.</summary>
    Private Function Api(method As String, ParamArray args() As Object) As String
        ' The credentials go first, then the caller's pairs, keeping the element order the service
        ' declares for each method.
        Return Soap(method, New Object() {"UserName", ApiUser, "Password", ApiCode}.Concat(args).ToArray())
    End Function

    ''' <summary>A blank 24-bit BMP file of this size.</summary>
    Private Shared Function Bitmap(width As Integer, height As Integer) As Byte()
        ' Each BMP pixel row is padded to a multiple of four bytes: for width 5, 15 + 3 = 18 and
        ' clearing the low two bits gives 16; for width 1000, 3003 becomes 3000.
        Dim rowSize As Integer = (width * 3 + 3) And Not 3
        ' The 54-byte header (a 14-byte file header and a 40-byte info header) is followed by
        ' zeroed pixel rows, so the picture is all black.
        Dim data(54 + rowSize * height - 1) As Byte
        data(0) = AscW("B"c) : data(1) = AscW("M"c)
        ' Offset 2 holds the whole file size; offset 10 holds where pixel data starts, which is 54
        ' here.
        BitConverter.GetBytes(data.Length).CopyTo(data, 2)
        BitConverter.GetBytes(54).CopyTo(data, 10)
        BitConverter.GetBytes(40).CopyTo(data, 14)
        ' Width and height sit at offsets 18 and 22, planes at 26 (always 1) and bits per pixel at
        ' 28.
        BitConverter.GetBytes(width).CopyTo(data, 18)
        BitConverter.GetBytes(height).CopyTo(data, 22)
        BitConverter.GetBytes(CShort(1)).CopyTo(data, 26)
        BitConverter.GetBytes(CShort(24)).CopyTo(data, 28)
        Return data
    End Function

    ''' <summary>Width and height of a PNG or BMP file.</summary>
    Private Shared Function ImageSize(file As Byte()) As (Integer, Integer)
        ' A PNG file starts with byte 0x89; anything else is read as BMP.
        If file(0) = &H89 Then
            ' PNG stores its IHDR width and height big-endian at offsets 16 and 20, so the bytes
            ' are shifted together by hand, since BitConverter reads little-endian on the usual
            ' platforms.
            Dim be = Function(at As Integer) (CInt(file(at)) << 24) Or (CInt(file(at + 1)) << 16) Or (CInt(file(at + 2)) << 8) Or file(at + 3)
            Return (be(16), be(20))
        End If
        ' BMP height is negative for top-down images, so its absolute value is taken.
        Return (BitConverter.ToInt32(file, 18), Math.Abs(BitConverter.ToInt32(file, 22)))
    End Function

    <Fact>
    Public Sub KnownSerialPingsOkAndRecordsTheTimeUnknownSerialIsTurnedAway()
        Dim serial As String = NewDevice()
        Dim known = Send("GET", "ping.aspx?SN=" & serial)
        Assert.Equal(HttpStatusCode.OK, known.Status)
        Assert.Equal("OK" & vbCr, known.Text)
        Dim lastPing As Date = CDate(DatabaseConnection.Scalar("SELECT LastPing FROM devices WHERE SerialNumber = @p0", serial))
        ' A two-minute tolerance absorbs clock drift between the test host and the database
        ' server.
        Assert.True(Math.Abs((Date.Now - lastPing).TotalMinutes) < 2)

        Dim unknown = Send("GET", "ping.aspx?SN=NO-SUCH-SERIAL")
        ' An unknown serial gets 429 with a Retry-After of ten seconds rather than a plain error,
        ' so the device backs off and tries again.
        Assert.Equal(429, CInt(unknown.Status))
        Assert.Equal("Error Occured" & vbCr, unknown.Text)
        Assert.Equal("10", unknown.Response.Headers.GetValues("Retry-After").First())
    End Sub

    <Fact>
    Public Sub OptionsHandshakeGivesTheDeviceItsStampsAndTimeZone()
        Dim serial As String = NewDevice()
        DatabaseConnection.Execute("UPDATE devices SET TransactionStamp = '123', OpStamp = '456', TimeZone = '5' WHERE SerialNumber = @p0", serial)
        Dim reply = Send("GET", "cdata.aspx?SN=" & serial & "&options=all&pushver=2.4.1")
        Assert.Equal(HttpStatusCode.OK, reply.Status)
        ' The reply starts with the stamps stored for the device; ATTLOGStamp is always None, and
        ' the test expects PhotoStamp to carry the TransactionStamp value, 123.
        Assert.StartsWith("GET OPTION FROM: " & serial & vbCr & "Stamp=123" & vbCr & "ATTLOGStamp=None" & vbCr & "OpStamp=456" & vbCr, reply.Text)
        Assert.Contains(vbCr & "PhotoStamp=123" & vbCr, reply.Text)
        ' The option block ends with a blank line and then OK, each line ending in CR.
        Assert.Contains(vbCr & "TimeZone=5" & vbCr & "Encrypt=0" & vbCr & vbCr & "OK" & vbCr, reply.Text)
    End Sub

    <Fact>
    Public Sub TwoPunchesSentTwiceAreListedOnceEachWithTheirDetails()
        Dim serial As String = NewDevice()
        ' Each ATTLOG line is tab-separated; the asserts below show the third field 0 read as IN
        ' and 1 as OUT, the fourth 1 as Fingerprint and 15 as Face, and the fifth as the work
        ' code.
        Dim body As String = "DPE1" & vbTab & "2026-03-02 08:01:02" & vbTab & "0" & vbTab & "1" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbLf &
                             "DPE1" & vbTab & "2026-03-02 17:30:00" & vbTab & "1" & vbTab & "15" & vbTab & "7" & vbTab & "0" & vbTab & "0" & vbLf
        ' The same two punches are posted under two stamps; listing only two rows afterwards
        ' proves repeat punches are not stored twice.
        For Each stamp As String In {"100", "101"}
            Dim reply = Post("cdata.aspx?SN=" & serial & "&table=ATTLOG&Stamp=" & stamp, body)
            Assert.Equal(HttpStatusCode.OK, reply.Status)
            Assert.Equal("OK" & vbCr, reply.Text)
        Next
        Dim logs As New System.Data.DataTable()
        Dim err As New eBioServerLibrary.Data.Common.ErrorObj()
        Manage.DeviceManagement.GetDeviceLogs(logs, "0", "", "", "2026-03-02", "2026-03-03", err)
        ' The filter narrows the day's logs to this test's serial because other tests write to the
        ' same database; sorting by LogDate makes row 0 the morning punch.
        Dim rows = logs.Select("SerialNumber = '" & serial & "'", "LogDate")
        Assert.Equal("", err.Message)
        Assert.Equal(2, rows.Length)
        Assert.Equal(New Date(2026, 3, 2, 8, 1, 2), CDate(rows(0)("LogDate")))
        Assert.Equal("IN", rows(0)("Direction"))
        Assert.Equal("Fingerprint", rows(0)("VerificationTypeName"))
        Assert.Equal("OUT", rows(1)("Direction"))
        Assert.Equal("7", rows(1)("WorkCode"))
        Assert.Equal("Face", rows(1)("VerificationTypeName"))
        ' The stored stamp follows the most recent upload, 101, not the first one.
        Assert.Equal("101", DatabaseConnection.Scalar("SELECT TransactionStamp FROM devices WHERE SerialNumber = @p0", serial))
    End Sub

    <Fact>
    Public Sub UserAndOperationLogUploadStoresTheDevicesUsersAndItsLog()
        Dim serial As String = NewDevice()
        ' One OPERLOG post can mix USER, OPLOG and FP lines; the USER line feeds deviceusers,
        ' OPLOG feeds deviceoplogs and the FP template feeds employeebiometrics under FID 3.
        Dim body As String = "USER PIN=DPU1" & vbTab & "Name=Ann Lee" & vbTab & "Pri=14" & vbTab & "Passwd=" & vbTab & "Card=[0012]" & vbTab & "Grp=1" & vbTab & "TZ=0000000100000000" & vbTab & "Verify=0" & vbLf &
                             "OPLOG 4" & vbTab & "0" & vbTab & "2026-03-02 09:00:00" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbLf &
                             "FP PIN=DPU1" & vbTab & "FID=3" & vbTab & "Size=4" & vbTab & "Valid=1" & vbTab & "TMP=QUJDRA==" & vbLf
        Dim reply = Post("cdata.aspx?SN=" & serial & "&table=OPERLOG&OpStamp=77", body)
        Assert.Equal("OK" & vbCr, reply.Text)
        Dim id As Integer = DeviceIdOf(serial)
        Dim users As New System.Data.DataTable()
        DatabaseConnection.Fill(users, "SELECT EmployeeCode, Name, Privilege, Card, GroupId FROM deviceusers WHERE DeviceId = @p0", id)
        Assert.Equal(1, users.Rows.Count)
        Assert.Equal("Ann Lee", users.Rows(0)("Name"))
        Assert.Equal("14", users.Rows(0)("Privilege"))
        Assert.Equal("[0012]", users.Rows(0)("Card"))
        Assert.Equal(4L, CLng(DatabaseConnection.Scalar("SELECT OPCode FROM deviceoplogs WHERE DeviceId = @p0 AND OPLogDate = '2026-03-02 09:00:00'", id)))
        Assert.Equal("QUJDRA==", DatabaseConnection.Scalar("SELECT Template FROM employeebiometrics WHERE EmployeeCode = 'DPU1' AND BiometricType = 'FP' AND BiometricIndex = 3"))
        ' The OpStamp from the query string is saved on the device so the next handshake reports
        ' it.
        Assert.Equal("77", DatabaseConnection.Scalar("SELECT OpStamp FROM devices WHERE DeviceId = @p0", id))
    End Sub

    <Fact>
    Public Sub RebootQueuedThroughTheServiceIsServedOnceAndClosedByTheResult()
        Dim serial As String = NewDevice()
        Assert.Equal("", Api("DeviceCommand_Reboot", "DeviceSerialNumber", serial))
        ' Only one command exists for this new device, so the scalar query finds the reboot just
        ' queued.
        Dim commandId As Integer = CInt(DatabaseConnection.Scalar("SELECT DeviceCommandId FROM devicecommands WHERE DeviceId = @p0", DeviceIdOf(serial)))

        Dim served = Send("GET", "getrequest.aspx?SN=" & serial)
        ' getrequest serves the command as C:id:text, then CR, OK and CR; a second request sees
        ' only the trailer, showing that a served command is not sent again.
        Assert.Equal("C:" & commandId & ":REBOOT" & vbLf & vbCr & "OK" & vbCr, served.Text)
        Assert.Equal(vbCr & "OK" & vbCr, Send("GET", "getrequest.aspx?SN=" & serial).Text)

        ' The device reports the result as ID, Return and CMD pairs; the Return value ends up in
        ' ReturnValue.
        Dim result = Post("devicecmd.aspx?SN=" & serial, "ID=" & commandId & "&Return=0&CMD=REBOOT" & vbLf)
        Assert.Equal("OK" & vbCr, result.Text)
        Assert.Equal("0", DatabaseConnection.Scalar("SELECT ReturnValue FROM devicecommands WHERE DeviceCommandId = @p0", commandId))
    End Sub

    <Fact>
    Public Sub PhotoUploadIsStoredAgainstThePunch()
        Dim serial As String = NewDevice()
        ' A ten-byte body that begins and ends with the JPEG start and end markers is enough,
        ' since the server stores the bytes as they are.
        Dim image As Byte() = {&HFF, &HD8, &HFF, &HE0, 0, 16, &H20, &H41, &HFF, &HD9}
        ' The PIN value carries the punch time (14 digits) and the employee code after the dash;
        ' the query below expects both to be parsed out of it.
        Dim header As String = "PIN=20260302080102-DPE2.jpg" & vbLf & "SN=" & serial & vbLf & "size=" & image.Length & vbLf & "CMD=uploadphoto"
        ' The text header and the raw image are separated by one zero byte, as the device sends
        ' them.
        Dim body As Byte() = Encoding.ASCII.GetBytes(header).Concat({CByte(0)}).Concat(image).ToArray()
        Dim reply = Send("POST", "fdata.aspx?SN=" & serial & "&table=ATTPHOTO&Stamp=5", body)
        Assert.Equal("OK" & vbCr, reply.Text)
        Dim rows As New System.Data.DataTable()
        DatabaseConnection.Fill(rows, "SELECT FileName, Header, Photo FROM devicelogphotos WHERE DeviceId = @p0 AND EmployeeCode = 'DPE2' AND LogDate = '2026-03-02 08:01:02'", DeviceIdOf(serial))
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal("20260302080102-DPE2.jpg", rows.Rows(0)("FileName"))
        ' Only the text before the zero byte is kept as Header, and the bytes after it become
        ' Photo.
        Assert.Equal(header, rows.Rows(0)("Header"))
        Assert.Equal(image, CType(rows.Rows(0)("Photo"), Byte()))
    End Sub

    <Fact>
    Public Sub ASecondRequestFromASerialStillBeingServedGets429()
        Dim serial As String = NewDevice()
        Dim body As New StringBuilder()
        ' Ten thousand punches a minute apart make the upload slow enough for pings to arrive
        ' while it is still running.
        For i As Integer = 0 To 9999
            body.Append("DPE3" & vbTab & New Date(2026, 4, 1).AddMinutes(i).ToString("yyyy-MM-dd HH:mm:ss") & vbTab & "0" & vbTab & "1" & vbLf)
        Next
        ' On .NET Framework, requests to one host are capped per ServicePoint; raising the limit
        ' stops the pings from queuing behind the upload on the client side.
        ServicePointManager.DefaultConnectionLimit = Math.Max(ServicePointManager.DefaultConnectionLimit, 8)
        Dim uploader As New HttpClient() With {.Timeout = TimeSpan.FromMinutes(3)}
        ' A separate client carries the upload so its pending request cannot hold up the shared
        ' client's pings.
        Dim upload = uploader.PostAsync(Site.BaseUrl & "cdata.aspx?SN=" & serial & "&table=ATTLOG&Stamp=1", New StringContent(body.ToString()))
        Dim busy As Boolean = False
        ' The short pause lets the upload reach the server first; a ping sent before that would
        ' simply be answered OK.
        Threading.Thread.Sleep(300)
        ' Pings repeat until one gets 429 or the upload ends; if the upload finishes first, busy
        ' stays False and the assert below fails.
        Do Until upload.IsCompleted OrElse busy
            Dim ping = Send("GET", "ping.aspx?SN=" & serial)
            If CInt(ping.Status) = 429 Then
                busy = True
                Assert.Equal("Error Occured" & vbCr, ping.Text)
            End If
        Loop
        Assert.True(busy, "no ping overlapped the upload")
        Assert.Equal("OK" & vbCr, upload.Result.Content.ReadAsStringAsync().Result)
        ' Once the upload is done, the serial is no longer busy and pings succeed again.
        Assert.Equal("OK" & vbCr, Send("GET", "ping.aspx?SN=" & serial).Text)
    End Sub

    <Fact>
    Public Sub EveryWebMethodGroupAnswersErrorToABadLogin()
        Dim serial As String = NewDevice()
        ' IseSSLebioServer takes no login and is expected to answer "1".
        Assert.Equal("1", Soap("IseSSLebioServer"))
        ' Each entry holds the method name followed by its own name and value pairs, without the
        ' login.
        For Each call_ As Object() In {
            New Object() {"UpdateLocation", "LocationCode", "DP-X", "LocationDescription", "x"},
            New Object() {"GetEmployeeDetails", "EmployeeCode", "DPE1"},
            New Object() {"GetEmployeePunchLogs", "EmployeeCode", "DPE1", "AttendanceDate", "2026-03-02"},
            New Object() {"GetDeviceList", "Location", ""},
            New Object() {"GetDeviceLogs", "Location", "", "LogDate", "2026-03-02"},
            New Object() {"UpdateDeviceTimePeriod", "DeviceSerialNumber", serial, "TimePeriodId", "1", "Sunday", "08:00-17:00", "Monday", "08:00-17:00", "Tuesday", "08:00-17:00",
                          "Wednesday", "08:00-17:00", "Thursday", "08:00-17:00", "Friday", "08:00-17:00", "Saturday", "08:00-17:00"},
            New Object() {"DeviceCommand_Reboot", "DeviceSerialNumber", serial}}
            ' Skip(1) drops the method name, and the wrong password takes the place of the real
            ' code.
            Dim args As Object() = New Object() {"UserName", ApiUser, "Password", "wrong"}.Concat(call_.Skip(1)).ToArray()
            Assert.Equal("error", Soap(CStr(call_(0)), args))
        Next
        ' The rejected reboot call must queue nothing for the device.
        Assert.Equal(0L, CLng(DatabaseConnection.Scalar("SELECT COUNT(*) FROM devicecommands WHERE DeviceId = @p0", DeviceIdOf(serial))))
    End Sub

    <Fact>
    Public Sub LocationsAreAddedAndDeletedThroughTheService()
        Assert.Equal("success", Api("UpdateLocation", "LocationCode", "DP-WS", "LocationDescription", "From the service"))
        Assert.Equal("From the service", DatabaseConnection.Scalar("SELECT Description FROM locations WHERE Code = 'DP-WS'"))
        Assert.Equal("success", Api("DeleteLocation", "LocationCode", "DP-WS"))
        ' The second delete finds no location and reports error.
        Assert.Equal("error", Api("DeleteLocation", "LocationCode", "DP-WS"))
    End Sub

    <Fact>
    Public Sub EmployeesAreKeptWithPhotoTimePeriodsAndListedThroughTheService()
        ' The role and verification type are not valid values; the details below show they fall
        ' back to Normal User and 0, with default expiry dates and GroupId 1.
        Assert.Equal("success", Api("UpdateEmployee", "EmployeeCode", "DPW1", "EmployeeName", "Wes", "EmployeeLocation", "DP-HQ", "EmployeeRole", "Boss", "EmployeeVerificationType", "22"))
        Assert.Equal("EmployeeName=Wes,EmployeeLocation=DP-HQ,EmployeeRole=Normal User,EmployeeVerificationType=0,EmployeeExpiryFrom=2000-01-01,EmployeeExpiryTo=3000-01-01,GroupId=1",
                     Api("GetEmployeeDetails", "EmployeeCode", "DPW1"))
        Assert.Equal("success", Api("UpdateEmployeePhoto", "EmployeeCode", "DPW1", "EmployeePhoto", Convert.ToBase64String(Bitmap(1000, 500))))
        ' The Photo column holds Base64 text that is encrypted again, so it is decrypted first and
        ' then decoded into bytes.
        Dim stored As Byte() = Convert.FromBase64String(Utilities.Encryption64.Decrypt(CStr(DatabaseConnection.Scalar("SELECT Photo FROM employees WHERE EmployeeCode = 'DPW1'")), "PHOTO_ENCRYPTION_KEY"))
        ' A 1000 by 500 upload is stored as 850 by 425, keeping the 2:1 ratio.
        Assert.Equal((850, 425), ImageSize(stored))
        ' GetEmployeePhoto returns the decrypted AIFace value, not the Photo column, so that field
        ' is seeded directly.
        DatabaseConnection.Execute("UPDATE employees SET AIFace = @p0 WHERE EmployeeCode = 'DPW1'", Utilities.Encryption64.Encrypt("RkFDRQ==", "FACE_ENCRYPTION_KEY"))
        Assert.Equal("RkFDRQ==", Api("GetEmployeePhoto", "EmployeeCode", "DPW1"))
        Assert.Equal("success", Api("UpdateEmployeeLocationTimePeriod", "EmployeeCode", "DPW1", "LocationCode", "DP-HQ", "Tp1", "3", "Tp2", "0", "Tp3", "7"))
        ' The three time periods are stored joined by bars in the order Tp1, Tp2, Tp3.
        Assert.Equal("3|0|7", DatabaseConnection.Scalar("SELECT s.Settings FROM employeelocationsettings s JOIN employees e ON e.EmployeeId = s.EmployeeId WHERE e.EmployeeCode = 'DPW1' AND s.LocationCode = 'DP-HQ'"))
        ' An empty location lists every employee code, joined by commas.
        Assert.Contains("DPW1", Api("GetEmployeeCodes", "EmployeeLocation", "").Split(","c))
        Assert.Equal("error", Api("GetEmployeeCodes", "EmployeeLocation", "NO-SUCH-LOC"))
        Assert.Equal("success", Api("DeleteEmployee", "EmployeeCode", "DPW1"))
        ' After deletion GetEmployeeDetails returns an empty string rather than error.
        Assert.Equal("", Api("GetEmployeeDetails", "EmployeeCode", "DPW1"))
    End Sub

    <Fact>
    Public Sub EmployeesSavedAtALocationAreListedForIt()
        Assert.Equal("success", Api("UpdateLocation", "LocationCode", "DP-C", "LocationDescription", "Push tests C"))
        ' Each pair is an employee code and its location; only the two at DP-C should be listed.
        For Each e In {({"DPS1", "DP-C"}), ({"DPS2", "DP-C"}), ({"DPS3", "DP-B"})}
            Assert.Equal("success", Api("UpdateEmployee", "EmployeeCode", e(0), "EmployeeName", e(0), "EmployeeLocation", e(1), "EmployeeRole", "Normal User", "EmployeeVerificationType", "1"))
        Next
        ' The codes come back comma-joined in DPS1, DPS2 order, with no DP-B employee among them.
        Assert.Equal("DPS1,DPS2", Api("GetEmployeeCodes", "EmployeeLocation", "DP-C"))
    End Sub

    <Fact>
    Public Sub UpdateEmployeeExStoresGroupOneWhenNoGroupIsGiven()
        Assert.Equal("success", Api("UpdateEmployeeEx", "EmployeeCode", "DPX1", "EmployeeName", "Xu", "EmployeeLocation", "DP-HQ", "EmployeeRole", "Admin User",
                                    "EmployeeVerificationType", "1", "EmployeeExpiryFrom", "2026-01-01", "EmployeeExpiryTo", "2027-01-01", "EmployeeCardNumber", "44'55", "GroupId", "", "EmployeePhoto", ""))
        Assert.EndsWith(",EmployeeExpiryFrom=2026-01-01,EmployeeExpiryTo=2027-01-01,GroupId=1", Api("GetEmployeeDetails", "EmployeeCode", "DPX1"))
        Assert.Equal("4455", DatabaseConnection.Scalar("SELECT EmployeeRFIDNumber FROM employees WHERE EmployeeCode = 'DPX1'"))
    End Sub

    <Fact>
    Public Sub DevicesPunchesAndLogsAreListedThroughTheService()
        Assert.Equal("success", Api("UpdateDevice", "DeviceSerialNumber", "DPWSDEV", "DeviceName", "Service gate", "DeviceDiretion", "IN", "DeviceType", "", "TimeZone", "2",
                                    "DeviceActivationCode", "", "Location", "DP-HQ", "IsAttendanceDevice", "1"))
        ' Each device appears as name, serial and location code followed by a semicolon.
        Assert.Contains("Service gate,DPWSDEV,DP-HQ;", Api("GetDeviceList", "Location", "DP-HQ"))
        ' The employee belongs to DP-B, so punches on the DP-HQ device fall outside that location.
        DatabaseConnection.Execute("INSERT IGNORE INTO employees (EmployeeCode, EmployeeName, Location) VALUES ('DPL1', 'Lou', 'DP-B')")
        Dim body As String = "DPL1" & vbTab & "2026-05-06 08:00:00" & vbTab & "1" & vbTab & "1" & vbLf & "DPL1" & vbTab & "2026-05-06 12:30:00" & vbTab & "1" & vbTab & "1" & vbLf &
                             "DPL1" & vbTab & "2026-05-06 17:05:00" & vbTab & "1" & vbTab & "1" & vbLf
        Assert.Equal("OK" & vbCr, Post("cdata.aspx?SN=DPWSDEV&table=ATTLOG&Stamp=1", body).Text)
        ' Only the ATTLOG post has touched this device, so it must be what set the last ping.
        Assert.NotEqual("", Api("GetDeviceLastPing", "DeviceSerialNumber", "DPWSDEV"))
        ' The reply is the first punch, the last punch, then every punch time of the day joined by
        ' commas.
        Assert.Equal("2026-05-06 08:00:00;2026-05-06 17:05:00;08:00:00,12:30:00,17:05:00", Api("GetEmployeePunchLogs", "EmployeeCode", "DPL1", "AttendanceDate", "2026-05-06"))
        Dim logs As String = Api("GetDeviceLogs", "Location", "DP-HQ", "LogDate", "2026-05-06")
        Assert.Contains("2026-05-06 12:30:00,DPL1,Service gate,DP-HQ,IN;", logs)
        ' Lou may punch at DP-B only, so the punches at DP-HQ are illegal.
        Assert.Contains("2026-05-06 17:05:00,DPL1,Service gate,DP-HQ;", Api("GetDeviceIllegalLogs", "Location", "DP-HQ", "LogDate", "2026-05-06"))
        ' The lowest log id for this employee is the 08:00 punch, the start point for the id-based
        ' listing.
        Dim firstId As Long = CLng(DatabaseConnection.Scalar("SELECT MIN(DeviceLogId) FROM devicelogs WHERE EmployeeCode = 'DPL1'"))
        ' Lines may end in CRLF or LF, so both are split on and blank entries dropped.
        Dim byId As String() = Api("GetDeviceLogsByLogId", "Location", "DP-HQ", "LogId", firstId.ToString(), "LogCount", "2").Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        ' The two rows are expected under consecutive ids, the first one and the next, as the
        ' three punches were inserted in order.
        Assert.Equal({firstId & ",2026-05-06 08:00:00,DPL1,Service gate,DP-HQ,IN;", (firstId + 1) & ",2026-05-06 12:30:00,DPL1,Service gate,DP-HQ,IN;"}, byId)
        Assert.Equal("success", Api("UpdateDeviceTimePeriod", "DeviceSerialNumber", "DPWSDEV", "TimePeriodId", "2", "Sunday", "08:00-17:00", "Monday", "08:00-17:00", "Tuesday", "08:00-17:00",
                                    "Wednesday", "08:00-17:00", "Thursday", "08:00-17:00", "Friday", "08:00-17:00", "Saturday", "09:00-13:00"))
        Assert.Equal("09:00-13:00", DatabaseConnection.Scalar("SELECT Saturday FROM devicetimeperiods WHERE DeviceId = @p0 AND TimePeriodId = 2", DeviceIdOf("DPWSDEV")))
        Assert.Equal("success", Api("DeleteDevice", "DeviceSerialNumber", "DPWSDEV"))
        ' Deleting a device that is already gone reports error.
        Assert.Equal("error", Api("DeleteDevice", "DeviceSerialNumber", "DPWSDEV"))
    End Sub
End Class
