Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports Xunit

''' <summary>Manage/ people pages: locations, employees and their access locations, QR code, biometrics, members, employee time periods.</summary>
<Collection("Site")>
Public Class ManagePeopleTests
    ''' <summary>
    ''' Shared across the "Site" collection; xUnit builds a new instance of this class for each
    ''' test, so the constructor runs before every test.
    ''' </summary>
    Private ReadOnly Site As SiteFixture
    ''' <summary>Makes this run's codes unique in the shared test database.</summary>
    Private ReadOnly Tag As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 5).ToUpperInvariant()

    ''' <summary>
    ''' Each test starts with attendance enabled on the shared site, whatever an earlier test left
    ''' behind.
    ''' </summary>
    Public Sub New(site As SiteFixture)
        Me.Site = site
        site.EnableAttendance()
    End Sub

    ''' <summary>Signs in behind the licence as this user (password admin), stores the session's token as SetAuthToken would, opens Main.</summary>
    Private Function SignInAs(login As String) As Browser
        ' A fresh Browser per call keeps each signed-in user's cookies and session apart, so one
        ' test can drive the admin and a restricted user side by side.
        Dim b As New Browser(Site)
        b.SignInBehindLicence(login)
        Return b
    End Function

    ''' <summary>The texts of the grid's body cells, row by row.</summary>
    Private Shared Function GridRows(page As WebPage, grid As String) As List(Of String())
        ' Lazily takes the first tbody after the element with this id; if the grid is missing, the
        ' group is empty and the result is an empty list. Only bare <tr> and <td> tags count, so
        ' header cells and rows with attributes are skipped. Inner tags are stripped, then
        ' entities decoded and the text trimmed, so "<td><a>X&amp;Y</a> </td>" yields "X&Y".
        Dim body As String = Regex.Match(page.Html, "id=""" & grid & """.*?<tbody>(.*?)</tbody>", RegexOptions.Singleline).Groups(1).Value
        Return Regex.Matches(body, "<tr>(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match)().Select(
            Function(r) Regex.Matches(r.Groups(1).Value, "<td>(.*?)</td>", RegexOptions.Singleline).Cast(Of Match)().Select(
                Function(c) WebUtility.HtmlDecode(Regex.Replace(c.Groups(1).Value, "<[^>]+>", "")).Trim()).ToArray()).ToList()
    End Function

    ''' <summary>
    ''' The QR, biometrics and time-period pages read their parameters from one Id query value built
    ''' this way rather than from plain query fields.
    ''' </summary>
    Private Shared Function Packed(text As String) As String
        Return Utilities.URLEncodeDecode.Encode(text)
    End Function

    Private Function AddLocation(b As Browser, code As String) As String
        ' The page is loaded first so that GridCommand posts against the Locations grid's form.
        b.Get("Manage/Locations.aspx")
        ' Hdn_Id "0" asks for an insert, and the description is always the code plus " site",
        ' which the time-period test later expects to see.
        Assert.Equal("Location Added Successfully.", b.GridCommand("Dg_List", "insert", New Dictionary(Of String, String) From {{"Hdn_Id", "0"}, {"txt_Code", code}, {"txt_Description", code & " site"}}))
        ' The lookup by code is unambiguous only because Tag makes each run's codes unique in the
        ' shared database.
        Return CStr(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", code))
    End Function

    ''' <summary>
    ''' Hdn_SaveOption "Employee" saves the employee record, whereas "Locations" saves only the
    ''' access-location list. The card number is the code plus "9", and the expiry runs from
    ''' 2024-01-01 to 2030-12-31, so a test can make the dates invalid by moving one end.
    ''' </summary>
    Private Function EmployeeForm(id As String, code As String, name As String, baseLocation As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"Hdn_SaveOption", "Employee"}, {"Hdn_EmployeeId", id}, {"txt_Employeecode", code}, {"txt_employeeName", name}, {"drpBaseLocation", baseLocation},
            {"txt_Location", ""}, {"txt_CardNumber", code & "9"}, {"txt_EmpDevicePassword", ""}, {"drp_Role", "Normal User"}, {"drp_VerificationType", "1"},
            {"Txt_GroupId", "1"}, {"txt_ExpiryFrom", "2024-01-01"}, {"txt_ExpiryTo", "2030-12-31"}}
    End Function

    Private Function EmployeeId(code As String) As String
        Return CStr(DatabaseConnection.Scalar("SELECT EmployeeId FROM employees WHERE EmployeeCode = @p0", code))
    End Function

    <Fact>
    Public Sub LocationsAreAddedListedEditedAndDeleted()
        ' Locations A and B are added, a blank code is refused, A is renamed to C, and A's id is
        ' then deleted.
        Dim b As Browser = SignInAs("admin")
        Dim idA As String = AddLocation(b, Tag & "A")
        AddLocation(b, Tag & "B")
        ' A code of a single space counts as empty.
        Assert.Equal("Please enter the Location Code.", b.GridCommand("Dg_List", "insert", New Dictionary(Of String, String) From {{"Hdn_Id", "0"}, {"txt_Code", " "}, {"txt_Description", "x"}}))
        Assert.Equal("Location Updated Successfully.", b.GridCommand("Dg_List", "update", New Dictionary(Of String, String) From {{"Hdn_Id", idA}, {"txt_Code", Tag & "C"}, {"txt_Description", "Renamed"}}))
        Dim rows As List(Of String()) = GridRows(b.Get("Manage/Locations.aspx"), "Dg_List")
        ' Column 1 holds the code and column 2 the description; column 0 is not checked.
        Assert.Contains(rows, Function(r) r(1) = Tag & "C" AndAlso r(2) = "Renamed")
        Assert.Contains(rows, Function(r) r(1) = Tag & "B")
        Assert.Equal("Location Deleted Successfully.", b.GridCommand("Dg_List", "delete", New Dictionary(Of String, String) From {{"Hdn_Id", idA}}))
        Assert.DoesNotContain(GridRows(b.Get("Manage/Locations.aspx"), "Dg_List"), Function(r) r(1) = Tag & "C")
    End Sub

    <Fact>
    Public Sub AUserTiedToALocationMayNotChangeLocations()
        Dim admin As Browser = SignInAs("admin")
        Dim id As String = AddLocation(admin, Tag & "L")
        ' The user may view, edit and delete locations, but Locations and LocationIds tie it to
        ' just this one location.
        DatabaseConnection.Execute("INSERT INTO users (LoginName, Password, RoleName, Permissions, Locations, LocationIds, PasswordSetOn) VALUES (@p0, @p1, 'Site', @p2, @p3, @p4, CURDATE())",
            Tag.ToLowerInvariant(), "8c6976e5b5410415bde908bd4dee15dfb167a9c873fc4bb8a81f6f2ab448a918", "ViewLocations,EditLocations,DeleteLocations", Tag & "L", id)
        Dim b As Browser = SignInAs(Tag.ToLowerInvariant())
        Dim rows As List(Of String()) = GridRows(b.Get("Manage/Locations.aspx"), "Dg_List")
        ' Although the shared database holds many locations, the tied user sees only its own.
        Assert.Equal({Tag & "L"}, rows.Select(Function(r) r(1)).ToArray())
        Assert.Equal("No Permission.", b.GridCommand("Dg_List", "update", New Dictionary(Of String, String) From {{"Hdn_Id", id}, {"txt_Code", Tag & "X"}, {"txt_Description", "x"}}))
        Assert.Equal("No Permission.", b.GridCommand("Dg_List", "delete", New Dictionary(Of String, String) From {{"Hdn_Id", id}}))
        ' After both refusals, the stored code is still the original.
        Assert.Equal(Tag & "L", CStr(DatabaseConnection.Scalar("SELECT Code FROM locations WHERE Id = @p0", id)))
    End Sub

    <Fact>
    Public Sub EmployeesAreAddedListedByBaseLocationEditedAndDeleted()
        Dim b As Browser = SignInAs("admin")
        Dim locA As String = AddLocation(b, Tag & "EA")
        Dim locB As String = AddLocation(b, Tag & "EB")
        b.Get("Manage/Employees.aspx")
        Assert.Equal("Employee Added Successfully.", b.GridCommand("Dg_Employee", "insert", EmployeeForm("0", Tag & "1", "Asha Rao", locA)))
        Assert.Equal("Employee Added Successfully.", b.GridCommand("Dg_Employee", "insert", EmployeeForm("0", Tag & "2", "Bala K", locB)))
        ' A base location of "0" means none is chosen.
        Assert.Equal("Please select Base Location", b.GridCommand("Dg_Employee", "insert", EmployeeForm("0", Tag & "3", "No Base", "0")))
        Dim late As Dictionary(Of String, String) = EmployeeForm("0", Tag & "3", "Bad Dates", locA)
        ' An expiry end of 2020-01-01 lies before the 2024-01-01 start.
        late("txt_ExpiryTo") = "2020-01-01"
        Assert.Equal("Invalid Expiry Dates", b.GridCommand("Dg_Employee", "insert", late))
        ' The update carries employee 2's real id and moves it from location B to A while renaming
        ' it.
        Dim edit As Dictionary(Of String, String) = EmployeeForm(EmployeeId(Tag & "2"), Tag & "2", "Bala Krishnan", locA)
        edit("txt_EmpDevicePassword") = "4321"
        Assert.Equal("Employee Updated Successfully.", b.GridCommand("Dg_Employee", "update", edit))
        ' The device password from the update is stored as entered.
        Assert.Equal("4321", CStr(DatabaseConnection.Scalar("SELECT EmployeeDevicePassword FROM employees WHERE EmployeeCode = @p0", Tag & "2")))
        ' The Location query filters the list by base location, so after the move both employees
        ' appear under A in code order, 1 then 2, and none appear under B.
        Dim rows As List(Of String()) = GridRows(b.Get("Manage/Employees.aspx?Location=" & locA), "Dg_Employee")
        Assert.Equal({Tag & "1", Tag & "2"}, rows.Select(Function(r) r(1)).ToArray())
        Assert.Equal({"Asha Rao", "Bala Krishnan"}, rows.Select(Function(r) r(2)).ToArray())
        Assert.Empty(GridRows(b.Get("Manage/Employees.aspx?Location=" & locB), "Dg_Employee"))
        Assert.Equal("Employee Deleted Successfully.", b.GridCommand("Dg_Employee", "delete", New Dictionary(Of String, String) From {{"Hdn_EmployeeId", EmployeeId(Tag & "1")}}))
        Assert.Equal({Tag & "2"}, GridRows(b.Get("Manage/Employees.aspx?Location=" & locA), "Dg_Employee").Select(Function(r) r(1)).ToArray())
    End Sub

    <Fact>
    Public Sub AccessLocationsAreSavedAndAFailedSaveIsReported()
        Dim b As Browser = SignInAs("admin")
        Dim locA As String = AddLocation(b, Tag & "AA")
        AddLocation(b, Tag & "AB")
        b.Get("Manage/Employees.aspx")
        ' The page lists location codes, each followed by a comma, and the two just added appear
        ' next to each other.
        Assert.Contains(Tag & "AA," & Tag & "AB,", b.Current.Value("Hdn_Locations"))
        b.GridCommand("Dg_Employee", "insert", EmployeeForm("0", Tag & "5", "Chen Li", locA))
        Dim id As String = EmployeeId(Tag & "5")
        Assert.Equal("Access Locations updated Successfully.", b.GridCommand("Dg_Employee", "update",
            New Dictionary(Of String, String) From {{"Hdn_SaveOption", "Locations"}, {"Hdn_EmployeeId", id}, {"Hdn_SelectedLocations", Tag & "AA," & Tag & "AB,"}}))
        ' The selected list ends in a comma, but the stored value does not.
        Assert.Equal(Tag & "AA," & Tag & "AB", CStr(DatabaseConnection.Scalar("SELECT Location FROM employees WHERE EmployeeId = @p0", id)))
        ' A code that is no location is refused, and the stored access locations stay.
        Assert.Equal("Location " & Tag & "ZZ not found.", b.GridCommand("Dg_Employee", "update",
            New Dictionary(Of String, String) From {{"Hdn_SaveOption", "Locations"}, {"Hdn_EmployeeId", id}, {"Hdn_SelectedLocations", Tag & "AA," & Tag & "ZZ,"}}))
        Assert.Equal(Tag & "AA," & Tag & "AB", CStr(DatabaseConnection.Scalar("SELECT Location FROM employees WHERE EmployeeId = @p0", id)))
    End Sub

    <Fact>
    Public Sub TheQRCodeOfTheCardNumberIsShown()
        Dim b As Browser = SignInAs("admin")
        ' The session id comes from a value on the Employees page and must go inside the packed Id
        ' for the QR page to answer.
        Dim sessionId As String = b.Get("Manage/Employees.aspx").Value("SessionId")
        Dim page As WebPage = b.Get("Manage/EmployeeQR.aspx?Id=" & Packed("sessionid=" & sessionId & "&EmployeeRFIDNumber=1001"))
        ' The page embeds the image as a base64 BMP data URI; the decoded bytes begin with the
        ' "BM" signature.
        Dim bmp As Byte() = Convert.FromBase64String(Regex.Match(page.Html, "src=""data:image/bmp;base64,([^""]+)""").Groups(1).Value)
        Assert.Equal("BM", Encoding.ASCII.GetString(bmp, 0, 2))
        ' A short number makes a version-1 code: 21 modules and 4 of quiet zone each side, 10 pixels a module.
        Assert.Equal(290, BitConverter.ToInt32(bmp, 18))
        Assert.Equal(290, BitConverter.ToInt32(bmp, 22))
        ' A session id that is not the signed-in one sends the browser to the sign-in page.
        Assert.EndsWith("/Default.aspx", b.Get("Manage/EmployeeQR.aspx?Id=" & Packed("sessionid=other&EmployeeRFIDNumber=1001")).Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub BiometricsShowWhatADeviceUploaded()
        ' The device, employee and member exist beforehand so that the upload can be matched by
        ' serial number and by PIN code.
        DatabaseConnection.Execute("INSERT INTO devices (DeviceName, SerialNumber) VALUES (@p0, @p0)", Tag & "SN")
        DatabaseConnection.Execute("INSERT INTO employees (EmployeeCode, EmployeeName) VALUES (@p0, @p0)", Tag & "7")
        DatabaseConnection.Execute("INSERT INTO members (MemberCode, MemberName) VALUES (@p0, @p0)", Tag & "8")
        Dim upload As String = ""
        For Each code As String In {Tag & "7", Tag & "8"}
            ' Each tab-separated record gives one fingerprint (FID 6), one face and one photo
            ' whose content is the base64 of the code itself, so each person's photo can be told
            ' apart.
            upload &= "FP PIN=" & code & vbTab & "FID=6" & vbTab & "Size=8" & vbTab & "Valid=1" & vbTab & "TMP=AAAABBBB" & vbLf &
                "FACE PIN=" & code & vbTab & "FID=0" & vbTab & "Size=8" & vbTab & "Valid=1" & vbTab & "TMP=CCCCDDDD" & vbLf &
                "BIOPHOTO PIN=" & code & vbTab & "Type=9" & vbTab & "Content=" & Convert.ToBase64String(Encoding.ASCII.GetBytes(code)) & vbLf
        Next
        Using client As New Net.Http.HttpClient()
            ' The upload is posted to the device endpoint as the OPERLOG table for this serial
            ' number; the answer must begin with OK.
            Dim answer As String = client.PostAsync(Site.BaseUrl & "cdata.aspx?SN=" & Tag & "SN&table=OPERLOG&OpStamp=9", New Net.Http.StringContent(upload)).Result.Content.ReadAsStringAsync().Result
            Assert.StartsWith("OK", answer)
        End Using
        Dim b As Browser = SignInAs("admin")
        Dim sessionId As String = b.Get("Manage/Employees.aspx").Value("SessionId")
        For Each shown In {("EmployeeBiometrics", Tag & "7"), ("MemberBiometrics", Tag & "8")}
            Dim page As WebPage = b.Get("Manage/" & shown.Item1 & ".aspx?Id=" & Packed("sessionid=" & sessionId & "&EmployeeCode=" & shown.Item2))
            Dim rows As List(Of String()) = GridRows(page, "Dg_Employees")
            ' Of the 13 rows, the fingerprint with FID 6 appears as "Fingerprint 7" in row 6 and
            ' the face in row 10, both Present. Ten rows are Absent, so one row is neither Present
            ' nor Absent.
            Assert.Equal(13, rows.Count)
            Assert.Equal({"Fingerprint 7 (Right Index Finger)", "Present"}, rows(6))
            Assert.Equal({"Face", "Present"}, rows(10))
            ' The uploaded photo is shown as a PNG data URI that carries the uploaded content
            ' unchanged, after "base64, " with a space.
            Assert.Contains("src='data:image/png;base64, " & Convert.ToBase64String(Encoding.ASCII.GetBytes(shown.Item2)) & "'", page.Html)
            Assert.Equal(10, rows.Where(Function(r) r(1) = "Absent").Count())
            ' With no one signed in, the page sends the browser through LogOut to the sign-in page.
            Assert.EndsWith("/Default.aspx", New Browser(Site).Get("Manage/" & shown.Item1 & ".aspx").Url.AbsolutePath)
        Next
    End Sub

    <Fact>
    Public Sub MembersAreAddedListedEditedAndDeleted()
        Dim b As Browser = SignInAs("admin")
        b.Get("Manage/Members.aspx")
        ' Builds the member form; verification type "4" is listed as "Card" in the grid.
        Dim form = Function(id As String, code As String, name As String, location As String) New Dictionary(Of String, String) From {
            {"Hdn_MemberId", id}, {"txt_Membercode", code}, {"txt_MemberName", name}, {"txt_Location", location}, {"txt_CardNumber", "55"}, {"txt_EmpDevicePassword", ""},
            {"drp_Role", "Normal User"}, {"drp_VerificationType", "4"}, {"Txt_GroupId", "1"}, {"txt_ExpiryFrom", "2024-01-01"}, {"txt_ExpiryTo", "2025-12-31"}}
        Assert.Equal("Member Added Successfully.", b.GridCommand("Dg_Member", "insert", form("0", Tag & "M1", "Gym One", "HQ")))
        Assert.Equal("Member Added Successfully.", b.GridCommand("Dg_Member", "insert", form("0", Tag & "M2", "Gym Two", "HQ")))
        ' A location of a single space counts as missing.
        Assert.Equal("Location is mandatory", b.GridCommand("Dg_Member", "insert", form("0", Tag & "M3", "No Place", " ")))
        Dim id2 As String = CStr(DatabaseConnection.Scalar("SELECT MemberId FROM members WHERE MemberCode = @p0", Tag & "M2"))
        Assert.Equal("Member Updated Successfully.", b.GridCommand("Dg_Member", "update", form(id2, Tag & "M2", "Gym Two B", "PLANT")))
        ' Only rows with this run's Tag are kept, because other members live in the same table.
        Dim rows As List(Of String()) = GridRows(b.Get("Manage/Members.aspx"), "Dg_Member").Where(Function(r) r(1).StartsWith(Tag)).ToList()
        Assert.Equal({Tag & "M1", Tag & "M2"}, rows.Select(Function(r) r(1)).ToArray())
        ' Columns 2 to 8 are name, location, card number, role, verification type, and expiry from
        ' and to.
        Assert.Equal({"Gym Two B", "PLANT", "55", "Normal User", "Card", "2024-01-01", "2025-12-31"}, rows(1).Skip(2).Take(7).ToArray())
        Dim id1 As String = CStr(DatabaseConnection.Scalar("SELECT MemberId FROM members WHERE MemberCode = @p0", Tag & "M1"))
        Assert.Equal("Member Deleted Successfully.", b.GridCommand("Dg_Member", "delete", New Dictionary(Of String, String) From {{"Hdn_MemberId", id1}}))
        ' Deleting the same id a second time reports that the member is not found rather than
        ' succeeding.
        Assert.Equal("Member not found.", b.GridCommand("Dg_Member", "delete", New Dictionary(Of String, String) From {{"Hdn_MemberId", id1}}))
        Assert.Equal({Tag & "M2"}, GridRows(b.Get("Manage/Members.aspx"), "Dg_Member").Where(Function(r) r(1).StartsWith(Tag)).Select(Function(r) r(1)).ToArray())
    End Sub

    <Fact>
    Public Sub EmployeeTimePeriodsAreListedPerAccessLocationAndUpdated()
        Dim b As Browser = SignInAs("admin")
        Dim locA As String = AddLocation(b, Tag & "PA")
        AddLocation(b, Tag & "PB")
        b.Get("Manage/Employees.aspx")
        b.GridCommand("Dg_Employee", "insert", EmployeeForm("0", Tag & "8", "Dev Patel", locA))
        Dim id As String = EmployeeId(Tag & "8")
        ' Both locations become the employee's access locations, and the time-period page lists
        ' one row for each.
        b.GridCommand("Dg_Employee", "update", New Dictionary(Of String, String) From {{"Hdn_SaveOption", "Locations"}, {"Hdn_EmployeeId", id}, {"Hdn_SelectedLocations", Tag & "PA," & Tag & "PB,"}})
        ' Unlike the QR and biometrics pages, this packed Id carries only the employee id and no
        ' session id.
        Dim url As String = "Manage/EmployeeTimePeriods.aspx?Id=" & Packed("EmployeeId=" & id)
        b.Get(url)
        ' The row is chosen by location code, and three time periods are set for it.
        Assert.Equal("Settings Updated Successfully.", b.GridCommand("Dg_List", "update", New Dictionary(Of String, String) From {{"txt_Code", Tag & "PA"}, {"txt_Tp1", "5"}, {"txt_Tp2", "10"}, {"txt_Tp3", "0"}}))
        ' A value of 51 lies outside 0 to 50, so the update is refused and PB keeps its zeros.
        Assert.Equal("Time Period shall be 0-50.", b.GridCommand("Dg_List", "update", New Dictionary(Of String, String) From {{"txt_Code", Tag & "PB"}, {"txt_Tp1", "51"}, {"txt_Tp2", "0"}, {"txt_Tp3", "0"}}))
        Dim rows As List(Of String()) = GridRows(b.Get(url), "Dg_List")
        ' Rows follow the access-location order PA then PB, each showing the code, the description
        ' that AddLocation gave it, and its three periods.
        Assert.Equal({Tag & "PA", Tag & "PA site", "5", "10", "0"}, rows(0).Take(5).ToArray())
        Assert.Equal({Tag & "PB", Tag & "PB site", "0", "0", "0"}, rows(1).Take(5).ToArray())
        ' The page carries the employee id from the packed Id in a txtEmployeeId value.
        Assert.Equal(id, b.Current.Value("txtEmployeeId"))
    End Sub
End Class
