Imports System.Collections.Concurrent
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports eBioServerLibrary
Imports eBioServerLibrary.Utilities
Imports Xunit

''' <summary>
''' Utilities pages: the CSV exports, the imports that read them back, the parallel-database and
''' webhook settings, and the sync loop of global.asax reaching a second database, a webhook
''' receiver and an FTP server on this machine.
''' </summary>
<Collection("Site")>
Public Class UtilitiesPagesTests
    ''' <summary>
    ''' Shared fixture of the "Site" collection. xUnit gives this one instance to every class in
    ''' that collection and runs those classes one after another, so the settings switched on here
    ''' (parallel database, webhook, file upload) all act on the same running site.
    ''' </summary>
    Private ReadOnly Site As SiteFixture
    ''' <summary>
    ''' Computed once in invariant yyyy-MM-dd form, the same shape the exports, webhook bodies and
    ''' upload file write, so assertions can splice it straight into the expected text.
    ''' </summary>
    Private Shared ReadOnly Today As String = Now.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so attendance is enabled before every test rather
    ''' than once.
    ''' </summary>
    Public Sub New(site As SiteFixture)
        Me.Site = site
        site.EnableAttendance()
    End Sub

    ''' <summary>
    ''' Each call makes a separate browser with its own cookies. A test can therefore open a second
    ''' session, as the OLE DB test does to show the site still answers.
    ''' </summary>
    Private Function SignedIn() As Browser
        Dim b As New Browser(Site)
        b.SignInBehindLicence()
        Return b
    End Function

    ''' <summary>
    ''' Reads the arguments as key, value, key, value: V("a", "1", "b", "2") gives {a=1, b=2}. A
    ''' repeated key keeps its later value.
    ''' </summary>
    Private Shared Function V(ParamArray pairs() As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            d(pairs(i)) = pairs(i + 1)
        Next
        Return d
    End Function

    Private Shared Sub Sql(text As String, ParamArray values() As Object)
        DatabaseConnection.Execute(text, values)
    End Sub

    ''' <summary>
    ''' INSERT IGNORE lets every test call this whether or not an earlier run already left the
    ''' location. The code doubles as its description.
    ''' </summary>
    Private Shared Sub Location(code As String)
        Sql("INSERT IGNORE INTO locations (Code, Description) VALUES (@p0, @p0)", code)
    End Sub

    ''' <summary>Posts the current page's form as multipart/form-data with the CSV in fleup_Employee, as a browser does.</summary>
    Private Shared Function Upload(b As Browser, csv As String, Optional values As Dictionary(Of String, String) = Nothing, Optional fileName As String = "list.csv") As WebPage
        ' Rebuilds what a browser would send. Hidden fields such as the page's state come first,
        ' then each select's value, then the button, then the caller's overrides. Later entries
        ' overwrite earlier ones by name.
        Dim fields As New Dictionary(Of String, String)
        ' Values are HTML-decoded because the page writes them entity-encoded inside attributes,
        ' and the server expects them back as they were before encoding.
        For Each tag As Match In Regex.Matches(b.Current.Html, "<input[^>]*type=""hidden""[^>]*>")
            fields(Regex.Match(tag.Value, "\bname=""([^""]*)""").Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(tag.Value, "\bvalue=""([^""]*)""").Groups(1).Value)
        Next
        For Each sel As Match In Regex.Matches(b.Current.Html, "<select[^>]*name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            ' A select posts its option marked selected, or else its first option, as a browser
            ' does.
            Dim opt As Match = Regex.Match(sel.Groups(2).Value, "<option[^>]*selected[^>]*value=""([^""]*)""")
            If Not opt.Success Then opt = Regex.Match(sel.Groups(2).Value, "<option[^>]*value=""([^""]*)""")
            fields(sel.Groups(1).Value) = WebUtility.HtmlDecode(opt.Groups(1).Value)
        Next
        ' A non-empty value under the button's name makes the server treat btn_OK as the clicked
        ' button.
        fields("btn_OK") = "x"
        If values IsNot Nothing Then
            For Each pair In values
                fields(pair.Key) = pair.Value
            Next
        End If
        ' The file input only reaches the server's upload control inside a multipart body, so the
        ' whole form goes as multipart.
        Dim form As New MultipartFormDataContent()
        For Each pair In fields
            form.Add(New StringContent(pair.Value), pair.Key)
        Next
        Dim file As New ByteArrayContent(Encoding.UTF8.GetBytes(csv))
        file.Headers.ContentType = New Headers.MediaTypeHeaderValue("text/csv")
        ' The CSV goes as UTF-8 bytes under the field name the import pages read. It carries a
        ' filename, so the server treats it as an uploaded file.
        form.Add(file, "fleup_Employee", fileName)
        ' The action is resolved against the current URL, so a relative action such as
        ' "ImportDevices.aspx" lands in the same folder as the page.
        Dim action As String = WebUtility.HtmlDecode(Regex.Match(b.Current.Html, "<form[^>]*action=""([^""]*)""").Groups(1).Value)
        ' Automatic cookies are off so that the Cookie header below, copied from the Browser's
        ' session, is sent exactly. The upload then runs in the signed-in session.
        Using client As New HttpClient(New HttpClientHandler With {.UseCookies = False})
            Dim request As New HttpRequestMessage(HttpMethod.Post, New Uri(b.Current.Url, action)) With {.Content = form}
            request.Headers.Add("Cookie", "ASP.NET_SessionId=" & b.Cookie("ASP.NET_SessionId") & "; AuthToken=" & b.Cookie("AuthToken"))
            request.Headers.Referrer = b.Current.Url
            Using response As HttpResponseMessage = client.SendAsync(request).Result
                ' The response replaces the browser's current page, so Result and later Get or
                ' Post calls see the page the import produced.
                b.Current = New WebPage With {.Url = request.RequestUri, .Status = response.StatusCode, .Html = response.Content.ReadAsStringAsync().Result}
            End Using
        End Using
        ' A non-200 answer fails the test here, rather than later as a confusing mismatch of
        ' messages.
        Assert.Equal(HttpStatusCode.OK, b.Current.Status)
        Return b.Current
    End Function

    ''' <summary>The import's message: "Imported Successfully", or the error text.</summary>
    Private Shared Function Result(page As WebPage) As String
        ' Errors appear as text after "Error:" closed by a font tag. When that is present it is
        ' returned instead of lblSuccess, so a page showing an error yields the error text.
        Dim errorText As Match = Regex.Match(page.Html, "Error:([^<]*)</font>")
        If errorText.Success Then Return WebUtility.HtmlDecode(errorText.Groups(1).Value)
        Return page.Text("lblSuccess")
    End Function

    ''' <summary>Waits until the condition holds (the sync loop passes about once a second).</summary>
    Private Shared Sub WaitFor(condition As Func(Of Boolean), what As String)
        ' 240 tries 500 ms apart allow about two minutes before failing, which covers many passes
        ' of the sync loop.
        For i As Integer = 1 To 240
            If condition() Then Return
            Threading.Thread.Sleep(500)
        Next
        ' Reached only when the condition never held. The message names what was awaited.
        Assert.True(False, "Timed out waiting for " & what)
    End Sub

    <Fact>
    Public Sub AttendanceEmployeesImportFromTheirExportFormatAndRefuseAnUnknownLocation()
        ' The location must exist before the import, since a row naming an unknown location is
        ' refused.
        Location("UPA-HQ")
        Dim header As String = "EmployeeCode,EmployeeName,Location,Department,Designation,Default Shift Code,Weekly Off 1,Weekly Off 2,Weekly Off 2 Weeks,All Attendance Punch,Reporting To,Work Status,Is Overtime Applicable,Password"
        Dim b As Browser = SignedIn()
        b.Get("Utilities/ImportAttendanceEmployees.aspx")
        ' The two rows differ in weekly offs, punch, overtime and password columns, and both must
        ' import.
        Assert.Equal("Imported Successfully", Result(Upload(b, header & vbCrLf &
            "ID=UPA1,Ada Park,UPA-HQ,Sales,Clerk,,Sunday,Saturday,""1,3"",No,""Codes="",Working,No," & vbCrLf &
            "ID=UPA2,Ben Park,UPA-HQ,Ops,Lead,,Sunday,None,"""",Yes,""Codes="",Working,Yes,pw" & vbCrLf)))
        ' The employees page and the export filter take the location's Id, not its code.
        Dim hq As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = 'UPA-HQ'"))
        Assert.Contains("Ada Park", b.Get("Attendance/Employees.aspx?Location=" & hq).Html)

        b.Get("Utilities/ExportAttendanceEmployees.aspx")
        ' Posting btn_OK returns the CSV itself as the response body.
        Dim csv As String = b.Post("btn_OK", V("drpLocation", hq)).Html
        Assert.StartsWith(header & vbCrLf, csv)
        ' The exported line must match the imported one field for field, including the quoted
        ' "1,3" and the empty last column. This is what lets the import read its own export.
        Assert.Contains("ID=UPA1,Ada Park,UPA-HQ,Sales,Clerk,,Sunday,Saturday,""1,3"",No,""Codes="",Working,No," & vbCrLf, csv)

        ' No row is saved when one row fails; the error names the failing line, the last here.
        b.Get("Utilities/ImportAttendanceEmployees.aspx")
        Assert.Equal("Line 3 - Please select the Location.", Result(Upload(b, header & vbCrLf &
            "ID=UPA3,Cy Park,UPA-HQ,,,,Sunday,None,"""",No,""Codes="",Working,No," & vbCrLf &
            "ID=UPA4,Di Park,NOWHERE,,,,Sunday,None,"""",No,""Codes="",Working,No," & vbCrLf)))
        Assert.Null(DatabaseConnection.Scalar("SELECT EmployeeId FROM employees WHERE EmployeeCode = 'UPA3'"))
    End Sub

    ''' <summary>
    ''' Shared by the access-control tests so that import and export are checked against one header.
    ''' </summary>
    Private Const AccessControlHeader As String = "EmployeeCode,EmployeeName,Base Location,Access Location,Role,Card Number,Verification Type,Expiry From,Expiry To,Group Id,FP Count,Face Count,AI Face Count,Palm Count"

    <Fact>
    Public Sub AccessControlEmployeesImportAddThenDeleteFromTheirExportFormat()
        Location("UPC-HQ")
        ' The same two rows are reused for the add, the export check and both deletes.
        Dim rows As String = "ID=UPC1,Cal Ray,UPC-HQ,""UPC-HQ"",Admin User,CARD=778,Card,DateTime=2026-01-01 00:00:00,DateTime=2027-01-01 00:00:00,2,0,0,0,0" & vbCrLf &
                             "ID=UPC2,Dee Ray,UPC-HQ,""UPC-HQ"",Normal User,CARD=,Fingerprint,DateTime=2000-01-01 00:00:00,DateTime=3000-01-01 00:00:00,1,0,0,0,0" & vbCrLf
        Dim b As Browser = SignedIn()
        b.Get("Utilities/ImportEmployees.aspx")
        ' drp_Pupose selects the import's mode, and "Add" creates the employees.
        Assert.Equal("Imported Successfully", Result(Upload(b, AccessControlHeader & vbCrLf & rows, V("drp_Pupose", "Add"))))
        Assert.Contains("Cal Ray", b.Get("Manage/Employees.aspx?Location=" & CStr(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = 'UPC-HQ'"))).Html)

        b.Get("Utilities/ExportEmployees.aspx")
        Dim csv As String = b.Post("btn_OK").Html
        Assert.StartsWith(AccessControlHeader & vbCrLf, csv)
        Assert.Contains("ID=UPC1,Cal Ray,UPC-HQ,""UPC-HQ"",Admin User,CARD=778,Card,DateTime=2026-01-01 00:00:00,DateTime=2027-01-01 00:00:00,2,0,0,0,0" & vbCrLf, csv)

        b.Get("Utilities/ImportEmployees.aspx")
        Assert.Equal("Line 4 - Employee UPC9 not found.", Result(Upload(b, AccessControlHeader & vbCrLf & rows & "ID=UPC9,Nobody,UPC-HQ,,,,,,,1,0,0,0,0" & vbCrLf, V("drp_Pupose", "Delete"))))
        ' UPC1 still exists, which shows the failing Delete removed none of the rows before the
        ' bad one.
        Assert.NotNull(DatabaseConnection.Scalar("SELECT EmployeeId FROM employees WHERE EmployeeCode = 'UPC1'"))
        b.Get("Utilities/ImportEmployees.aspx")
        ' Without the unknown row, the same Delete succeeds and UPC1 is gone.
        Assert.Equal("Imported Successfully", Result(Upload(b, AccessControlHeader & vbCrLf & rows, V("drp_Pupose", "Delete"))))
        Assert.Null(DatabaseConnection.Scalar("SELECT EmployeeId FROM employees WHERE EmployeeCode = 'UPC1'"))
    End Sub

    <Fact>
    Public Sub AccessControlEmployeesImportRefusesAnUnknownVerificationType()
        Location("UPV-HQ")
        Dim b As Browser = SignedIn()
        b.Get("Utilities/ImportEmployees.aspx")
        ' Retina, on the first data row, is not an accepted verification type.
        Assert.Equal("Line 2 - Invalid Verification Type Retina.", Result(Upload(b, AccessControlHeader & vbCrLf &
            "ID=UPV1,Vic Ray,UPV-HQ,""UPV-HQ"",Normal User,CARD=,Retina,,,1,0,0,0,0" & vbCrLf &
            "ID=UPV2,Val Ray,UPV-HQ,""UPV-HQ"",Normal User,CARD=,Card,,,1,0,0,0,0" & vbCrLf &
            "ID=UPV3,Vin Ray,UPV-HQ,""UPV-HQ"",Normal User,CARD=,Fingerprint,,,1,0,0,0,0" & vbCrLf, V("drp_Pupose", "Add"))))
        ' Counting by the UPV prefix covers all three rows. The valid Card and Fingerprint rows
        ' after the bad one are not saved either.
        Assert.Equal(0L, CLng(DatabaseConnection.Scalar("SELECT COUNT(*) FROM employees WHERE EmployeeCode LIKE 'UPV%'")))
    End Sub

    <Fact>
    Public Sub DevicesImportFromTheirExportFormatAndRefuseAWrongHeader()
        Location("UPD-HQ")
        Dim header As String = "Device Name,Serial Number,Direction,Timezone,Location,Activation Code,Is Attendance Device"
        Dim b As Browser = SignedIn()
        b.Get("Utilities/ImportDevices.aspx")
        ' A header holding two of the seven columns is refused as a whole.
        Assert.Equal("Invalid File", Result(Upload(b, "Device Name,Serial Number" & vbCrLf & "Gate,UPDSN9" & vbCrLf)))
        b.Get("Utilities/ImportDevices.aspx")
        ' A quoted direction, timezones 5 and 0, and an empty value after "Code=" must all import.
        Assert.Equal("Imported Successfully", Result(Upload(b, header & vbCrLf & "Up Gate,UPDSN1,""IN"",5,UPD-HQ,Code=K1,1" & vbCrLf & "Up Door,UPDSN2,""DEVICE"",0,UPD-HQ,Code=,0" & vbCrLf)))
        Assert.Contains("UPDSN2", b.Get("Manage/DeviceList.aspx").Html)

        b.Get("Utilities/ExportDevices.aspx")
        Dim csv As String = b.Post("btn_OK").Html
        Assert.StartsWith(header & vbCrLf, csv)
        ' The export writes the direction quoted again, reproducing the imported line exactly.
        Assert.Contains("Up Gate,UPDSN1,""IN"",5,UPD-HQ,Code=K1,1" & vbCrLf, csv)
    End Sub

    <Fact>
    Public Sub ShiftScheduleImportSetsTheMonthOnlyWhenEveryRowHoldsKnownShifts()
        Location("UPS-HQ")
        ' A night shift running past midnight. INSERT IGNORE keeps reruns harmless.
        Sql("INSERT IGNORE INTO shifttypes (Code, Name, BeginTime, EndTime) VALUES ('UPN', 'Up Night', '21:00', '06:00')")
        ' INSERT … SELECT ties the employee to the location without needing its Id here.
        Sql("INSERT IGNORE INTO employees (EmployeeCode, EmployeeName, AttendanceLocationId) SELECT 'UPS1', 'Sam Up', Id FROM locations WHERE Code = 'UPS-HQ'")
        ' The header is EmployeeCode followed by 1 to 31, one column per day whatever the month.
        Dim header As String = "EmployeeCode," & String.Join(",", Enumerable.Range(1, 31))
        Dim y As Integer = Now.Year
        Dim b As Browser = SignedIn()
        b.Get("Utilities/ImportEmployeesShiftSchedule.aspx?Month=02&Year=" & y)
        Assert.Equal("Line 3 - Invalid Shift Code XX on day 2.", Result(Upload(b, header & vbCrLf & "UPS1,UPN" & New String(","c, 30) & vbCrLf & "UPS1,,XX" & New String(","c, 29) & vbCrLf)))
        Assert.Null(DatabaseConnection.Scalar("SELECT ShiftCode FROM shiftschedule s JOIN employees e ON e.EmployeeId = s.EmployeeId WHERE e.EmployeeCode = 'UPS1'"))
        b.Get("Utilities/ImportEmployeesShiftSchedule.aspx?Month=02&Year=" & y)
        ' UPN on days 1 and 2, followed by 29 empty days.
        Assert.Equal("Imported Successfully", Result(Upload(b, header & vbCrLf & "UPS1,UPN,UPN" & New String(","c, 29) & vbCrLf)))
        ' The count covers 1 and 2 February of this year, the two days given UPN.
        Assert.Equal(2L, CLng(DatabaseConnection.Scalar("SELECT COUNT(*) FROM shiftschedule s JOIN employees e ON e.EmployeeId = s.EmployeeId WHERE e.EmployeeCode = 'UPS1' AND s.ShiftDate BETWEEN @p0 AND @p1",
            New Date(y, 2, 1), New Date(y, 2, 2))))
        ' The schedule page for that month and location shows the imported code.
        Assert.Contains("UPN", b.Get("Attendance/ShiftSchedule.aspx?Month=02&Year=" & y & "&Location=" & CStr(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = 'UPS-HQ'"))).Html)
    End Sub

    <Fact>
    Public Sub LeaveLimitsExportWhatTheImportReadsAndRefuseQuarterDays()
        Location("UPL-HQ")
        Sql("INSERT IGNORE INTO employees (EmployeeCode, EmployeeName, AttendanceLocationId) SELECT 'UPL1', 'Lee Up', Id FROM locations WHERE Code = 'UPL-HQ'")
        Dim dt As New DataTable()
        ' Leave types are read from the database, so the CSV uses whatever codes exist. The test
        ' needs at least one, since types(0) is the column it fills.
        DatabaseConnection.Fill(dt, "SELECT Code FROM leavetypes ORDER BY Code")
        Dim types As String() = dt.Rows.Cast(Of DataRow)().Select(Function(r) r("Code").ToString()).ToArray()
        Dim y As String = CStr(Now.Year)
        Dim b As Browser = SignedIn()
        b.Get("Utilities/ImportLeaveLimits.aspx?Year=" & y)
        Assert.Equal("Line 2 - Invalid Leave Limit Value", Result(Upload(b, "EmployeeCode,EmployeeName," & types(0) & vbCrLf & "UPL1,Lee Up,2.25" & vbCrLf)))
        b.Get("Utilities/ImportLeaveLimits.aspx?Year=" & y)
        Assert.Equal("Imported Successfully", Result(Upload(b, "EmployeeCode,EmployeeName," & types(0) & vbCrLf & "UPL1,Lee Up,2.5" & vbCrLf)))
        ' An old bookmark's year is ignored, and a half day written 2.50 is a half day.
        b.Get("Utilities/ImportLeaveLimits.aspx?Year=1990")
        Assert.Equal("Imported Successfully", Result(Upload(b, "EmployeeCode,EmployeeName," & types(0) & vbCrLf & "UPL1,Lee Up,2.50" & vbCrLf)))

        b.Get("Utilities/ExportLeaveLimits.aspx?Year=" & y)
        Dim csv As String = b.Post("btn_OK", V("drpLocation", CStr(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = 'UPL-HQ'")))).Html
        ' Worked example: with three leave types the expected line is "UPL1,Lee Up,2.5,0,0". Two
        ' commas, each replaced by ",0", give a zero for every type after the first. The 2.50 just
        ' imported is exported as 2.5.
        Assert.Equal("EmployeeCode,EmployeeName," & String.Join(",", types) & vbCrLf & "UPL1,Lee Up,2.5" & New String(","c, types.Length - 1).Replace(",", ",0") & vbCrLf, csv)
    End Sub

    ''' <summary>A device and punches of today for the sync and export tests; returns the employee code.</summary>
    Private Shared Function Punches(code As String, serial As String) As String
        ' DeviceName and SerialNumber are both the serial, so exports show it in both columns.
        Sql("INSERT IGNORE INTO devices (DeviceName, SerialNumber, DeviceDirection) VALUES (@p0, @p0, 'DEVICE')", serial)
        Sql("INSERT IGNORE INTO employees (EmployeeCode, EmployeeName) VALUES (@p0, @p0)", code)
        ' One IN punch at 07:05 and one OUT punch at 18:10, each with a download time equal to its
        ' log time.
        For Each t In {"07:05:00", "18:10:00"}
            ' INSERT … SELECT takes the DeviceId from the device ensured above. The exports below
            ' print VerificationType 1 as Fingerprint.
            Sql("INSERT IGNORE INTO devicelogs (DeviceId, EmployeeCode, LogDate, DownloadDate, Direction, WorkCode, VerificationType, GPS) " &
                "SELECT DeviceId, @p1, @p2, @p2, @p3, '', 1, '' FROM devices WHERE SerialNumber = @p0", serial, code, CDate(Today & " " & t), If(t.StartsWith("07"), "IN", "OUT"))
        Next
        Return code
    End Function

    <Fact>
    Public Sub DeviceLogsExportTheDayAndRefuseAReversedRange()
        Punches("UPX1", "UPXSN")
        Dim b As Browser = SignedIn()
        b.Get("Utilities/ExportLogs.aspx")
        ' The page's default dates take in today's punches, which include UPX1's.
        Dim csv As String = b.Post("btn_OK").Html
        Assert.StartsWith("Log Date,Employee Code,Employee Name,Device Name,Direction,Location,Work Code,Verification Type,GPS", csv)
        ' The name equals the code because Punches inserts the code as the name. Location is empty
        ' since the device has none.
        Assert.Contains(",UPX1,""UPX1"",UPXSN,IN,,"""",""Fingerprint"",""""", csv)
        b.Get("Utilities/ExportLogs.aspx")
        ' From today to yesterday is a reversed range, which yields the error label instead of a
        ' file.
        b.Post("btn_OK", V("txt_FromDate", Today, "txt_ToDate", Now.AddDays(-1).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)))
        Assert.Equal("Invalid Dates", b.Current.Text("lblError"))
    End Sub

    ''' <summary>Runs SQL as the site's MariaDB root (unix socket of the test site).</summary>
    Private Shared Function RootSql(text As String) As String
        ' -N and -B print bare tab-separated rows with no column names, so a COUNT comes back as
        ' just the number and a newline.
        Dim info As New ProcessStartInfo("mariadb", "--socket=" & Path.Combine(Environment.GetEnvironmentVariable("EBIO_RUN_DIR"), "mysql.sock") & " -u root -N -B") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p As Process = Process.Start(info)
            ' Closing stdin ends the input, so mariadb runs the statements and exits.
            p.StandardInput.Write(text)
            p.StandardInput.Close()
            ' Output is read fully before waiting for exit, so a large result cannot stall on a
            ' full pipe.
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function

    <Fact>
    Public Sub ParallelDatabaseSettingsAreTestedSavedAndPunchesCopiedOnce()
        RootSql("CREATE DATABASE IF NOT EXISTS ebio_parallel; CREATE USER IF NOT EXISTS 'par'@'127.0.0.1' IDENTIFIED BY 'parpw'; CREATE USER IF NOT EXISTS 'par'@'localhost' IDENTIFIED BY 'parpw';" &
                "GRANT ALL ON ebio_parallel.* TO 'par'@'127.0.0.1'; GRANT ALL ON ebio_parallel.* TO 'par'@'localhost';" &
                "CREATE TABLE IF NOT EXISTS ebio_parallel.punches (Emp VARCHAR(250), At DATETIME, Dir VARCHAR(20), Device VARCHAR(250));")
        Dim code As String = Punches("UPP1", "UPPSN")
        Dim b As Browser = SignedIn()
        Try
            b.Get("Utilities/ParallelDataExport.aspx")
            ' Only the punches after the last-sync date are waiting: the day's.
            b.Post("Btn_Reset", V("txt_LastSyncDate", Now.AddDays(-1).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)))
            Assert.Equal("Last Sync Date Updated Successfully", b.Current.Text("Lbl_Error"))
            Dim settings = V("chk_IsParallelDatabaseExport", "on", "drp_DatabaseType", "My Sql", "txt_Ip", "127.0.0.1", "txt_Port", Environment.GetEnvironmentVariable("EBIO_DB_PORT"),
                             "txt_DBName", "ebio_parallel", "txt_UserName", "par", "txt_Password", "wrong", "txt_TableName", "punches", "txt_EmployeeCode", "Emp",
                             "txt_LogDateTime", "At", "txt_Direction", "Dir", "txt_DeviceName", "Device", "txt_PunchIn", "I", "txt_PunchOut", "O")
            b.Post("btn_TestConnection", settings)
            ' A wrong password yields the driver's error text, which ends with the ODBC driver's
            ' name.
            Assert.EndsWith("(MySQL ODBC 8.1 ANSI Driver)", b.Current.Text("Lbl_Error"))
            settings("txt_Password") = "parpw"
            b.Post("btn_TestConnection", settings)
            Assert.Equal("Connection established Successfully.", b.Current.Text("Lbl_Error"))
            b.Post("Btn_Save", settings)
            Assert.Equal("Settings Updated Successfully", b.Current.Text("Lbl_Error"))
            ' Reloading the page shows the saved table name, so Btn_Save stored it rather than
            ' only echoing it.
            Assert.Equal("punches", b.Get("Utilities/ParallelDataExport.aspx").Value("txt_TableName"))

            ' Two rows mean both of the day's punches reached the other database.
            WaitFor(Function() RootSql("SELECT COUNT(*) FROM ebio_parallel.punches WHERE Emp = '" & code & "'").Trim() = "2", "the punches in the parallel database")
            ' Counts the punches not yet marked. Zero means every punch of the code was marked
            ' after copying.
            WaitFor(Function() CLng(DatabaseConnection.Scalar("SELECT COUNT(*) FROM devicelogs WHERE EmployeeCode = @p0 AND ParalellSynced = 0", code)) = 0, "the punches marked copied")
            ' Reset: the punches after the date are copied again, and the existence check keeps them single.
            b.Get("Utilities/ParallelDataExport.aspx")
            ' With the date at noon, only the 18:10 punch lies after it and is queued again.
            b.Post("Btn_Reset", V("txt_LastSyncDate", Today & " 12:00:00"))
            Assert.Equal("Last Sync Date Updated Successfully", b.Current.Text("Lbl_Error"))
            WaitFor(Function() CLng(DatabaseConnection.Scalar("SELECT COUNT(*) FROM devicelogs WHERE EmployeeCode = @p0 AND ParalellSynced = 0", code)) = 0, "the reset punches copied")
            Assert.Equal("I" & vbTab & "UPPSN" & vbLf & "O" & vbTab & "UPPSN", RootSql("SELECT Dir, Device FROM ebio_parallel.punches WHERE Emp = '" & code & "' ORDER BY At").Trim())
        Finally
            ' Turning ParalellDB0 off stops the sync loop exporting during later tests, even when
            ' an assertion here failed.
            Sql("UPDATE settings SET Value = '0' WHERE Name = 'ParalellDB0'")
        End Try
    End Sub

    <Fact>
    Public Sub AnOleDbTargetIsTestedAndSyncedWithoutEndingTheSite()
        Punches("UPO1", "UPOSN")
        ' Many waiting punches make each pass allocate, so the site collects garbage (and runs finalizers) often.
        Dim rows As String = String.Join(",", Enumerable.Range(1, 1000).Select(Function(i) "(@p0, 'UPO1', DATE_ADD(@p1, INTERVAL " & i & " SECOND), @p1)"))
        Sql("INSERT IGNORE INTO devicelogs (DeviceId, EmployeeCode, LogDate, DownloadDate) VALUES " & rows,
            DatabaseConnection.Scalar("SELECT DeviceId FROM devices WHERE SerialNumber = 'UPOSN'"), CDate(Today))
        Dim b As Browser = SignedIn()
        Try
            b.Get("Utilities/ParallelDataExport.aspx")
            Dim settings = V("chk_IsParallelDatabaseExport", "on", "drp_DatabaseType", "Oracle", "txt_Ip", "127.0.0.1", "txt_Port", "1521", "txt_Service", "ORCL",
                             "txt_UserName", "ora", "txt_Password", "pw", "txt_TableName", "punches", "txt_EmployeeCode", "Emp")
            b.Post("btn_TestConnection", settings)
            ' The connection test reports that no OLE DB provider exists, instead of failing the
            ' request.
            Assert.Equal("OLE DB providers are not available on this host.", b.Current.Text("Lbl_Error"))
            b.Post("Btn_Save", settings)
            Assert.Equal("Settings Updated Successfully", b.Current.Text("Lbl_Error"))
            ' Mono's OleDbConnection throws from its finalizer; sync passes that made one would end the site
            ' (the loop starts 10 s after the site's first request).
            Threading.Thread.Sleep(20000)
            ' A fresh session gets a 200 page with the saved Oracle type still selected, so the
            ' site kept running and the setting survived.
            Dim page As WebPage = SignedIn().Get("Utilities/ParallelDataExport.aspx")
            Assert.Equal(HttpStatusCode.OK, page.Status)
            Assert.Contains("selected=""selected"" value=""Oracle""", page.Html)
        Finally
            Sql("UPDATE settings SET Value = '0' WHERE Name = 'ParalellDB0'")
            ' Removes every UPO1 log: the 1000 added here and the two from Punches.
            Sql("DELETE FROM devicelogs WHERE EmployeeCode = 'UPO1'")
        End Try
    End Sub

    ''' <summary>A local webhook receiver (plain HTTP on a socket) answering every post with the given text; keeps the posts' API key and body.</summary>
    Private Class Receiver
        Implements IDisposable
        ''' <summary>
        ''' Built from the port the OS assigned, with path /hook.
        ''' </summary>
        Public ReadOnly Url As String
        ''' <summary>
        ''' Concurrent because the worker thread adds posts while the test thread reads them. Each
        ''' item holds the x-api-key header (empty when absent) and the body text.
        ''' </summary>
        Public ReadOnly Posts As New ConcurrentQueue(Of Tuple(Of String, String))
        ''' <summary>
        ''' Port 0 lets the OS pick a free loopback port.
        ''' </summary>
        Private ReadOnly Listener As New TcpListener(IPAddress.Loopback, 0)

        Public Sub New(answer As String)
            Listener.Start()
            Url = "http://127.0.0.1:" & CType(Listener.LocalEndpoint, IPEndPoint).Port & "/hook"
            ' A background thread does not keep the test process alive if the receiver is left
            ' running.
            Dim worker As New Threading.Thread(Sub() Serve(answer)) With {.IsBackground = True}
            worker.Start()
        End Sub

        ''' <summary>
        ''' Serves one connection at a time until the listener stops. For each, it reads the
        ''' headers, answers 100 Continue if asked, reads the body, records it, then replies with
        ''' the fixed answer and closes.
        ''' </summary>
        Private Sub Serve(answer As String)
            Do
                Try
                    Using client As TcpClient = Listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                        Dim head As New StringBuilder()
                        ' Headers are read one byte at a time so no body bytes are taken past the
                        ' blank line. A closed stream ends the read early.
                        Do Until head.ToString().EndsWith(vbCrLf & vbCrLf)
                            Dim c As Integer = stream.ReadByte()
                            If c < 0 Then Exit Do
                            head.Append(ChrW(c))
                        Loop
                        ' Finds a header by name, case-insensitively, anchored at a line start and
                        ' stopping before its \r. A missing header gives "".
                        Dim header As Func(Of String, String) = Function(n) Regex.Match(head.ToString(), "^" & n & ":\s*(.*?)\r$", RegexOptions.Multiline Or RegexOptions.IgnoreCase).Groups(1).Value
                        ' A client that sent Expect waits for 100 Continue before sending the
                        ' body. Without this reply, the body read would stall.
                        If header("Expect") <> "" Then
                            Dim goOn As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                            stream.Write(goOn, 0, goOn.Length)
                        End If
                        ' Content-Length 42 gives body(41), which is 42 bytes. With no
                        ' Content-Length, Val gives 0 and body(-1) is empty, so nothing is read.
                        Dim body(CInt(Val(header("Content-Length"))) - 1) As Byte
                        Dim got As Integer = 0
                        ' One Read may return only part of the body, so reading repeats until the
                        ' declared length arrives or the client closes.
                        Do While got < body.Length
                            Dim n As Integer = stream.Read(body, got, body.Length - got)
                            If n <= 0 Then Exit Do
                            got += n
                        Loop
                        Posts.Enqueue(Tuple.Create(header("x-api-key"), Encoding.UTF8.GetString(body)))
                        ' Content-Length uses the string's length, which equals its byte count for
                        ' the ASCII answers used here. Connection: close keeps the client from
                        ' reusing the socket.
                        Dim reply As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: " & answer.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & answer)
                        stream.Write(reply, 0, reply.Length)
                    End Using
                Catch ex As SocketException
                    ' Dispose stops the listener, which makes the pending accept throw; that ends
                    ' the loop and the thread.
                    Exit Do
                Catch ex As ObjectDisposedException
                    Exit Do
                Catch ex As IOException
                End Try
            Loop
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the listener closes the port and also ends Serve, through the exception it
            ' raises in the accept.
            Listener.Stop()
        End Sub
    End Class

    ''' <summary>AES-256-CBC with the SHA-256 of the key and the IV first, as the webhook's encrypted body is made.</summary>
    Private Shared Function AesDecrypt(key As String, data As String) As String
        ' The decoded bytes are a 16-byte IV followed by the ciphertext.
        Dim bytes As Byte() = Convert.FromBase64String(data)
        Using aes As Aes = Aes.Create(), sha As SHA256 = SHA256.Create()
            ' SHA-256 always yields 32 bytes whatever the key's length, which selects AES-256.
            aes.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(key))
            aes.IV = bytes.Take(16).ToArray()
            Using dec As ICryptoTransform = aes.CreateDecryptor()
                ' Decrypts from offset 16. Aes defaults to CBC with PKCS7 padding, and
                ' TransformFinalBlock strips the padding.
                Return Encoding.UTF8.GetString(dec.TransformFinalBlock(bytes, 16, bytes.Length - 16))
            End Using
        End Using
    End Function

    <Fact>
    Public Sub WebhookPostsPunchesPlainAndEncryptedAndMarksThemOnTheExpectedAnswer()
        Dim code As String = Punches("UPW1", "UPWSN")
        ' True once no punch of the code still has WebhookSynced 0.
        Dim synced As Func(Of Boolean) = Function() CLng(DatabaseConnection.Scalar("SELECT COUNT(*) FROM devicelogs WHERE EmployeeCode = @p0 AND WebhookSynced = 0", code)) = 0
        Using receiver As New Receiver("RECEIVED")
            Dim b As Browser = SignedIn()
            Try
                b.Get("Utilities/Webhook.aspx")
                ' Yesterday as the last sync date puts today's punches in the next batch.
                b.Post("Btn_Reset", V("txt_LastSyncDate", Now.AddDays(-1).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)))
                Assert.Equal("Last Sync Date Updated Successfully", b.Current.Text("Lbl_Error"))
                ' A wrong expected answer leaves the punches unmarked.
                b.Post("Btn_Save", V("chk_IsWebhookEnabled", "on", "txt_URL", receiver.Url, "txtWebhookResponse", "OTHER", "drpEnableEncryption", "0", "txt_BatchSize", "100"))
                Assert.Equal("Webhook details saved successfully.", b.Current.Text("Lbl_Error"))
                ' Any post containing the employee code shows the plain JSON went out, whatever
                ' earlier posts carried.
                WaitFor(Function() receiver.Posts.Any(Function(p) p.Item2.Contains("""EmployeeCode"":""" & code & """")), "a plain post")
                ' The receiver answered RECEIVED, not the expected OTHER, so nothing was marked.
                Assert.False(synced())
                ' The fields appear in a fixed order (LogDate, DeviceName, SerialNumber,
                ' Direction), checked on the 07:05 IN punch.
                Assert.Contains("""LogDate"":""" & Today & " 07:05:00"",""DeviceName"":""UPWSN"",""SerialNumber"":""UPWSN"",""Direction"":""IN""", receiver.Posts.First(Function(p) p.Item2.Contains(code)).Item2)
                ' The expected answer now matches the receiver, and encryption is on with the key
                ' hook-pw.
                b.Post("Btn_Save", V("chk_IsWebhookEnabled", "on", "txt_URL", receiver.Url, "txtWebhookResponse", "RECEIVED", "drpEnableEncryption", "1", "txt_Password", "hook-pw", "txt_BatchSize", "100"))
                WaitFor(synced, "the punches marked posted")
                ' The last post received is taken as an encrypted one, whose body carries the
                ' ciphertext in a "data" field.
                Dim encrypted As String = receiver.Posts.Last().Item2
                ' The pattern expects a space after the colon. Decrypting with the same password
                ' must reveal the employee code.
                Assert.Contains("""EmployeeCode"":""" & code & """", AesDecrypt("hook-pw", Regex.Match(encrypted, """data"": ""([^""]+)""").Groups(1).Value))
            Finally
                ' Disabling the webhook stops the loop posting to a receiver about to be disposed.
                Sql("UPDATE settings SET Value = '0' WHERE Name = 'WebhookEnabled'")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WebhookOfTheOtherTypeSendsCheckInsWithTheApiKey()
        Dim code As String = Punches("UPB1", "UPBSN")
        Using receiver As New Receiver("{""status"": ""Success""}")
            Dim b As Browser = SignedIn()
            Try
                b.Get("Utilities/Webhook.aspx")
                b.Post("Btn_Reset", V("txt_LastSyncDate", Now.AddDays(-1).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)))
                ' An empty button plus __EVENTTARGET imitates the type dropdown's auto-postback
                ' switching to Bayzat, which rebuilds the form for that type.
                b.Post("", V("__EVENTTARGET", "drpWebhookType", "drpWebhookType", "Bayzat"))
                ' That type brings a batch size of 20 and no encryption choice.
                Assert.Equal("20", b.Current.Value("txt_BatchSize"))
                Assert.DoesNotContain("drpEnableEncryption", b.Current.Html)
                b.Post("Btn_Save", V("chk_IsWebhookEnabled", "on", "txt_URL", receiver.Url, "txtWebhookAPIKey", "KEY-7"))
                Assert.Equal("Webhook details saved successfully.", b.Current.Text("Lbl_Error"))
                ' Marked once the receiver's JSON answer was accepted for the posted punches.
                WaitFor(Function() CLng(DatabaseConnection.Scalar("SELECT COUNT(*) FROM devicelogs WHERE EmployeeCode = @p0 AND WebhookSynced = 0", code)) = 0, "the punches marked posted")
                Dim post = receiver.Posts.First(Function(p) p.Item2.Contains(code))
                ' The API key arrives in the x-api-key header, not in the body.
                Assert.Equal("KEY-7", post.Item1)
                ' Each punch becomes an object with empId, type and time. The 07:05 IN punch is
                ' sent as a checkIn.
                Assert.Contains("{""empId"":""" & code & """,""type"":""checkIn"",""time"":""" & Today & " 07:05:00""}", post.Item2)
            Finally
                Sql("UPDATE settings SET Value = '0' WHERE Name = 'WebhookEnabled'")
                ' The type is reset as well, since it persists across tests and changes what the
                ' loop sends.
                Sql("UPDATE settings SET Value = 'Default' WHERE Name = 'WebhookType'")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TheDaysPunchesAreUploadedToAnFtpServer()
        Dim code As String = Punches("UPF1", "UPFSN")
        ' A fresh folder per run, named with 8 hex digits of a new GUID, so files from earlier
        ' runs cannot satisfy the wait.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ebio-ftp-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(Path.Combine(folder, "in"))
        ' Binding port 0 and stopping again yields a port that was free a moment ago, which is
        ' then given to the FTP server.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' pyftpdlib serves the folder on that port for user up with password up-pw, and -w allows
        ' uploads.
        Dim ftp As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & port & " -u up -P up-pw -w -d " & folder) With {
            .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        Try
            ' Yesterday as the last upload date makes today's file due.
            Manage.DeviceManagement.SetLastFileUploadDate(Now.AddDays(-1).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))
            ' Ten values stored as FileUpload0 to FileUpload9. The first is the switch turned off
            ' in Finally, the password is stored encrypted, and "in" is the folder created above.
            Dim settings As String() = {"1", "FTP", "", "127.0.0.1", CStr(port), "up", Encryption64.Encrypt("up-pw", "<encryption-key>"), "in", "00", "00"}
            For i As Integer = 0 To settings.Length - 1
                ' REPLACE overwrites values left by earlier runs.
                Sql("REPLACE INTO settings (Name, Value) VALUES (@p0, @p1)", "FileUpload" & i, settings(i))
            Next
            ' The file is named after today as dd_MM_yyyy.csv inside the "in" folder.
            Dim file As String = Path.Combine(folder, "in", Now.ToString("dd_MM_yyyy", CultureInfo.InvariantCulture) & ".csv")
            ' Both must hold: the site records today as its last upload date, and the file exists.
            WaitFor(Function() Manage.DeviceManagement.GetLastFileUploadDate() = Today AndAlso IO.File.Exists(file), "the upload")
            Dim csv As String = IO.File.ReadAllText(file)
            Assert.StartsWith("LogDate,DownloadDate,EmployeeCode,DeviceName,SerialNumber,Direction,DeviceDirection,VerificationTypeName,WorkCode,GPS", csv)
            ' The 18:10 OUT punch shows equal LogDate and DownloadDate, as Punches wrote them, and
            ' VerificationType 1 exported as Fingerprint.
            Assert.Contains(Today & " 18:10:00," & Today & " 18:10:00," & code & ",UPFSN,UPFSN,OUT,DEVICE,Fingerprint,,", csv)
        Finally
            ' Turning FileUpload0 off stops later uploads, and killing the process frees its port.
            Sql("UPDATE settings SET Value = '0' WHERE Name = 'FileUpload0'")
            ftp.Kill()
        End Try
    End Sub
End Class
