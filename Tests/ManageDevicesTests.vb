Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports Xunit

''' <summary>
''' Manage/ device pages: the device list with its twelve commands, the command queue, access groups,
''' time periods, the users and visitors a device holds, and the three log lists with their photos.
''' Devices are played with plain HTTP requests to the push endpoints.
''' </summary>
<Collection("Site")>
Public Class ManageDevicesTests
    Private ReadOnly Site As SiteFixture
    ''' <summary>
    ''' Used only by Submit and Send; the cookies each request needs are added by hand, per request.
    ''' </summary>
    Private Shared ReadOnly Client As New HttpClient() With {.Timeout = TimeSpan.FromMinutes(3)}
    ''' <summary>Makes this run's serials and codes unique in the shared test database.</summary>
    Private ReadOnly Tag As String = "M" & Guid.NewGuid().ToString("N").Substring(0, 5).ToUpperInvariant()
    ''' <summary>
    ''' Kept as text because it is posted as the drpBaseLocation field of the device form.
    ''' </summary>
    Private ReadOnly LocationId As String

    Public Sub New(site As SiteFixture)
        Me.Site = site
        DatabaseConnection.Execute("INSERT IGNORE INTO locations (Code, Description) VALUES ('MD-HQ', 'Device page tests')")
        LocationId = CStr(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = 'MD-HQ'"))
        site.EnableAttendance()
    End Sub

    ''' <summary>Signs in behind the licence as admin and opens Main, as the frame pages need.</summary>
    Private Function Admin() As Browser
        Dim b As New Browser(Site)
        b.SignInBehindLicence()
        Return b
    End Function

    ''' <summary>
    ''' Posts the current page's form as a browser does: its hidden and text fields and selected options,
    ''' overridden and extended by these pairs (a name may repeat, as for checked grid rows). The body is
    ''' encoded here, since the device list's view state outgrows what FormUrlEncodedContent takes.
    ''' </summary>
    Private Shared Function Submit(b As Browser, values As List(Of KeyValuePair(Of String, String))) As WebPage
        Dim page As WebPage = b.Current
        ' Page fields whose names the caller supplies are dropped, so each overridden name carries
        ' only the caller's values.
        Dim given As New HashSet(Of String)(values.Select(Function(p) p.Key))
        Dim form As New List(Of KeyValuePair(Of String, String))
        ' Only hidden and text inputs are collected; check boxes and buttons are left out, so
        ' nothing is ticked or clicked unless the caller adds it.
        For Each tag As Match In Regex.Matches(page.Html, "<input[^>]*type=""(hidden|text)""[^>]*>")
            Dim name As String = WebUtility.HtmlDecode(Regex.Match(tag.Value, "\bname=""([^""]*)""").Groups(1).Value)
            ' Inputs with no name are skipped, and a missing value attribute posts as an empty
            ' string.
            If name <> "" AndAlso Not given.Contains(name) Then form.Add(New KeyValuePair(Of String, String)(name, WebUtility.HtmlDecode(Regex.Match(tag.Value, "\bvalue=""([^""]*)""").Groups(1).Value)))
        Next
        For Each sel As Match In Regex.Matches(page.Html, "<select[^>]*name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            ' Like a browser, the form sends the selected option, or the first option when none is
            ' marked.
            Dim opt As Match = Regex.Match(sel.Groups(2).Value, "<option[^>]*selected[^>]*value=""([^""]*)""")
            If Not opt.Success Then opt = Regex.Match(sel.Groups(2).Value, "<option[^>]*value=""([^""]*)""")
            If Not given.Contains(sel.Groups(1).Value) Then form.Add(New KeyValuePair(Of String, String)(sel.Groups(1).Value, WebUtility.HtmlDecode(opt.Groups(1).Value)))
        Next
        form.AddRange(values)
        ' UrlEncode writes spaces as +, which form-urlencoded bodies accept.
        Dim body As String = String.Join("&", form.Select(Function(p) WebUtility.UrlEncode(p.Key) & "=" & WebUtility.UrlEncode(p.Value)))
        Dim request As New HttpRequestMessage(HttpMethod.Post, page.Url) With {.Content = New StringContent(body, Encoding.UTF8, "application/x-www-form-urlencoded")}
        request.Headers.Referrer = page.Url
        ' The session and auth cookies are copied from the browser so the post runs in the same
        ' signed-in session.
        request.Headers.Add("Cookie", "ASP.NET_SessionId=" & b.Cookie("ASP.NET_SessionId") & "; AuthToken=" & b.Cookie("AuthToken"))
        Using response As HttpResponseMessage = Client.SendAsync(request).Result
            Dim html As String = response.Content.ReadAsStringAsync().Result
            ' On failure the message shows the error page with its tags removed, which is easier
            ' to read.
            Assert.True(response.IsSuccessStatusCode, Regex.Replace(html, "<[^>]+>", " "))
            ' RequestUri is that of the last request after any redirect, so Current records the
            ' page actually reached and the next Submit posts to it.
            b.Current = New WebPage With {.Url = response.RequestMessage.RequestUri, .Html = html, .Status = response.StatusCode}
            Return b.Current
        End Using
    End Function

    ''' <summary>Runs a grid command as the page script does (the form's fields plus these) and returns the message the grid reports.</summary>
    Private Shared Function GridCommand(b As Browser, grid As String, command As String, values As Dictionary(Of String, String)) As String
        ' ASP.NET raises the postback event from these two fields; the caller's dictionary is
        ' changed in place.
        values("__EVENTTARGET") = grid
        values("__EVENTARGUMENT") = command
        Dim page As WebPage = Submit(b, values.ToList())
        ' Returns "" when the page has no grid-message element.
        Return WebUtility.HtmlDecode(Regex.Match(page.Html, "class=""grid-message""[^>]*>(.*?)</div>", RegexOptions.Singleline).Groups(1).Value).Trim()
    End Function

    ''' <summary>The texts of the grid's body cells, row by row (a selection check box gives an empty first cell).</summary>
    Private Shared Function GridRows(page As WebPage, grid As String) As List(Of String())
        ' The lazy match takes the first tbody after the element with this id; rows and cells are
        ' matched only as bare <tr> and <td> tags.
        Dim body As String = Regex.Match(page.Html, "id=""" & grid & """.*?<tbody>(.*?)</tbody>", RegexOptions.Singleline).Groups(1).Value
        Return Regex.Matches(body, "<tr>(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match)().Select(
            Function(r) Regex.Matches(r.Groups(1).Value, "<td>(.*?)</td>", RegexOptions.Singleline).Cast(Of Match)().Select(
                Function(c) WebUtility.HtmlDecode(Regex.Replace(c.Groups(1).Value, "<[^>]+>", "")).Trim()).ToArray()).ToList()
    End Function

    ''' <summary>The alert texts the page's startup scripts show.</summary>
    Private Shared Function Alerts(html As String) As List(Of String)
        ' The texts are returned as they appear in the script, with no unescaping.
        Return Regex.Matches(html, "alert\('(.*?)'\)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    Private Function DeviceForm(id As String, name As String, serial As String) As Dictionary(Of String, String)
        ' Hdn_DeviceId "0" means insert; an existing id makes the same form an update.
        Return New Dictionary(Of String, String) From {
            {"Hdn_DeviceId", id}, {"txt_DeviceName", name}, {"txt_SerialNo", serial}, {"drp_DeviceDiretion", "DEVICE"}, {"drp_DeviceType", ""},
            {"txt_TimeZone", "0"}, {"txt_DeviceActivationCode", ""}, {"drpBaseLocation", LocationId}, {"drpIsAttendanceDevice", "1"}}
    End Function

    Private Shared Function DeviceIdOf(serial As String) As String
        Return CStr(DatabaseConnection.Scalar("SELECT DeviceId FROM devices WHERE SerialNumber = @p0", serial))
    End Function

    ''' <summary>Adds devices through the list page; returns their ids.</summary>
    Private Function AddDevices(b As Browser, ParamArray serials() As String) As String()
        ' Each insert posts the page returned by the one before, since Submit replaces the
        ' browser's current page.
        b.Get("Manage/DeviceList.aspx")
        For Each serial As String In serials
            Assert.Equal("Device Added Successfully", GridCommand(b, "grid_Devices", "insert", DeviceForm("0", "Gate " & serial, serial)))
        Next
        ' Ids are looked up by serial, so they come back in the order the serials were given.
        Return serials.Select(Function(s) DeviceIdOf(s)).ToArray()
    End Function

    ''' <summary>The link a grid template built to this page for the row whose DeviceId cell is id.</summary>
    Private Shared Function LinkFor(page As WebPage, target As String, id As String) As String
        For Each row As Match In Regex.Matches(page.Html, "<tr>(.*?)</tr>", RegexOptions.Singleline)
            Dim cells = Regex.Matches(row.Groups(1).Value, "<td>(.*?)</td>", RegexOptions.Singleline)
            ' Cell 0 holds the selection box, so cell 1 is the DeviceId; with no matching row the
            ' result is Nothing.
            If cells.Count > 1 AndAlso cells(1).Groups(1).Value.Trim() = id Then
                Return "Manage/" & WebUtility.HtmlDecode(Regex.Match(row.Groups(1).Value, "href=""(" & target & "\?Id=[^""]+)""").Groups(1).Value)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs a command on the device list page now shown, as its window does: the command name, the
    ''' window's fields, the tick ("chkSelected" or "chkAll"; "" for none) and its button, with the grid
    ''' rows of these device ids checked. Returns the alert the page shows.
    ''' </summary>
    Private Shared Function PostCommand(b As Browser, command As String, window As Integer, fields As Dictionary(Of String, String), tick As String, ParamArray deviceIds() As String) As String
        Dim form As List(Of KeyValuePair(Of String, String)) = fields.ToList()
        form.Add(New KeyValuePair(Of String, String)("hidSelectedCommand", command))
        ' Window 0 uses the button btnOk; window n uses btn plus n, and ticks are suffixed the
        ' same way, e.g. chkSelected2.
        form.Add(New KeyValuePair(Of String, String)("HiddenSelectedCommandWindow", "WndCommand" & window))
        If tick <> "" Then form.Add(New KeyValuePair(Of String, String)(tick & window, "on"))
        form.Add(New KeyValuePair(Of String, String)(If(window = 0, "btnOk", "btn" & window), "OK"))
        ' The grid posts a row index rather than the device id: a row whose box has value 3 and
        ' whose next cell is a device's id adds grid_Devices$sel=3 for that device.
        For Each row As Match In Regex.Matches(b.Current.Html, "<input type=""checkbox"" name=""grid_Devices\$sel"" value=""(\d+)""[^>]*>\s*</td><td>(\d+)</td>")
            If deviceIds.Contains(row.Groups(2).Value) Then form.Add(New KeyValuePair(Of String, String)("grid_Devices$sel", row.Groups(1).Value))
        Next
        Return String.Join("|", Alerts(Submit(b, form).Html))
    End Function

    ''' <summary>PostCommand on a freshly shown device list, for the selected devices (all devices when none are named).</summary>
    Private Function RunCommand(b As Browser, command As String, window As Integer, fields As Dictionary(Of String, String), ParamArray deviceIds() As String) As String
        ' A fresh list gives current row indexes and view state; with no ids, chkAll is ticked
        ' instead of chkSelected.
        b.Get("Manage/DeviceList.aspx")
        Return PostCommand(b, command, window, fields, If(deviceIds.Length = 0, "chkAll", "chkSelected"), deviceIds)
    End Function

    Private Function Send(method As String, path As String, Optional body As Byte() = Nothing) As String
        Dim request As New HttpRequestMessage(New HttpMethod(method), Site.BaseUrl & path)
        If body IsNot Nothing Then request.Content = New ByteArrayContent(body)
        ' The response body is decoded as ASCII and returned without checking the status.
        Using response As HttpResponseMessage = Client.SendAsync(request).Result
            Return Encoding.ASCII.GetString(response.Content.ReadAsByteArrayAsync().Result)
        End Using
    End Function

    ''' <summary>The queued command texts of a device, oldest first.</summary>
    Private Shared Function Queued(deviceId As String) As List(Of String)
        Dim dt As New DataTable()
        ' DeviceCommandId ascends with insertion, so the list is oldest first.
        DatabaseConnection.Fill(dt, "SELECT DeviceCommand FROM devicecommands WHERE DeviceId = @p0 ORDER BY DeviceCommandId", deviceId)
        Return dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
    End Function

    <Fact>
    Public Sub DevicesAreAddedListedEditedAndDeleted()
        Dim b As Browser = Admin()
        Dim ids As String() = AddDevices(b, Tag & "1", Tag & "2")
        ' A serial made only of a space is rejected as missing.
        Assert.Equal("Please enter the Serial Number.", GridCommand(b, "grid_Devices", "insert", DeviceForm("0", "No serial", " ")))
        Assert.Equal("Device Updated Successfully", GridCommand(b, "grid_Devices", "update", DeviceForm(ids(0), "Front Door", Tag & "1")))
        Dim rows As List(Of String()) = GridRows(b.Get("Manage/DeviceList.aspx"), "grid_Devices")
        ' Grid columns: 1 is the id, 2 the name, 3 the serial and 4 the location code.
        Assert.Contains(rows, Function(r) r(1) = ids(0) AndAlso r(2) = "Front Door" AndAlso r(3) = Tag & "1" AndAlso r(4) = "MD-HQ")
        Assert.Contains(rows, Function(r) r(1) = ids(1) AndAlso r(2) = "Gate " & Tag & "2")
        Assert.Equal("Device deleted successfully.", GridCommand(b, "grid_Devices", "delete", New Dictionary(Of String, String) From {{"Hdn_DeviceId", ids(1)}}))
        Assert.DoesNotContain(GridRows(b.Get("Manage/DeviceList.aspx"), "grid_Devices"), Function(r) r(1) = ids(1))
    End Sub

    <Fact>
    Public Sub TheTwelveCommandsAreQueuedForTheSelectedDevicesAndServedToEach()
        Dim b As Browser = Admin()
        Dim ids As String() = AddDevices(b, Tag & "A", Tag & "B")
        DatabaseConnection.Execute("INSERT INTO employees (EmployeeCode, EmployeeName) VALUES (@p0, 'Ravi N')", Tag & "E")
        ' Non-zero stamps let the two reset commands show that they zero them.
        DatabaseConnection.Execute("UPDATE devices SET TransactionStamp = '55', OpStamp = '66' WHERE DeviceId IN (@p0, @p1)", ids(0), ids(1))
        Dim none As New Dictionary(Of String, String)
        ' CustomTextBox1 is the single field of window 1; the block, unblock and face commands
        ' read the employee code from it.
        Dim pin As New Dictionary(Of String, String) From {{"CustomTextBox1", Tag & "E"}}
        ' Each entry gives the command name, its window number, the window's fields and the
        ' command text expected in the queue.
        Dim commands As New List(Of (Name As String, Window As Integer, Fields As Dictionary(Of String, String), Text As String)) From {
            ("Reset Transaction Stamp", 0, none, "CHECK"),
            ("Reset Operation Stamp", 0, none, "CHECK"),
            ("Block User", 1, pin, "DATA UPDATE USERINFO PIN=" & Tag & "E" & vbTab & "Name=Ravi N" & vbTab & "Grp=100"),
            ("UnBlock User", 1, pin, "DATA UPDATE USERINFO PIN=" & Tag & "E" & vbTab & "Name=Ravi N" & vbTab & "Grp=1"),
            ("Get Device Logs By Date Time", 3, New Dictionary(Of String, String) From {{"TextBoxFromDate", "2026-04-01 08:00"}, {"TextBoxToDate", "2026-04-02 18:30"}},
                "DATA QUERY ATTLOG StartTime=2026-04-01 08:00:00" & vbTab & "EndTime=2026-04-02 18:30:00"),
            ("Enroll User Fingerprint", 2, New Dictionary(Of String, String) From {{"TextBoxUserId", Tag & "E"}, {"TextBoxIndex", "6"}},
                "ENROLL_FP PIN=" & Tag & "E" & vbTab & "FID=6" & vbTab & "RETRY=2" & vbTab & "OVERWRITE=1"),
            ("Enroll User Face", 1, pin, "ENROLL_FP PIN=" & Tag & "E" & vbTab & "FID=111" & vbTab & "RETRY=1" & vbTab & "OVERWRITE=1"),
            ("Clear Logs from Device", 0, none, "CLEAR LOG"),
            ("Change Webserver Address", 1, New Dictionary(Of String, String) From {{"CustomTextBox1", " http://10.1.2.3/iclock "}}, "SET OPTION ICLOCKSVRURL=http://10.1.2.3/iclock"),
            ("Change Webserver Port", 1, New Dictionary(Of String, String) From {{"CustomTextBox1", "8081"}}, "SET OPTION IclockSvrPort=8081"),
            ("Unlock Door", 0, none, "AC_UNLOCK"),
            ("Reboot Device", 0, none, "REBOOT")}
        For Each c In commands
            ' Passing both ids selects the two rows, so every command is queued for each device.
            Assert.Equal("Command Added Succesfully.", RunCommand(b, c.Name, c.Window, c.Fields, ids))
        Next
        ' Queued text keeps the UniqueId placeholder; getrequest swaps in the real command id when
        ' serving.
        Dim expected As String() = commands.Select(Function(c) "C:UniqueId:" & c.Text & vbLf).ToArray()
        Assert.Equal(expected, Queued(ids(0)))
        Assert.Equal(expected, Queued(ids(1)))
        ' Both reset commands ran, so both stamps now read 0.
        Assert.Equal("0|0", CStr(DatabaseConnection.Scalar("SELECT CONCAT(TransactionStamp, '|', OpStamp) FROM devices WHERE DeviceId = @p0", ids(1))))

        Dim listed As List(Of String()) = GridRows(b.Get("Manage/DeviceCommands.aspx"), "Dg_DeviceCommands")
        ' Twelve commands for two devices give 24 rows; column 3 is the serial.
        Assert.Equal(24, listed.Where(Function(r) r(3) = Tag & "A" OrElse r(3) = Tag & "B").Count())
        For Each serial As String In {Tag & "A", Tag & "B"}
            Dim dt As New DataTable()
            DatabaseConnection.Fill(dt, "SELECT DeviceCommandId FROM devicecommands WHERE DeviceId = @p0 ORDER BY DeviceCommandId", DeviceIdOf(serial))
            ' Rows are ordered by id, matching the order the commands were added, so row i pairs
            ' with commands(i).
            Dim served As String = String.Concat(dt.Rows.Cast(Of DataRow)().Select(Function(r, i) "C:" & r(0).ToString() & ":" & commands(i).Text & vbLf))
            Assert.Equal(served & vbCr & "OK" & vbCr, Send("GET", "getrequest.aspx?SN=" & serial))
        Next
        ' Serving sets SentDate on every command, and none of the 24 is left unsent.
        Assert.Equal(0, CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM devicecommands WHERE DeviceId IN (@p0, @p1) AND SentDate IS NULL", ids(0), ids(1))))
    End Sub

    <Fact>
    Public Sub CommandWindowsTurnAwayMissingDevicesAndBadValues()
        Dim b As Browser = Admin()
        Dim ids As String() = AddDevices(b, Tag & "W")
        DatabaseConnection.Execute("INSERT INTO employees (EmployeeCode, EmployeeName) VALUES (@p0, 'Asha')", Tag & "E")
        Dim none As New Dictionary(Of String, String)
        b.Get("Manage/DeviceList.aspx")
        ' chkSelected with no rows checked yields this alert; PostCommand does not reload, so the
        ' list is reloaded before each direct call.
        Assert.Equal("No device selected!", PostCommand(b, "Reboot Device", 0, none, "chkSelected"))
        b.Get("Manage/DeviceList.aspx")
        ' With rows checked but no tick box, the page asks for an option.
        Assert.Equal("Option not selected", PostCommand(b, "Reboot Device", 0, none, "", ids))
        ' An employee code absent from employees is refused.
        Assert.Equal("Invalid User Id", RunCommand(b, "Block User", 1, New Dictionary(Of String, String) From {{"CustomTextBox1", Tag & "NOBODY"}}, ids))
        ' A From date later than the To date is refused.
        Assert.Equal("Invalid From/To Date", RunCommand(b, "Get Device Logs By Date Time", 3, New Dictionary(Of String, String) From {{"TextBoxFromDate", "2026-04-02"}, {"TextBoxToDate", "2026-04-01"}}, ids))
        Assert.Equal("Invalid Index Number", RunCommand(b, "Enroll User Fingerprint", 2, New Dictionary(Of String, String) From {{"TextBoxUserId", Tag & "E"}, {"TextBoxIndex", "x"}}, ids))
        Assert.Equal("Invalid URL/IP", RunCommand(b, "Change Webserver Address", 1, New Dictionary(Of String, String) From {{"CustomTextBox1", " " & vbTab}}, ids))
        Assert.Equal("Invalid Port Number", RunCommand(b, "Change Webserver Port", 1, New Dictionary(Of String, String) From {{"CustomTextBox1", "80a"}}, ids))
        ' Every refused command left the queue empty.
        Assert.Empty(Queued(ids(0)))
    End Sub

    <Fact>
    Public Sub ResetOperationStampOnAllDevicesResetsEachDevicesStamp()
        Dim b As Browser = Admin()
        Dim ids As String() = AddDevices(b, Tag & "R", Tag & "S")
        DatabaseConnection.Execute("UPDATE devices SET OpStamp = '9000' WHERE DeviceId IN (@p0, @p1)", ids(0), ids(1))
        ' With no ids, chkAll sends the command to every device.
        Assert.Equal("Command Added Succesfully.", RunCommand(b, "Reset Operation Stamp", 0, New Dictionary(Of String, String)))
        ' The count covers the whole devices table, so every device in the shared database must
        ' now have OpStamp 0.
        Assert.Equal(0, CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM devices WHERE OpStamp <> '0'")))
        Assert.Equal({"C:UniqueId:CHECK" & vbLf}, Queued(ids(1)))
    End Sub

    <Fact>
    Public Sub ADeviceThatFailsIsReportedAloneAndTheNextDevicesStillGetTheCommand()
        Dim b As Browser = Admin()
        Dim ids As String() = AddDevices(b, Tag & "F", Tag & "G", Tag & "H")
        ' The list is shown before the delete so the removed device still has a checkable row.
        b.Get("Manage/DeviceList.aspx")
        ' The first device goes away after the list was shown, so its command fails.
        DatabaseConnection.Execute("DELETE FROM devices WHERE DeviceId = @p0", ids(0))
        Dim message As String = PostCommand(b, "Unlock Door", 0, New Dictionary(Of String, String), "chkSelected", ids)
        ' The message names only the device that failed; the other two still get the command.
        Assert.Equal(ids(0) & " Error occured to add command for these serialnumber ", message)
        Assert.Equal({"C:UniqueId:AC_UNLOCK" & vbLf}, Queued(ids(1)))
        Assert.Equal({"C:UniqueId:AC_UNLOCK" & vbLf}, Queued(ids(2)))
    End Sub

    <Fact>
    Public Sub QueuedCommandsAreDeletedOneAtATimeAndBySelection()
        Dim b As Browser = Admin()
        Dim ids As String() = AddDevices(b, Tag & "Q")
        For Each c As String In {"REBOOT", "AC_UNLOCK", "CLEAR LOG"}
            Dim err As New ErrorObj()
            ' Commands are added directly through the library, skipping the list page; only the
            ' three command texts matter here.
            DeviceManagement.AddDeviceCommand(ids(0), New Data.Master.DeviceCommand With {.Title = c, .Type = c, .DeviceCommand = "C:UniqueId:" & c & vbLf}, "2026-04-01 10:00", "2000-01-01", err)
        Next
        Dim dt As New DataTable()
        DatabaseConnection.Fill(dt, "SELECT DeviceCommandId FROM devicecommands WHERE DeviceId = @p0 ORDER BY DeviceCommandId", ids(0))
        Dim commandIds As String() = dt.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray()
        b.Get("Manage/DeviceCommands.aspx")
        Assert.Equal("Device Command Deleted Successfully.", GridCommand(b, "Dg_DeviceCommands", "delete", New Dictionary(Of String, String) From {{"Hdn_DeviceCommandId", commandIds(0)}}))
        ' Deleting the same id again reports it as not found.
        Assert.Equal("Device Command not found.", GridCommand(b, "Dg_DeviceCommands", "delete", New Dictionary(Of String, String) From {{"Hdn_DeviceCommandId", commandIds(0)}}))
        Dim page As WebPage = b.Get("Manage/DeviceCommands.aspx")
        ' The row index of the second command is needed because the grid posts indexes, not
        ' command ids.
        Dim rowIndex As String = Regex.Match(page.Html, "name=""Dg_DeviceCommands\$sel"" value=""(\d+)""[^>]*>\s*</td><td>" & commandIds(1) & "</td>").Groups(1).Value
        page = b.Post("btn_SelectedRecord", New Dictionary(Of String, String) From {{"Dg_DeviceCommands$sel", rowIndex}})
        ' The alert text ends with a space.
        Assert.Equal({"Device Command Deleted Successfully. "}, Alerts(page.Html))
        Assert.Equal({"C:UniqueId:CLEAR LOG" & vbLf}, Queued(ids(0)))
        ' Only the third command remains in the grid for this serial (column 3), shown by its id
        ' in column 1.
        Assert.Equal({commandIds(2)}, GridRows(page, "Dg_DeviceCommands").Where(Function(r) r(3) = Tag & "Q").Select(Function(r) r(1)).ToArray())
    End Sub

    <Fact>
    Public Sub AccessGroupsAreAddedCheckedAndUpdatedPerDevice()
        Dim b As Browser = Admin()
        Dim ids As String() = AddDevices(b, Tag & "P1", Tag & "P2")
        Dim link As String = LinkFor(b.Get("Manage/DeviceList.aspx"), "DeviceGroups.aspx", ids(0))
        b.Get(link)
        ' Builds the group form: Hdn_Id "0" inserts, a row id updates, and only the group id, name
        ' and first time period vary.
        Dim group = Function(rowId As String, groupId As String, name As String, tp1 As String) New Dictionary(Of String, String) From {
            {"Hdn_Id", rowId}, {"txt_GroupId", groupId}, {"txt_Name", name}, {"drp_VerificationType", "15"}, {"drp_IsHolidayApplicable", "1"},
            {"txt_TimePeriod1", tp1}, {"txt_TimePeriod2", "0"}, {"txt_TimePeriod3", "0"}}
        Assert.Equal("Access Group Added Successfully", GridCommand(b, "Dg_Groups", "insert", group("0", "7", "Night shift", "2")))
        ' A group id may appear once per device.
        Assert.Equal("Access Group 7 already exists on this device.", GridCommand(b, "Dg_Groups", "insert", group("0", "7", "Again", "2")))
        ' Time periods must lie between 0 and 50, so 51 is refused.
        Assert.Equal("Error: Time Period shall be in 0-50 range", GridCommand(b, "Dg_Groups", "insert", group("0", "8", "Bad", "51")))
        Dim id As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM devicegroups WHERE DeviceId = @p0", ids(0)))
        Assert.Equal("Access Group Updated Successfully", GridCommand(b, "Dg_Groups", "update", group(id, "7", "Late shift", "3")))
        ' Verification type 15 is shown as Face, and the last cell holds the Edit link text.
        Assert.Equal({New String() {id, "7", "Late shift", "Face", "1", "3", "0", "0", "Edit"}}, GridRows(b.Get(link), "Dg_Groups").ToArray())
        ' Groups belong to one device; the second device lists none.
        Assert.Empty(GridRows(b.Get(LinkFor(b.Get("Manage/DeviceList.aspx"), "DeviceGroups.aspx", ids(1))), "Dg_Groups"))
    End Sub

    <Fact>
    Public Sub TimePeriodsAreAddedCheckedAndUpdated()
        Dim b As Browser = Admin()
        Dim ids As String() = AddDevices(b, Tag & "T1", Tag & "T2")
        Dim link As String = LinkFor(b.Get("Manage/DeviceList.aspx"), "DeviceTimePeriods.aspx", ids(1))
        b.Get(link)
        ' Every weekday is 08:00-17:00 except Wednesday, the one value each call varies.
        Dim period = Function(rowId As String, name As String, wednesday As String)
                         Dim f As New Dictionary(Of String, String) From {{"Hdn_Id", rowId}, {"txt_TimePeriodId", "4"}, {"txt_Name", name}}
                         For Each d As String In {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
                             f("txt" & d) = If(d = "Wednesday", wednesday, "08:00-17:00")
                         Next
                         Return f
                     End Function
        Assert.Equal("Time Period Added Successfully", GridCommand(b, "Dg_TimePeriods", "insert", period("0", "Office", "08:00-12:00")))
        ' A Wednesday range whose end comes before its start is refused.
        Assert.Equal("Error: Invalid Time Period Format for Wednesday", GridCommand(b, "Dg_TimePeriods", "insert", period("0", "Bad", "12:00-08:00")))
        Dim id As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM devicetimeperiods WHERE DeviceId = @p0", ids(1)))
        Assert.Equal("Time Period Updated Successfully", GridCommand(b, "Dg_TimePeriods", "update", period(id, "Office hours", "09:00-13:00")))
        Dim rows As List(Of String()) = GridRows(b.Get(link), "Dg_TimePeriods")
        ' The first seven columns are the row id, period id, name, and Sunday to Wednesday.
        Assert.Equal({id, "4", "Office hours", "08:00-17:00", "08:00-17:00", "08:00-17:00", "09:00-13:00"}, rows.Single().Take(7).ToArray())
    End Sub

    <Fact>
    Public Sub DeviceUsersAndVisitorsAreListedAfterTheDeviceUploadedThem()
        Dim b As Browser = Admin()
        Dim ids As String() = AddDevices(b, Tag & "U")
        DatabaseConnection.Execute("INSERT INTO employees (EmployeeCode, EmployeeName) VALUES (@p0, 'Meena S')", Tag & "E1")
        Dim body As String = "USER PIN=" & Tag & "E1" & vbTab & "Name=MEENA" & vbTab & "Pri=14" & vbTab & "Card=4455" & vbTab & "Grp=2" & vbLf &
                             "USER PIN=" & Tag & "V1" & vbTab & "Name=Guest One" & vbTab & "Pri=0" & vbTab & "Card=9911" & vbTab & "Grp=3" & vbLf
        ' Only the first PIN has an employee row; the other should be listed as a visitor.
        Assert.Equal("OK" & vbCr, Send("POST", "cdata.aspx?SN=" & Tag & "U&table=OPERLOG&OpStamp=12", Encoding.ASCII.GetBytes(body)))
        Dim list As WebPage = b.Get("Manage/DeviceList.aspx")
        Dim employees As String() = GridRows(b.Get(LinkFor(list, "DeviceUsers.aspx", ids(0))), "Dg_Employees").Single()
        ' The name comes from the employees table, not the uploaded Name, and Pri 14 shows as
        ' Admin; Skip(1) drops the selection cell.
        Assert.Equal({Tag & "E1", "Meena S", "Admin", "4455", "2"}, employees.Skip(1).Take(5).ToArray())
        ' The visitor grid has no selection cell; it shows the uploaded name, and Pri 0 shows as
        ' Normal User.
        Assert.Equal({Tag & "V1", "Guest One", "Normal User", "9911", "3"}, GridRows(b.Get(LinkFor(list, "DeviceVisitors.aspx", ids(0))), "Dg_Employees").Single().Take(5).ToArray())
        ' A link made for another session leads to logout.
        Dim foreign As String = "Manage/DeviceUsers.aspx?Id=" & Utilities.URLEncodeDecode.Encode("sessionid=other&DeviceId=" & ids(0))
        ' The encoded link names a session that is not this one, so the page sends the browser
        ' back to Default.aspx.
        Assert.EndsWith("/Default.aspx", b.Get(foreign).Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub PunchesOperationsAndPhotosUploadedByADeviceAreListed()
        Dim b As Browser = Admin()
        AddDevices(b, Tag & "L")
        DatabaseConnection.Execute("INSERT IGNORE INTO locations (Code, Description) VALUES ('MD-FAR', 'Elsewhere')")
        DatabaseConnection.Execute("INSERT INTO employees (EmployeeCode, EmployeeName, Location) VALUES (@p0, 'Here', 'MD-HQ'), (@p1, 'There', 'MD-FAR')", Tag & "H", Tag & "X")
        ' One punch comes from an employee at MD-HQ, one from an employee at MD-FAR and one from a
        ' code with no employee row.
        Dim punches As String = Tag & "H" & vbTab & "2026-02-11 08:00:00" & vbTab & "0" & vbTab & "1" & vbLf &
                                Tag & "X" & vbTab & "2026-02-11 08:05:00" & vbTab & "0" & vbTab & "15" & vbLf &
                                Tag & "Z" & vbTab & "2026-02-11 08:10:00" & vbTab & "1" & vbTab & "1" & vbLf
        Assert.Equal("OK" & vbCr, Send("POST", "cdata.aspx?SN=" & Tag & "L&table=ATTLOG&Stamp=3", Encoding.ASCII.GetBytes(punches)))
        Dim oplog As String = "OPLOG 9" & vbTab & "1" & vbTab & "2026-02-11 09:30:00" & vbTab & Tag & "Z" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbLf
        Assert.Equal("OK" & vbCr, Send("POST", "cdata.aspx?SN=" & Tag & "L&table=OPERLOG&OpStamp=4", Encoding.ASCII.GetBytes(oplog)))
        ' The bytes start like a PNG file, and the photo page below labels the image as PNG.
        Dim image As Byte() = {&H89, &H50, &H4E, &H47, 1, 2, 3, 4}
        Dim header As String = "PIN=20260211080500-" & Tag & "X.jpg" & vbLf & "SN=" & Tag & "L" & vbLf & "size=8" & vbLf & "CMD=uploadphoto"
        Assert.Equal("OK" & vbCr, Send("POST", "fdata.aspx?SN=" & Tag & "L&table=ATTPHOTO&Stamp=5", Encoding.ASCII.GetBytes(header).Concat({CByte(0)}).Concat(image).ToArray()))

        Dim logs As WebPage = b.Get("Manage/DeviceLogs.aspx")
        ' btnGo redirects to a query-string URL holding the chosen days, month and year.
        logs = b.Post("btnGo", New Dictionary(Of String, String) From {{"ddlFromDate", "10"}, {"ddlToDate", "11"}, {"ddlMonth", "02"}, {"txtYear", "2026"}})
        Assert.EndsWith("DeviceLogs.aspx?FromDay=10&ToDay=11&Month=02&Year=2026", logs.Url.PathAndQuery)
        Dim mine = GridRows(logs, "Dg_DeviceLogs1").Where(Function(r) r(3) = "Gate " & Tag & "L").ToList()
        Assert.Equal({Tag & "H", Tag & "X", Tag & "Z"}, mine.Select(Function(r) r(1)).ToArray())
        ' For the home employee: the name in column 2, the direction with its device setting in
        ' column 5 and the location in column 4.
        Assert.Equal({"Here", "IN (device: DEVICE)", "MD-HQ"}, {mine(0)(2), mine(0)(5), mine(0)(4)})
        Assert.Equal("Face", mine(1)(7))
        ' The punches from another location and from an unknown code are illegal at this device;
        ' the home punch is not.
        Dim illegal = GridRows(b.Get("Manage/DeviceLogsillegal.aspx?FromDay=11&ToDay=11&Month=02&Year=2026"), "Dg_DeviceLogs1").Where(Function(r) r(3) = "Gate " & Tag & "L")
        Assert.Equal({Tag & "X", Tag & "Z"}, illegal.Select(Function(r) r(1)).ToArray())
        ' The photo link is taken from the illegal-log page just loaded, the row that carries the
        ' uploaded photo.
        Dim photoLink As String = "Manage/" & WebUtility.HtmlDecode(Regex.Match(b.Current.Html, "href=""(ViewDeviceLogPhoto\.aspx\?Id=[^""]+)""").Groups(1).Value)
        Assert.Contains("<img src='data:image/png;base64," & Convert.ToBase64String(image) & "'", b.Get(photoLink).Html)
        Dim operations = GridRows(b.Get("Manage/DeviceOPLogs.aspx?FromDay=11&ToDay=11&Month=02&Year=2026"), "Dg_DeviceLogs1").Where(Function(r) r(2) = Tag & "L")
        ' OPLOG code 9 with admin 1 and the user code is shown as a user-deleted message.
        Assert.Equal({"Gate " & Tag & "L", Tag & "L", "MD-HQ", "9", "User deleted by 1 (" & Tag & "Z)"}, operations.Single().Skip(1).ToArray())
        ' The 30th of February is not a date, so the page shows an alert instead of a list.
        Assert.Equal({"Invalid Dates"}, Alerts(b.Get("Manage/DeviceOPLogs.aspx?FromDay=30&ToDay=30&Month=02&Year=2026").Html))
    End Sub
End Class
