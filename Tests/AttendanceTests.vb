Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports Xunit

''' <summary>The Attendance pages: company settings, attendance employees, holidays, leaves, out-duties, comp-offs, shift types, shift schedule, period settings, location choice.</summary>
<Collection("Site")>
Public Class AttendanceTests
    ''' <summary>
    ''' Exercises the attendance pages end to end. Each test signs in through SignedIn, seeds any
    ''' missing locations and employees through the library, then drives the page's grid commands,
    ''' filters and dialogs, and checks both the rendered grid and the stored rows. Rows parses a
    ''' grid body into cell texts, and Search calls the employee autocomplete method with the
    ''' browser's session cookie. PostForm rebuilds the current form as multipart data for pages
    ''' with a file upload and stores the reply as the Browser's current page. The seeding helpers
    ''' look for an existing row first, so repeated calls reuse it in the database shared by the
    ''' Site collection.
    ''' </summary>
    Private ReadOnly Site As SiteFixture
    ''' <summary>A 300x100 PNG.</summary>
    Private Const Logo As String = "iVBORw0KGgoAAAANSUhEUgAAASwAAABkCAIAAACzY5qXAAABMklEQVR4nO3TMQ0AMAzAsCIpfyiDVRg5ZskA8mTeLhCavAA+Z0KImRBiJoSYCSFmQoiZEGImhJgJIWZCiJkQYiaEmAkhZkKImRBiJoSYCSFmQoiZEGImhJgJIWZCiJkQYiaEmAkhZkKImRBiJoSYCSFmQoiZEGImhJgJIWZCiJkQYiaEmAkhZkKImRBiJoSYCSFmQoiZEGImhJgJIWZCiJkQYiaEmAkhZkKImRBiJoSYCSFmQoiZEGImhJgJIWZCiJkQYiaEmAkhZkKImRBiJoSYCSFmQoiZEGImhJgJIWZCiJkQYiaEmAkhZkKImRBiJoSYCSFmQoiZEGImhJgJIWZCiJkQYiaEmAkhZkKImRBiJoSYCSFmQoiZEGImhJgJIWZCiJkQYiaEmAkhZkKImRBiB5kAC7odR/keAAAAAElFTkSuQmCC"

    Public Sub New(site As SiteFixture)
        Me.Site = site
    End Sub

    ''' <summary>Signs in behind the licence and opens Main; on a first run answers the attendance question first.</summary>
    Private Function SignedIn() As Browser
        ' Attendance is switched on before each sign-in rather than in the constructor.
        Site.EnableAttendance()
        Dim b As New Browser(Site)
        b.SignInBehindLicence()
        Return b
    End Function

    ''' <summary>Id of the location with this code, added when missing.</summary>
    Private Shared Function LocationId(code As String) As String
        ' err stays empty when the location already exists, so the assertion holds on both paths.
        ' The Id is read again after a possible add.
        Dim err As New ErrorObj()
        If DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", code) Is Nothing Then
            ' Only Code is set on the new location.
            LocationManagement.AddUpdateLocation(New Data.Master.Location With {.Code = code}, err)
        End If
        Assert.Equal("", err.Message)
        Return CStr(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", code))
    End Function

    ''' <summary>Adds an attendance employee through the library (for pages that need one).</summary>
    Private Shared Sub Employee(code As String, name As String, location As String)
        ' Returns early when the code already exists, so a reused code keeps the name and location
        ' from its first call.
        If DatabaseConnection.Scalar("SELECT EmployeeId FROM employees WHERE EmployeeCode = @p0", code) IsNot Nothing Then Return
        Dim err As New ErrorObj()
        ' The location code is turned into its numeric id for AttendanceLocationId, and the code
        ' itself is passed as well.
        EmployeeManagement.AddUpdateEmployeeForAttendance(New Data.Master.Employee With {.EmployeeCode = code, .EmployeeName = name,
            .AttendanceLocationId = CInt(LocationId(location)), .Location = location}, False, "", "", err, False)
        Assert.Equal("", err.Message)
    End Sub

    ''' <summary>The cell texts of the grid's body rows.</summary>
    Private Shared Function Rows(page As WebPage, grid As String) As List(Of String())
        ' Finds the div with the grid's id and takes the first tbody after it. Singleline lets the
        ' pattern cross line breaks. Rows match only a bare <tr> and cells only a bare <td>.
        Dim table As String = Regex.Match(page.Html, "<div[^>]*id=""" & grid & """[^>]*>.*?<tbody>(.*?)</tbody>", RegexOptions.Singleline).Groups(1).Value
        ' Each cell has its inner tags stripped, entities decoded and whitespace trimmed; for
        ' example, <td><a>Edit</a></td> gives Edit.
        Return Regex.Matches(table, "<tr>(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match)().Select(Function(tr) _
            Regex.Matches(tr.Groups(1).Value, "<td>(.*?)</td>", RegexOptions.Singleline).Cast(Of Match)().Select(Function(td) _
                WebUtility.HtmlDecode(Regex.Replace(td.Groups(1).Value, "<[^>]+>", "")).Trim()).ToArray()).ToList()
    End Function

    ''' <summary>
    ''' Posts the current page as multipart/form-data, as a browser does for a form with a FileUpload
    ''' (Browser.Post's url-encoded body cannot carry the logo's view state, over 64 KB).
    ''' </summary>
    Private Function PostForm(b As Browser, button As String, Optional values As Dictionary(Of String, String) = Nothing, Optional file As Byte() = Nothing) As WebPage
        Dim fields As New Dictionary(Of String, String)
        ' Every hidden and text input is collected by name with its decoded value, so view state
        ' goes back exactly as it was rendered.
        For Each tag As Match In Regex.Matches(b.Current.Html, "<input[^>]*type=""(hidden|text)""[^>]*>")
            fields(Regex.Match(tag.Value, "\bname=""([^""]*)""").Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(tag.Value, "\bvalue=""([^""]*)""").Groups(1).Value)
        Next
        ' For each select, the first option marked selected after its opening tag supplies the
        ' value.
        For Each sel As Match In Regex.Matches(b.Current.Html, "<select[^>]*name=""([^""]+)""[^>]*>.*?selected=""selected"" value=""([^""]*)""", RegexOptions.Singleline)
            fields(sel.Groups(1).Value) = sel.Groups(2).Value
        Next
        ' Posting the button's name with any value marks it as the control that submitted the
        ' form.
        fields(button) = "x"
        ' Overrides are applied last, so they replace the rendered values.
        If values IsNot Nothing Then
            For Each pair In values
                fields(pair.Key) = pair.Value
            Next
        End If
        Dim content As New MultipartFormDataContent()
        For Each pair In fields
            ' Multipart field names are quoted, as browsers send them.
            content.Add(New StringContent(pair.Value), Quoted(pair.Key))
        Next
        ' The file goes under fileUploadImg with the file name logo.png.
        If file IsNot Nothing Then content.Add(New ByteArrayContent(file), Quoted("fileUploadImg"), Quoted("logo.png"))
        ' A separate handler carries the Browser's session and auth cookies for the current host,
        ' so the post runs in the same signed-in session.
        Dim handler As New HttpClientHandler With {.CookieContainer = New CookieContainer()}
        For Each name As String In {"ASP.NET_SessionId", "AuthToken"}
            handler.CookieContainer.Add(New Cookie(name, b.Cookie(name), "/", b.Current.Url.Host))
        Next
        Using client As New HttpClient(handler)
            client.DefaultRequestHeaders.Referrer = b.Current.Url
            Using response As HttpResponseMessage = client.PostAsync(b.Current.Url, content).Result
                ' The reply becomes b.Current, with its Url kept as the posted URL.
                b.Current = New WebPage With {.Url = b.Current.Url, .Status = response.StatusCode, .Html = response.Content.ReadAsStringAsync().Result}
            End Using
        End Using
        Return b.Current
    End Function

    ''' <summary>
    ''' Wraps a name in double quotes; for example, Btn_Save becomes "Btn_Save".
    ''' </summary>
    Private Shared Function Quoted(name As String) As String
        Return """" & name & """"
    End Function

    Private Shared Function ImageUrl(page As WebPage, id As String) As String
        ' Finds the img tag with that id and returns its decoded src. The result is empty when
        ' either the tag or the src is missing.
        Return WebUtility.HtmlDecode(Regex.Match(Regex.Match(page.Html, "<img[^>]*id=""" & id & """[^>]*>").Value, "\bsrc=""([^""]*)""").Groups(1).Value)
    End Function

    <Fact>
    Public Sub CompanySettingsAreShownALogoPreviewedClearedAndSaved()
        Dim b As Browser = SignedIn()
        Dim page As WebPage = b.Get("Attendance/Company.aspx")
        Assert.True(page.IsShown("CompanySettings"))
        ' The PNG upload comes back as a preview data URL whose prefix says jpg.
        page = PostForm(b, "btnBrowse", file:=Convert.FromBase64String(Logo))
        Dim preview As String = ImageUrl(page, "imgLogo")
        Assert.StartsWith("data:image/jpg;base64,", preview)
        ' The save posts the name plus the attendance day and month, keeping the previewed logo
        ' from the form.
        page = PostForm(b, "Btn_Save", New Dictionary(Of String, String) From {{"txtName", "Acme Attendance"}, {"drpAttendanceDay", "21"}, {"drpAttendanceMonth", "4"}})
        Assert.Equal("Company details Updated Successfully", page.Text("Lbl_Error"))
        page = b.Get("Attendance/Company.aspx")
        Assert.Equal("Acme Attendance", page.Value("txtName"))
        ' After a reload, the image and the stored Logo column both hold the preview's data URL.
        Assert.Equal(preview, ImageUrl(page, "imgLogo"))
        Assert.Equal(preview, CStr(DatabaseConnection.Scalar("SELECT Logo FROM company WHERE CompanyId = 1")))
        ' Clear changes only the form. The empty logo reaches the database with the later
        ' successful save.
        PostForm(b, "btnClear")
        ' 9 am fails the HH:mm check and nothing is saved. 09:30 passes, storing both the cleared
        ' logo and the new begin time.
        page = PostForm(b, "Btn_Save", New Dictionary(Of String, String) From {{"txtBeginTime", "9 am"}})
        Assert.Equal("Error:-Invalid Work Begin or End Time (HH:mm).", page.Text("Lbl_Error"))
        PostForm(b, "Btn_Save", New Dictionary(Of String, String) From {{"txtBeginTime", "09:30"}})
        Assert.Equal("", CStr(DatabaseConnection.Scalar("SELECT Logo FROM company WHERE CompanyId = 1")))
        Assert.Equal("09:30", CStr(DatabaseConnection.Scalar("SELECT WorkBeginTime FROM company WHERE CompanyId = 1")))
    End Sub

    <Fact>
    Public Sub AttendanceEmployeesAreListedFilteredAddedEditedAndDeleted()
        Dim b As Browser = SignedIn()
        Dim north As String = LocationId("AT-EMP1"), south As String = LocationId("AT-EMP2")
        b.Get("Attendance/Employees.aspx")
        ' drpBaseLocation 0 means no location, and the post is refused.
        Assert.Equal("Please select the Location.", b.GridCommand("Dg_Employee", "insert", New Dictionary(Of String, String) From {
            {"Hdn_EmployeeId", "0"}, {"txt_Employeecode", "AT-E1"}, {"txt_employeeName", "Asha Rao"}, {"drpBaseLocation", "0"}}))
        Assert.Equal("Employee Added Successfully.", b.GridCommand("Dg_Employee", "insert", New Dictionary(Of String, String) From {
            {"Hdn_EmployeeId", "0"}, {"txt_Employeecode", "AT-E1"}, {"txt_employeeName", "Asha Rao"}, {"drpBaseLocation", north}, {"txt_Department", "Sales"}}))
        ' The second employee reports to AT-E1, has the second and fourth Saturday off, and gets a
        ' password.
        Assert.Equal("Employee Added Successfully.", b.GridCommand("Dg_Employee", "insert", New Dictionary(Of String, String) From {
            {"Hdn_EmployeeId", "0"}, {"txt_Employeecode", "AT-E2"}, {"txt_employeeName", "Ben Cole"}, {"drpBaseLocation", north}, {"txt_ReportingTo", "AT-E1"},
            {"drp_WeeklyOff2", "Saturday"}, {"chkSecond", "on"}, {"chkFourth", "on"}, {"txt_Password", "secret"}}))
        Dim id As String = CStr(DatabaseConnection.Scalar("SELECT EmployeeId FROM employees WHERE EmployeeCode = 'AT-E2'"))
        ' The update leaves out txt_Password and moves the employee to the second location. The
        ' password from the insert stays, as checked below.
        Assert.Equal("Employee Updated Successfully.", b.GridCommand("Dg_Employee", "update", New Dictionary(Of String, String) From {
            {"Hdn_EmployeeId", id}, {"txt_Employeecode", "AT-E2"}, {"txt_employeeName", "Ben Cole Jr"}, {"drpBaseLocation", south}, {"txt_ReportingTo", "AT-E1"},
            {"drp_WeeklyOff2", "Saturday"}, {"chkSecond", "on"}, {"chkFourth", "on"}}))
        ' Single() fails unless the location and Working filter leave exactly one row. The second
        ' and fourth weeks show as 2,4,.
        Dim row As String() = Rows(b.Get("Attendance/Employees.aspx?Location=" & south & "&Status=Working"), "Dg_Employee").Single()
        Assert.Equal({"AT-E2", "Ben Cole Jr", "AT-EMP2", "Sales", "", "", "None", "Saturday", "2,4,", "No", "AT-E1", "Working", "No", "Edit", "Delete"}, row)
        Assert.Equal(Utilities.EncryptPassword.getEncryptedPassword("secret"), CStr(DatabaseConnection.Scalar("SELECT Password FROM employees WHERE EmployeeId = @p0", id)))
        ' Reset redirects with the filter in the query; an empty status gives Status= with nothing
        ' after it.
        Assert.EndsWith("/Employees.aspx?Location=" & north & "&Status=", b.Post("btlReset", New Dictionary(Of String, String) From {{"drpLocation", north}, {"ddlStatus", ""}}).Url.PathAndQuery)
        Assert.Equal("Employee Deleted Successfully.", b.GridCommand("Dg_Employee", "delete", New Dictionary(Of String, String) From {{"Hdn_EmployeeId", id}}))
        ' After the delete, only AT-E1 is left among codes starting with AT-E.
        Assert.Equal({"AT-E1"}, Rows(b.Get("Attendance/Employees.aspx"), "Dg_Employee").Select(Function(r) r(0)).Where(Function(c) c.StartsWith("AT-E")).ToArray())
    End Sub

    <Fact>
    Public Sub HolidaysAreListedFilteredAddedEditedAndDeleted()
        Dim b As Browser = SignedIn()
        Dim north As String = LocationId("AT-NORTH"), south As String = LocationId("AT-SOUTH")
        Dim year As String = CStr(Now.Year)
        b.Get("Attendance/Holidays.aspx")
        ' Location 0 makes a holiday that every location's filter shows.
        Dim add = Function(name As String, location As String, month As String, day As String) b.GridCommand("Dg_Holidays", "insert", New Dictionary(Of String, String) From {
            {"Hdn_Id", "0"}, {"txt_Name", name}, {"drpBaseLocation", location}, {"drpYear", year}, {"drpMonth", month}, {"drpDay", day}})
        Assert.Equal("Holiday Added Successfully.", add("AT New Year", "0", "01", "01"))
        Assert.Equal("Holiday Added Successfully.", add("AT North Fair", north, "03", "15"))
        Assert.Equal("Holiday Added Successfully.", add("AT South Fair", south, "04", "20"))
        ' Day 31 of February is refused, with the date echoed as year-month-day.
        Assert.Equal("Invalid Date " & year & "-02-31.", add("AT Bad", "0", "02", "31"))
        Dim list = Rows(b.Get("Attendance/Holidays.aspx?Location=" & north & "&Year=" & year), "Dg_Holidays")
        Assert.Equal({"AT New Year", "AT North Fair"}, list.Select(Function(r) r(1)).Where(Function(n) n.StartsWith("AT ")).ToArray())
        ' An unknown location id and a non-numeric year still render the list, including the
        ' all-locations holiday.
        Assert.Contains("AT New Year", Rows(b.Get("Attendance/Holidays.aspx?Location=999999&Year=abc"), "Dg_Holidays").Select(Function(r) r(1)))
        Dim id As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM holidays WHERE Name = 'AT North Fair'"))
        Assert.Equal("Holiday Updated Successfully.", b.GridCommand("Dg_Holidays", "update", New Dictionary(Of String, String) From {
            {"Hdn_Id", id}, {"txt_Name", "AT North Festival"}, {"drpBaseLocation", north}, {"drpYear", year}, {"drpMonth", "03"}, {"drpDay", "16"}}))
        ' The grid shows the date as day-month-year, joined here with the name, location and
        ' command cells.
        Assert.Contains("16-03-" & year & "|AT North Festival|AT-NORTH|Edit|Delete", Rows(b.Get("Attendance/Holidays.aspx"), "Dg_Holidays").Select(Function(r) String.Join("|", r)))
        Assert.Equal("Holiday Deleted Successfully.", b.GridCommand("Dg_Holidays", "delete", New Dictionary(Of String, String) From {{"Hdn_Id", id}}))
        ' Reset to south with the year redirects with both in the query and lists only the
        ' all-locations holiday and South Fair.
        Dim page As WebPage = b.Post("btlReset", New Dictionary(Of String, String) From {{"drpLocation", south}, {"ddlYears", year}})
        Assert.EndsWith("/Holidays.aspx?Location=" & south & "&Year=" & year, page.Url.PathAndQuery)
        Assert.Equal({"AT New Year", "AT South Fair"}, Rows(page, "Dg_Holidays").Select(Function(r) r(1)).Where(Function(n) n.StartsWith("AT ")).ToArray())
    End Sub

    ''' <summary>The employee autocomplete behind txt_EmployeeCode: the page method SearchEmployees as the extender calls it.</summary>
    Private Function Search(b As Browser, page As String, prefix As String) As String
        ' Only the session cookie goes along. The body is JSON with prefixText and count, posted
        ' to the page's SearchEmployees method, and the raw JSON reply is returned.
        Dim handler As New HttpClientHandler With {.CookieContainer = New CookieContainer()}
        handler.CookieContainer.Add(New Cookie("ASP.NET_SessionId", b.Cookie("ASP.NET_SessionId"), "/", New Uri(Site.BaseUrl).Host))
        Using client As New HttpClient(handler)
            Dim body As New StringContent("{""prefixText"":""" & prefix & """,""count"":10}", Encoding.UTF8, "application/json")
            Return client.PostAsync(Site.BaseUrl & "Attendance/" & page & "/SearchEmployees", body).Result.Content.ReadAsStringAsync().Result
        End Using
    End Function

    <Fact>
    Public Sub LeavesAreListedFilteredAddedEditedAndDeletedWithTheEmployeeAutocomplete()
        Dim b As Browser = SignedIn()
        Employee("AT-L1", "Lena Ray", "AT-NORTH")
        Employee("AT-L2", "Liam Ng", "AT-SOUTH")
        Dim year As String = CStr(Now.Year)
        b.Get("Attendance/Leaves.aspx")
        ' Matches come back under d as code:name entries.
        Assert.Equal("{""d"":[""AT-L1:Lena Ray"",""AT-L2:Liam Ng""]}", Search(b, "Leaves.aspx", "AT-L"))
        ' Every leave starts on the 10th of May this year, and toDay sets its end day. AT-L2 is
        ' the approver, with an approval date of the 1st of May.
        Dim leave = Function(cmd As String, recordId As String, code As String, toDay As String) b.GridCommand("Dg_List", cmd, New Dictionary(Of String, String) From {
            {"Hdn_Id", recordId}, {"txt_EmployeeCode", code}, {"drpFYear", year}, {"drpFMonth", "05"}, {"drpFDay", "10"}, {"drpTYear", year}, {"drpTMonth", "05"}, {"drpTDay", toDay},
            {"drpLeaveType", "1"}, {"drpDuration", "Full Day"}, {"drpStatus", "Pending"}, {"txt_ApproverCode", "AT-L2"}, {"drpAYear", year}, {"drpAMonth", "05"}, {"drpADay", "01"}})
        ' The employee field takes the code:name form from the autocomplete, and the update below
        ' uses a bare code. An end before the start and an unknown code are both refused.
        Assert.Equal("Leave Added Successfully.", leave("insert", "0", "AT-L1:Lena Ray", "12"))
        Assert.Equal("To Date must not be before From Date.", leave("insert", "0", "AT-L1:Lena Ray", "09"))
        Assert.Equal("Employee Code AT-NONE not found.", leave("insert", "0", "AT-NONE", "12"))
        Dim id As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM leaves WHERE EmployeeCode = 'AT-L1'"))
        Assert.Equal("Leave Updated Successfully.", leave("update", id, "AT-L1", "14"))
        Dim row As String() = Rows(b.Get("Attendance/Leaves.aspx?Location=" & LocationId("AT-NORTH") & "&Year=" & year & "&Status=Pending"), "Dg_List").Single()
        ' Leave type 1 is listed as CL, and dates appear as year-month-day.
        Assert.Equal({"AT-L1", "Lena Ray", "AT-NORTH", "CL", year & "-05-10", year & "-05-14", "Full Day", "Pending"}, row.Take(8).ToArray())
        ' Cells 10 to 12 hold the approver code, approver name and approval date.
        Assert.Equal({"AT-L2", "Liam Ng", year & "-05-01"}, row.Skip(9).Take(3).ToArray())
        ' An Approved filter lists nothing while the leave is Pending, and the status goes into
        ' the redirect query.
        Assert.Empty(Rows(b.Post("btlReset", New Dictionary(Of String, String) From {{"ddlStatus", "Approved"}}), "Dg_List"))
        Assert.EndsWith("&Status=Approved", b.Current.Url.Query)
        b.Get("Attendance/Leaves.aspx")
        Assert.Equal("Leave Deleted Successfully.", b.GridCommand("Dg_List", "delete", New Dictionary(Of String, String) From {{"Hdn_Id", id}}))
        Assert.Null(DatabaseConnection.Scalar("SELECT Id FROM leaves WHERE Id = @p0", id))
    End Sub

    <Fact>
    Public Sub OutDutiesAreListedFilteredOnTheirOwnPageAddedEditedAndDeleted()
        Dim b As Browser = SignedIn()
        Employee("AT-O1", "Omar Diaz", "AT-NORTH")
        Dim year As String = CStr(Now.Year)
        b.Get("Attendance/ODs.aspx")
        Assert.Contains("AT-O1:Omar Diaz", Search(b, "ODs.aspx", "AT-O"))
        Dim od = Function(cmd As String, recordId As String, code As String, duration As String, status As String) b.GridCommand("Dg_List", cmd, New Dictionary(Of String, String) From {
            {"Hdn_Id", recordId}, {"txt_EmployeeCode", code}, {"drpFYear", year}, {"drpFMonth", "06"}, {"drpFDay", "02"}, {"txt_Duration", duration}, {"drpStatus", status},
            {"drpAYear", year}, {"drpAMonth", "06"}, {"drpADay", "03"}, {"txt_Remarks", "client visit"}})
        ' Duration takes either HH:mm or Full Day, and an unknown employee is refused.
        Assert.Equal("Out Duty Added Successfully.", od("insert", "0", "AT-O1:Omar Diaz", "04:00", "Pending"))
        Assert.Equal("Employee Code AT-NONE not found.", od("insert", "0", "AT-NONE", "04:00", "Pending"))
        Dim id As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM outduties WHERE EmployeeCode = 'AT-O1'"))
        Assert.Equal("Out Duty Updated Successfully.", od("update", id, "AT-O1", "Full Day", "Approved"))
        ' With no location posted, reset puts Location=0 in the query.
        Dim page As WebPage = b.Post("btlReset", New Dictionary(Of String, String) From {{"ddlStatus", "Approved"}, {"ddlYears", year}})
        Assert.EndsWith("/Attendance/ODs.aspx?Location=0&Year=" & year & "&Status=Approved", page.Url.PathAndQuery)
        Assert.Contains("AT-O1|Omar Diaz|AT-NORTH|" & year & "-06-02|Full Day|Approved", Rows(page, "Dg_List").Select(Function(r) String.Join("|", r.Take(6))))
        Assert.Equal("Out Duty Deleted Successfully.", b.GridCommand("Dg_List", "delete", New Dictionary(Of String, String) From {{"Hdn_Id", id}}))
        Assert.Null(DatabaseConnection.Scalar("SELECT Id FROM outduties WHERE Id = @p0", id))
    End Sub

    <Fact>
    Public Sub CompOffsAreListedFilteredAddedEditedAndDeleted()
        Dim b As Browser = SignedIn()
        Employee("AT-C1", "Cara Lee", "AT-SOUTH")
        Dim year As String = CStr(Now.Year)
        b.Get("Attendance/CompOffs.aspx")
        Assert.Contains("AT-C1:Cara Lee", Search(b, "CompOffs.aspx", "AT-C"))
        Dim co = Function(cmd As String, recordId As String, code As String, duration As String) b.GridCommand("Dg_List", cmd, New Dictionary(Of String, String) From {
            {"Hdn_Id", recordId}, {"txt_EmployeeCode", code}, {"drpFYear", year}, {"drpFMonth", "07"}, {"drpFDay", "04"}, {"drpDuration", duration}, {"drpStatus", "Pending"},
            {"txt_ApproverCode", "AT-NONE"}, {"drpAYear", year}, {"drpAMonth", "07"}, {"drpADay", "05"}})
        ' An unknown approver is refused. The next insert leaves the approver empty and sends no
        ' status or approval date, and it is accepted.
        Assert.Equal("Approver Code AT-NONE not found.", co("insert", "0", "AT-C1:Cara Lee", "Half Day"))
        Assert.Equal("Comp Off Added Successfully.", b.GridCommand("Dg_List", "insert", New Dictionary(Of String, String) From {
            {"Hdn_Id", "0"}, {"txt_EmployeeCode", "AT-C1:Cara Lee"}, {"drpFYear", year}, {"drpFMonth", "07"}, {"drpFDay", "04"}, {"drpDuration", "Half Day"}, {"txt_ApproverCode", ""}}))
        Dim id As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM compoffs WHERE EmployeeCode = 'AT-C1'"))
        Assert.Equal("Comp Off Updated Successfully.", b.GridCommand("Dg_List", "update", New Dictionary(Of String, String) From {
            {"Hdn_Id", id}, {"txt_EmployeeCode", "AT-C1"}, {"drpFYear", year}, {"drpFMonth", "07"}, {"drpFDay", "06"}, {"drpDuration", "Full Day"}, {"txt_ApproverCode", ""}}))
        Dim page As WebPage = b.Get("Attendance/CompOffs.aspx?Location=" & LocationId("AT-SOUTH") & "&Year=" & year & "&Status=Pending")
        ' The listed row carries the updated date and duration and shows Pending.
        Assert.Equal({"AT-C1", "Cara Lee", "AT-SOUTH", year & "-07-06", "Full Day", "Pending"}, Rows(page, "Dg_List").Single().Take(6).ToArray())
        Assert.EndsWith("/CompOffs.aspx?Location=0&Year=" & year & "&Status=", b.Post("btlReset", New Dictionary(Of String, String) From {{"drpLocation", "0"}, {"ddlStatus", ""}}).Url.PathAndQuery)
        Assert.Equal("Comp Off Deleted Successfully.", b.GridCommand("Dg_List", "delete", New Dictionary(Of String, String) From {{"Hdn_Id", id}}))
        Assert.Null(DatabaseConnection.Scalar("SELECT Id FROM compoffs WHERE Id = @p0", id))
    End Sub

    <Fact>
    Public Sub ShiftTypesAreListedAddedEditedAndDeletedUnlessInUse()
        Dim b As Browser = SignedIn()
        b.Get("Attendance/Shifts.aspx")
        Dim shift = Function(cmd As String, recordId As String, code As String, begin As String) b.GridCommand("Dg_List", cmd, New Dictionary(Of String, String) From {
            {"Hdn_Id", recordId}, {"txt_Code", code}, {"txt_Name", "Shift " & code}, {"drpBaseLocation", "0"}, {"txt_BeginTime", begin}, {"txt_EndTime", "18:00"},
            {"txt_FullDayDuration", "08:00"}, {"txt_PunchBeginBefore", "02:00"}, {"txt_PunchEndAfter", "04:00"}, {"drp_PartialDay", "None"}})
        Assert.Equal("Shift Type Added Successfully.", shift("insert", "0", "ATG", "09:00"))
        Assert.Equal("Shift Type Added Successfully.", shift("insert", "0", "ATN", "21:00"))
        ' 25:00 is outside the HH:mm range.
        Assert.Equal("Invalid Begin or End Time (HH:mm).", shift("insert", "0", "ATX", "25:00"))
        Dim id As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM shifttypes WHERE Code = 'ATN'"))
        Assert.Equal("Shift Type Updated Successfully.", shift("update", id, "ATN", "22:00"))
        ' Base location 0 is listed as All Locations.
        Assert.Contains("ATN|Shift ATN|All Locations|22:00|18:00", Rows(b.Get("Attendance/Shifts.aspx"), "Dg_List").Select(Function(r) String.Join("|", r.Take(5))))
        Employee("AT-S9", "Sam Poe", "AT-NORTH")
        ' Setting AT-S9's default shift to ATG puts ATG in use, so deleting it is refused, while
        ' the unused ATN is deleted.
        DatabaseConnection.Execute("UPDATE employees SET DefaultShiftCode = 'ATG' WHERE EmployeeCode = 'AT-S9'")
        Dim used As String = CStr(DatabaseConnection.Scalar("SELECT Id FROM shifttypes WHERE Code = 'ATG'"))
        Assert.Equal("Shift Type ATG is in use.", b.GridCommand("Dg_List", "delete", New Dictionary(Of String, String) From {{"Hdn_Id", used}}))
        Assert.Equal("Shift Type Deleted Successfully.", b.GridCommand("Dg_List", "delete", New Dictionary(Of String, String) From {{"Hdn_Id", id}}))
        Assert.DoesNotContain("ATN", Rows(b.Get("Attendance/Shifts.aspx"), "Dg_List").Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub AMonthsShiftScheduleIsListedAndUpdatedForAnEmployee()
        Dim b As Browser = SignedIn()
        Employee("AT-H1", "Hana Ito", "AT-EAST")
        Dim err As New ErrorObj()
        ' ATD is created once through the library and reused on later runs.
        If DatabaseConnection.Scalar("SELECT Id FROM shifttypes WHERE Code = 'ATD'") Is Nothing Then
            ShiftTypeManagement.AddUpdateShiftType(New Data.Master.ShiftType With {.Code = "ATD", .Name = "Day", .BeginTime = "08:00", .EndTime = "16:00",
                .FullDayDuration = "08:00", .PunchBeginBefore = "01:00", .PunchEndAfter = "02:00"}, err)
        End If
        Assert.Equal("", err.Message)
        Dim year As Integer = Now.Year
        Dim page As WebPage = b.Get("Attendance/ShiftSchedule.aspx?Month=02&Year=" & year & "&Location=" & LocationId("AT-EAST"))
        ' February never renders a day 31, and day 29 is rendered exactly when DaysInMonth gives
        ' 29.
        Assert.DoesNotContain("txt_Day31", page.Html)
        Assert.Equal(Date.DaysInMonth(year, 2) = 29, page.Html.Contains("txt_Day29"))
        Dim id As String = CStr(DatabaseConnection.Scalar("SELECT EmployeeId FROM employees WHERE EmployeeCode = 'AT-H1'"))
        ' A code that is not a shift type is refused, naming its day.
        Assert.Equal("Invalid Shift Code NOPE on day 3.", b.GridCommand("Dg_Shifts", "update", New Dictionary(Of String, String) From {{"Hdn_Id", id}, {"txt_Day3", "NOPE"}}))
        ' A blank day clears that day's shift.
        Assert.Equal("Shifts Updated Successfully.", b.GridCommand("Dg_Shifts", "update", New Dictionary(Of String, String) From {{"Hdn_Id", id}, {"txt_Day1", "ATD"}, {"txt_Day3", ""}, {"txt_Day28", "ATD"}}))
        Dim row As String() = Rows(b.Get("Attendance/ShiftSchedule.aspx?Month=02&Year=" & year & "&Location=" & LocationId("AT-EAST")), "Dg_Shifts").Single()
        ' Expected row: code, name, location and an empty fourth cell, then days 1 to 28 with ATD
        ' only on 1 and 28, 32 cells in all.
        Dim expected As String() = {"AT-H1", "Hana Ito", "AT-EAST", ""}.Concat(Enumerable.Range(1, 28).Select(Function(d) If(d = 1 OrElse d = 28, "ATD", ""))).ToArray()
        Assert.Equal(expected, row.Take(32).ToArray())
        ' Resetting to location 0 keeps the month and year in the redirect.
        Assert.EndsWith("/ShiftSchedule.aspx?Month=02&Year=" & year & "&Location=0", b.Post("btlReset", New Dictionary(Of String, String) From {{"drpLocation", "0"}}).Url.PathAndQuery)
    End Sub

    <Fact>
    Public Sub PeriodSettingsAreShownAndSaved()
        Dim b As Browser = SignedIn()
        Dim page As WebPage = b.Get("Attendance/PeriodSettings.aspx")
        Assert.True(page.IsShown("PeriodSettingsDialog"))
        page = b.Post("Btn_Save", New Dictionary(Of String, String) From {{"txtPeriod1Name", "Morning"}, {"txtPeriod1BeginTime", "06:00"}, {"txtPeriod1EndTime", "12:00"},
            {"txtPeriod1Duration", "06:00"}, {"chkPeriod1Enabled", "on"}, {"txtPeriod2Name", "Evening"}})
        Assert.Equal("Period Settings Updated Successfully", page.Text("Lbl_Error"))
        page = b.Get("Attendance/PeriodSettings.aspx")
        Assert.Equal({"Morning", "06:00", "12:00", "06:00", "Evening"}, {page.Value("txtPeriod1Name"), page.Value("txtPeriod1BeginTime"), page.Value("txtPeriod1EndTime"),
            page.Value("txtPeriod1Duration"), page.Value("txtPeriod2Name")})
        ' Checkbox state is read from each input tag: Period 1 was posted on and is checked, and
        ' Period 2 is not.
        Assert.Contains("checked", Regex.Match(page.Html, "<input[^>]*id=""chkPeriod1Enabled""[^>]*>").Value)
        Assert.DoesNotContain("checked", Regex.Match(page.Html, "<input[^>]*id=""chkPeriod2Enabled""[^>]*>").Value)
        ' Enabling Period 2 with a begin time of 6pm fails the HH:mm check.
        page = b.Post("Btn_Save", New Dictionary(Of String, String) From {{"chkPeriod2Enabled", "on"}, {"txtPeriod2BeginTime", "6pm"}})
        Assert.Equal("Error:-Invalid Begin Time, End Time or Duration of Period 2 (HH:mm).", page.Text("Lbl_Error"))
    End Sub

    <Fact>
    Public Sub TheChosenLocationOpensTheAttendanceRegisterThroughTheLoadingPage()
        Dim b As Browser = SignedIn()
        Dim north As String = LocationId("AT-NORTH")
        Dim page As WebPage = b.Get("Attendance/SelectLocation.aspx")
        Assert.Contains("<option value=""" & north & """>AT-NORTH</option>", page.Html)
        page = b.Post("btn_OK", New Dictionary(Of String, String) From {{"drpLocation", north}})
        Assert.EndsWith("/Attendance/LoadingPage.aspx", page.Url.AbsolutePath)
        ' The loading page redirects by script. The relative target carries the location plus
        ' today's year, month and day.
        Dim target As String = Regex.Match(page.Html, "window.location.href = '([^']*)'").Groups(1).Value
        Assert.Equal("../Reports/AttendanceRegister.aspx?Location=" & north & "&Year=" & Now.ToString("yyyy") & "&Month=" & Now.ToString("MM") & "&Day=" & Now.ToString("dd"), target)
        ' Resolved against the loading page's URL, the target is the attendance register report.
        Assert.Equal("/Reports/AttendanceRegister.aspx", New Uri(page.Url, target).AbsolutePath)
        ' A Page value beginning with // (another host), or no Page at all, makes the script go to
        ' the site root.
        Assert.Contains("window.location.href = '/';", b.Get("Attendance/LoadingPage.aspx?Page=//elsewhere.example/x").Html)
        Assert.Contains("window.location.href = '/';", b.Get("Attendance/LoadingPage.aspx").Html)
    End Sub
End Class
