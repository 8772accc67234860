Imports System.Text
Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports Xunit

''' <summary>System users and their permissions, API and database settings, change password, dashboard.</summary>
<Collection("Site")>
Public Class AdminTests
    ''' <summary>
    ''' Drives the admin pages over HTTP as signed-in users and checks what each page shows, what a
    ''' post returns and what ends up in the database, read back through DatabaseConnection. Each
    ''' test opens its own Browser through SignInAs and seeds rows through the shared helpers
    ''' AddUser, LocationId and UserId. Forms are posted the way the pages expect them: passwords
    ''' prefixed with the page's number and Base64-encoded, and grid commands sent as postback
    ''' events through GridPost. Every test in the Site collection shares one SiteFixture, so rows
    ''' written by one test stay in the same database for the next.
    ''' </summary>
    Private ReadOnly Site As SiteFixture

    ''' <summary>
    ''' xUnit builds a new instance for each test and passes in the collection's fixture. Attendance
    ''' is switched on in every constructor, so each test starts with it enabled whatever order the
    ''' tests run in.
    ''' </summary>
    Public Sub New(site As SiteFixture)
        Me.Site = site
        site.EnableAttendance()
    End Sub

    ''' <summary>Signs in behind the licence as this user (stores the session's token as SetAuthToken would) and opens Main.</summary>
    Private Function SignInAs(login As String, password As String) As Browser
        ' A fresh Browser per call keeps its cookies apart, so two users can be signed in at the
        ' same time, as the clerk and editee checks below need.
        Dim b As New Browser(Site)
        b.SignInBehindLicence(login, password)
        Return b
    End Function

    ''' <summary>
    ''' The posted password is the prefix followed by the Base64 of the UTF-8 bytes; for example,
    ''' prefix 42 and password ab give 42YWI=.
    ''' </summary>
    Private Shared Function Encoded(prefix As String, password As String) As String
        Return prefix & Convert.ToBase64String(Encoding.UTF8.GetBytes(password))
    End Function

    ''' <summary>
    ''' INSERT IGNORE leaves an existing code untouched, so repeated calls return the same Id. The
    ''' code doubles as the Description.
    ''' </summary>
    Private Shared Function LocationId(code As String) As String
        DatabaseConnection.Execute("INSERT IGNORE INTO locations (Code, Description) VALUES (@p0, @p0)", code)
        Return CStr(DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", code))
    End Function

    ''' <summary>
    ''' Convert.ToString turns a Nothing result into an empty string, which the tests compare
    ''' against to show that a user is absent.
    ''' </summary>
    Private Shared Function UserId(login As String) As String
        Return Convert.ToString(DatabaseConnection.Scalar("SELECT UserId FROM users WHERE LoginName = @p0", login))
    End Function

    ''' <summary>Adds a user through the library, as Users2 does (password already encrypted).</summary>
    Private Shared Sub AddUser(login As String, password As String, permissions As String, Optional location As String = "", Optional strong As String = "0")
        ' Goes straight through UserManagement rather than the page. The password is encrypted
        ' here, and LocationIds is filled only when a location code is given. Any error message
        ' fails the test at once.
        Dim err As New ErrorObj()
        UserManagement.AddUser(New Data.Admin.User With {.Login = login, .Password = Utilities.EncryptPassword.getEncryptedPassword(password),
            .PermissionList = permissions, .Location = location, .LocationIds = If(location = "", "", LocationId(location)), .StrongPassword = strong}, err)
        Assert.Equal("", err.Message)
    End Sub

    ''' <summary>
    ''' Turns the values into a postback event of grid_SystemUsers with the command as its argument,
    ''' for example insert or delete:0. The same dictionary is changed and returned.
    ''' </summary>
    Private Shared Function GridPost(page As WebPage, command As String, values As Dictionary(Of String, String)) As Dictionary(Of String, String)
        values("__EVENTTARGET") = "grid_SystemUsers"
        values("__EVENTARGUMENT") = command
        Return values
    End Function

    ''' <summary>
    ''' Walks the add-user form through its validation messages, checks the stored row, then shows
    ''' that a user cannot grant a permission it does not hold.
    ''' </summary>
    <Fact>
    Public Sub AddingAUserChecksPasswordAndLocationsThenListsItWithItsPasswordEncrypted()
        Dim b As Browser = SignInAs("admin", "admin")
        Dim page As WebPage = b.Get("Admin/Users2.aspx")
        ' The page renders rnumb as a digits-only value. Encoded uses it as the password prefix,
        ' so it is read from the page that the posts go back to.
        Dim rnumb As String = page.Value("rnumb")
        Assert.Matches("^[0-9]+$", rnumb)
        Dim north As String = LocationId("NORTH")
        ' Each call posts a fresh insert for the login clerk. withIds adds the NORTH id and a
        ' comma-ended name list, and strong ticks the strong-password box. The grid's text is
        ' returned, and the message is at its start.
        Dim add = Function(password As String, allLocations As String, withIds As Boolean, strong As Boolean) As String
                      Dim v As New Dictionary(Of String, String) From {{"Hdn_UserId", "0"}, {"txt_Login", "clerk"}, {"txt_RoleName", "Clerk"},
                          {"Hdn_Password", If(password = "", "", Encoded(rnumb, password))}, {"drpAllLocations", allLocations},
                          {"Hdn_PermissionsId", "1,ViewUsers,DeviceLogs"}}
                      If withIds Then
                          v("Hdn_LocationsId") = north
                          v("Hdn_LocationsName") = "NORTH,"
                      End If
                      If strong Then v("chkStrongPassword") = "on"
                      Return b.Post("", GridPost(b.Current, "insert", v)).Text("grid_SystemUsers")
                  End Function
        ' The calls are ordered so each one gets past the previous check: empty password, then no
        ' location (drpAllLocations 0 with no ids), then a weak password under the strong rule,
        ' then one that meets it.
        Assert.StartsWith("Password can't be empty", add("", "1", False, False))
        Assert.StartsWith("Select Location.", add("clerk1", "0", False, False))
        Assert.StartsWith("Password must have", add("clerk1", "0", True, True))
        Assert.StartsWith("User Added Successfully.", add("Cl3rk#pass", "0", True, True))
        Assert.Contains("<td>clerk</td>", b.Current.Html)
        Dim dt As New DataTable()
        DatabaseConnection.Fill(dt, "SELECT Password, Permissions, Locations, LocationIds, RoleName FROM users WHERE LoginName = 'clerk'")
        ' Stored passwords are compared against the library's own encryption of the plain text.
        Assert.Equal(Utilities.EncryptPassword.getEncryptedPassword("Cl3rk#pass"), dt.Rows(0)("Password"))
        Assert.Equal("1,ViewUsers,DeviceLogs", dt.Rows(0)("Permissions"))
        Assert.Equal("NORTH", dt.Rows(0)("Locations"))
        Assert.Equal(north, dt.Rows(0)("LocationIds"))
        ' The same login is refused even though this post picks all locations instead of ids.
        Assert.StartsWith("Login Name clerk already exists.", add("Cl3rk#pass", "1", False, True))
        ' Clerk grants no permission it lacks itself.
        Dim c As Browser = SignInAs("clerk", "Cl3rk#pass")
        ' The prefix for clerk's post is read from clerk's own page visit.
        Dim clerkRnumb As String = c.Get("Admin/Users2.aspx").Value("rnumb")
        ' The list asks for DatabaseSettings, which clerk was never given. The refusal must leave
        ' no clerk2 row behind.
        Assert.StartsWith("No Permission.", c.Post("", GridPost(c.Current, "insert", New Dictionary(Of String, String) From {{"Hdn_UserId", "0"}, {"txt_Login", "clerk2"},
            {"Hdn_Password", Encoded(clerkRnumb, "Cl3rk#pass")}, {"drpAllLocations", "0"}, {"Hdn_LocationsId", north}, {"Hdn_LocationsName", "NORTH,"},
            {"Hdn_PermissionsId", "1,ViewUsers,DatabaseSettings"}})).Text("grid_SystemUsers"))
        Assert.Equal("", UserId("clerk2"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheUserInHdnUserIdButNeverYourself()
        AddUser("leaver", "leaver1", "ViewUsers")
        Dim b As Browser = SignInAs("admin", "admin")
        b.Get("Admin/Users2.aspx")
        ' Hdn_UserId, not the delete:0 row index, chooses who is deleted. Id 1 is the signed-in
        ' admin, so this post is refused.
        Assert.StartsWith("You can't Delete yourself.", b.Post("", GridPost(b.Current, "delete:0", New Dictionary(Of String, String) From {{"Hdn_UserId", "1"}})).Text("grid_SystemUsers"))
        ' The same row index with leaver's id removes leaver from both the grid and the table.
        Dim page As WebPage = b.Post("", GridPost(b.Current, "delete:0", New Dictionary(Of String, String) From {{"Hdn_UserId", UserId("leaver")}}))
        Assert.StartsWith("User Deleted Successfully.", page.Text("grid_SystemUsers"))
        Assert.DoesNotContain("<td>leaver</td>", page.Html)
        Assert.Equal("", UserId("leaver"))
        Assert.Equal("1", UserId("admin"))
    End Sub

    <Fact>
    Public Sub EditingSavesPermissionsLocationsAndPasswordAndTheUserThenSeesOnlyWhatItMay()
        ' editee starts in WEST with strong passwords on (the last argument is 1) and with
        ' DeleteUsers and APISettings. westie shares WEST and has no permissions; it is used later
        ' to check the location filter.
        AddUser("editee", "editee1", "ViewUsers,DeleteUsers,APISettings", "WEST", "1")
        AddUser("westie", "westie1", "", "WEST")
        Dim east As String = LocationId("EAST")
        Dim admin As Browser = SignInAs("admin", "admin")
        ' The edit link carries the user id and the session id, encoded together. SessionId is
        ' taken from Users2 so that the pair matches the admin's own session.
        Dim sid As String = admin.Get("Admin/Users2.aspx").Value("SessionId")
        Dim link As String = "Manage/EditUserPermissions.aspx?Id=" & Utilities.URLEncodeDecode.Encode("Id=" & UserId("editee") & "&sessionid=" & sid)
        Dim page As WebPage = admin.Get(link)
        Assert.Equal("editee", page.Value("txt_EditLogin"))
        Assert.Equal("ViewUsers,DeleteUsers,APISettings", page.Value("Hdn_EditPermissionsId"))
        ' WEST is preselected in the edit page's location list.
        Assert.Contains("<option selected=""selected"" value=""" & LocationId("WEST") & """>WEST</option>", page.Html)
        Assert.Contains("SelectPermissions();", page.Html)
        ' The edit page carries its password prefix in Hdn_EditLoginPassword rather than rnumb.
        Dim rnumb As String = page.Value("Hdn_EditLoginPassword")
        Dim save As New Dictionary(Of String, String) From {{"txt_EditPassword", Encoded(rnumb, "weak")}, {"Hdn_EditPermissionsId", "ViewUsers,"},
            {"drpAllLocations", "0"}, {"Hdn_LocationsId", east}, {"Hdn_LocationsName", "EAST,"}, {"txt_EditRoleName", "Desk"}}
        ' A weak password is refused because editee was created with strong passwords on.
        Assert.StartsWith("Password must have", admin.Post("btnSave", save).Text("Label1"))
        save("txt_EditPassword") = Encoded(rnumb, "N3w#Passw0rd")
        Assert.Equal("User Updated Successfully.", admin.Post("btnSave", save).Text("Label1"))
        ' The trailing comma posted in the permission list is gone from the saved value.
        Assert.Equal("ViewUsers", admin.Current.Value("Hdn_EditPermissionsId"))
        Assert.Equal("Desk", admin.Current.Value("txt_EditRoleName"))
        ' Id 1 is the admin itself; saving its own record is refused even with no fields posted.
        Dim self As String = "Manage/EditUserPermissions.aspx?Id=" & Utilities.URLEncodeDecode.Encode("Id=1&sessionid=" & sid)
        admin.Get(self)
        Assert.Equal("You can't edit yourself.", admin.Post("btnSave").Text("Label1"))
        ' A session id other than the admin's sends the request back to Default.aspx.
        Dim otherSession As String = "Manage/EditUserPermissions.aspx?Id=" & Utilities.URLEncodeDecode.Encode("Id=" & UserId("editee") & "&sessionid=other")
        Assert.EndsWith("/Default.aspx", admin.Get(otherSession).Url.AbsolutePath)

        ' editee now holds only ViewUsers and EAST. Its list therefore leaves out westie (WEST)
        ' and admin, and shows no Delete link. APISettings and DatabaseSettings both redirect to
        ' UserPermissions.
        Dim user As Browser = SignInAs("editee", "N3w#Passw0rd")
        page = user.Get("Admin/Users2.aspx")
        Assert.EndsWith("/Users2.aspx", page.Url.AbsolutePath)
        Assert.Contains("<td>editee</td>", page.Html)
        Assert.DoesNotContain("<td>westie</td>", page.Html)
        Assert.DoesNotContain("<td>admin</td>", page.Html)
        Assert.DoesNotContain(">Delete</a>", page.Html)
        Assert.EndsWith("/UserPermissions.aspx", user.Get("Admin/APISettings.aspx").Url.AbsolutePath)
        Assert.EndsWith("/UserPermissions.aspx", user.Get("Admin/DatabaseSettings.aspx").Url.AbsolutePath)
        ' For contrast, admin still gets the Delete link.
        Assert.Contains(">Delete</a>", SignInAs("admin", "admin").Get("Admin/Users2.aspx").Html)
    End Sub

    ''' <summary>The web service's UpdateLocation over SOAP 1.1; returns its result text.</summary>
    Private Function UpdateLocationThroughWebService(userName As String, password As String, code As String) As String
        ' The values go into the XML as they are, so callers pass plain text with no markup
        ' characters.
        Dim body As String = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
            "<UpdateLocation xmlns=""http://tempuri.org/""><UserName>" & userName & "</UserName><Password>" & password & "</Password>" &
            "<LocationCode>" & code & "</LocationCode><LocationDescription>api</LocationDescription></UpdateLocation></soap:Body></soap:Envelope>"
        Using client As New Net.Http.HttpClient()
            Dim request As New Net.Http.HttpRequestMessage(Net.Http.HttpMethod.Post, Site.BaseUrl & "WebService.asmx") With {
                .Content = New Net.Http.StringContent(body, Encoding.UTF8, "text/xml")}
            ' SOAP 1.1 chooses the operation from the SOAPAction header, which is sent as a quoted
            ' action URI.
            request.Headers.Add("SOAPAction", """http://tempuri.org/UpdateLocation""")
            ' .Result waits for the reply synchronously.
            Dim reply As String = client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
            ' The lazy match takes the first result element. If there is none, Groups(1).Value is
            ' an empty string.
            Return Text.RegularExpressions.Regex.Match(reply, "<UpdateLocationResult>(.*?)</UpdateLocationResult>").Groups(1).Value
        End Using
    End Function

    <Fact>
    Public Sub ApiSettingsAreSavedShownAgainWithoutTheCodeAndGrantTheWebServiceLogin()
        Dim b As Browser = SignInAs("admin", "admin")
        Dim page As WebPage = b.Get("Admin/APISettings.aspx")
        Assert.True(page.IsShown("APISettingsDialog"))
        ' Saves the API user name and code.
        page = b.Post("Btn_Save", New Dictionary(Of String, String) From {{"Txt_APIUserName", "erp"}, {"Txt_APICode", "S3cret!"}})
        Assert.Equal("API Settings Updated Successfully", page.Text("Lbl_Error"))
        page = b.Get("Admin/APISettings.aspx")
        Assert.Equal("erp", page.Value("Txt_APIUserName"))
        ' After a reload the user name is filled in again, but the code field stays empty.
        Assert.Equal("", page.Value("Txt_APICode"))
        Assert.Equal("success", UpdateLocationThroughWebService("erp", "S3cret!", "APILOC"))
        ' A wrong code returns error and must not create APILOC2, while the right code created
        ' APILOC.
        Assert.Equal("error", UpdateLocationThroughWebService("erp", "wrong", "APILOC2"))
        Assert.Equal("", Convert.ToString(DatabaseConnection.Scalar("SELECT Code FROM locations WHERE Code = 'APILOC2'")))
        Assert.Equal("APILOC", Convert.ToString(DatabaseConnection.Scalar("SELECT Code FROM locations WHERE Code = 'APILOC'")))
        ' Saving with an empty code keeps the stored code and moves the login to erp2, so erp no
        ' longer validates.
        b.Post("Btn_Save", New Dictionary(Of String, String) From {{"Txt_APIUserName", "erp2"}, {"Txt_APICode", ""}})
        Assert.True(DatabaseConnection.IsValidAPILogin("erp2", "S3cret!"))
        Assert.False(DatabaseConnection.IsValidAPILogin("erp", "S3cret!"))
    End Sub

    <Fact>
    Public Sub DatabaseSettingsAreShownTestedWithTheTypedPortAndAGoodAndABadPasswordAndSaved()
        ' The settings are read before the page is touched, so the final comparison shows that the
        ' save wrote back the same values.
        Dim before As Dictionary(Of String, String) = DatabaseConnection.ReadSettings()
        Dim b As Browser = SignInAs("admin", "admin")
        Dim page As WebPage = b.Get("Admin/DatabaseSettings.aspx")
        Assert.True(page.IsShown("DatabaseSettingsDialog"))
        Assert.Contains("<option selected=""selected"" value=""MY SQL"">MY SQL</option>", page.Html)
        Assert.Equal(before("Server"), page.Value("Txt_DatabaseServer"))
        Assert.Equal(before("Database"), page.Value("Txt_DatabaseName"))
        Assert.Equal(before("Port"), page.Value("Txt_PortNumber"))
        Assert.Equal(before("UserName"), page.Value("Txt_DatabaseUserName"))
        ' Only one field is set in each post: port 1 fails, the stored port connects, and a wrong
        ' password fails.
        Assert.StartsWith("Error:-", b.Post("btn_TestDB", New Dictionary(Of String, String) From {{"Txt_PortNumber", "1"}}).Text("Lbl_Error"))
        Assert.Equal("Connection established Successfully.", b.Post("btn_TestDB", New Dictionary(Of String, String) From {{"Txt_PortNumber", before("Port")}}).Text("Lbl_Error"))
        Assert.StartsWith("Error:-", b.Post("btn_TestDB", New Dictionary(Of String, String) From {{"Txt_DatabaseCode", "wrong"}}).Text("Lbl_Error"))
        page = b.Post("Btn_Save", New Dictionary(Of String, String) From {{"Txt_DatabaseCode", before("Password")}})
        Assert.Equal("Database Updated Successfully", page.Text("Lbl_Error"))
        ' After saving, the page's script sends the parent window to LogOut.aspx.
        Assert.Contains("window.parent.location.href='../LogOut.aspx'", page.Html)
        ' Saving the stored password leaves every setting as it was before.
        Assert.Equal(before, DatabaseConnection.ReadSettings())
    End Sub

    <Fact>
    Public Sub PermissionTreesOfferTheMembersAndEmployeeTimePeriodsPermissionsThePagesCheck()
        ' gymdesk holds the members permissions and EmployeeTimePeriods, while frontdesk holds
        ' only ViewEmployeesAC. Both lists start with 6.
        AddUser("gymdesk", "gymdesk1", "6,ViewMembersAC,EditMembersAC,DeleteMembersAC,EmployeeTimePeriods")
        AddUser("frontdesk", "frontdesk1", "6,ViewEmployeesAC")
        Dim admin As Browser = SignInAs("admin", "admin")
        Dim users2 As WebPage = admin.Get("Admin/Users2.aspx")
        Dim edit As WebPage = admin.Get("Manage/EditUserPermissions.aspx?Id=" & Utilities.URLEncodeDecode.Encode("Id=" & UserId("gymdesk") & "&sessionid=" & users2.Value("SessionId")))
        ' Each permission must appear as a checkbox name in both the add page and the edit page.
        For Each name As String In {"ViewMembersAC", "EditMembersAC", "DeleteMembersAC", "EmployeeTimePeriods"}
            Assert.Contains("name='" & name & "'", users2.Html)
            Assert.Contains("name='" & name & "'", edit.Html)
        Next
        ' Members.aspx opens for gymdesk but redirects frontdesk to UserPermissions.
        Assert.EndsWith("/Manage/Members.aspx", SignInAs("gymdesk", "gymdesk1").Get("Manage/Members.aspx").Url.AbsolutePath)
        Assert.EndsWith("/UserPermissions.aspx", SignInAs("frontdesk", "frontdesk1").Get("Manage/Members.aspx").Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub ChangePasswordRefusesAWrongOldPasswordAndTheNewOneSignsIn()
        AddUser("changer", "old#Pass1", "")
        Dim b As Browser = SignInAs("changer", "old#Pass1")
        b.Get("Admin/ChangePassword.aspx")
        ' Posts the old, new and confirm fields and returns the message label.
        Dim change = Function(old As String, [new] As String, confirm As String) b.Post("Btn_Save", New Dictionary(Of String, String) From {
            {"txt_OldPassword", old}, {"txt_NewPassword", [new]}, {"txt_ConfirmPassword", confirm}}).Text("Lbl_Error")
        ' The wrong old password is checked before the match between new and confirm.
        Assert.Equal("Please enter Correct Old Password.", change("wrong", "n3w#Pass", "n3w#Pass"))
        Assert.Equal("New Password and Confirm Password doesnot match.", change("old#Pass1", "n3w#Pass", "other"))
        Assert.Equal("Password Changed Successfully", change("old#Pass1", "n3w#Pass", "n3w#Pass"))
        ' After the change the old password fails at sign-in, while the new one reaches the
        ' licence message window.
        Assert.Equal("Can't Login, Invalid UserName or Password.", New Browser(Site).SignIn("changer", "old#Pass1").Text("lbl_InValidError"))
        Assert.True(New Browser(Site).SignIn("changer", "n3w#Pass").IsShown("wnd_UpdateLicesnseMessageWindow"))
    End Sub

    <Fact>
    Public Sub DashboardCountsPresentAbsentOnlineOfflineForADayAndLocationAndListsEach()
        Dim loc As String = LocationId("DASH")
        For Each code As String In {"DA1", "DA2", "DA3"}
            ' Three employees in DASH; only DA1 gets a log today, so DA2 and DA3 count as absent.
            DatabaseConnection.Execute("INSERT IGNORE INTO employees (EmployeeCode, EmployeeName, AttendanceLocationId) VALUES (@p0, @p1, @p2)", code, "Name " & code, loc)
        Next
        ' One device pinged now and one an hour ago, giving one online and one offline device for
        ' DASH.
        DatabaseConnection.Execute("INSERT IGNORE INTO devices (DeviceName, SerialNumber, LocationId, LastPing) VALUES ('Dash On', 'DASH-ON', @p0, NOW()), ('Dash Off', 'DASH-OFF', @p0, NOW() - INTERVAL 1 HOUR)", loc)
        ' The log is stamped one second past midnight today, on the DASH-ON device.
        DatabaseConnection.Execute("INSERT IGNORE INTO devicelogs (DeviceId, EmployeeCode, LogDate, DownloadDate, Direction) " &
            "SELECT DeviceId, 'DA1', CONCAT(CURDATE(), ' 00:00:01'), NOW(), 'in' FROM devices WHERE SerialNumber = 'DASH-ON'")
        Dim b As Browser = SignInAs("admin", "admin")
        Dim page As WebPage = b.Get("Dashboard.aspx")
        Assert.Contains("<option value=""" & loc & """>DASH</option>", page.Html)
        ' Button1 is posted as a button. Any other source is posted as a link postback through
        ' __EVENTTARGET. hidSourceID names the source either way, and the date goes as dd, MM and
        ' yyyy.
        Dim show = Function(source As String, day As Date) b.Post(If(source = "Button1", "Button1", ""), New Dictionary(Of String, String) From {
            {"hidSourceID", source}, {"__EVENTTARGET", If(source = "Button1", "", source)}, {"drpLocation", loc},
            {"drpday", day.ToString("dd")}, {"drpMonth", day.ToString("MM")}, {"drpYear", day.ToString("yyyy")}})
        page = show("Button1", Today)
        ' Present 1 (DA1), absent 2 (DA2, DA3), online 1 (DASH-ON), offline 1 (DASH-OFF).
        Assert.Equal({"1", "2", "1", "1"}, {page.Text("lblPresent"), page.Text("lblAbsent"), page.Text("lblOnline"), page.Text("lblOffline")})
        Assert.Equal("Present", page.Text("lblEmployeeStatus"))
        Assert.Contains("DA1", page.Text("Dg_Employee"))
        Assert.DoesNotContain("DA2", page.Text("Dg_Employee"))
        ' Each link switches the employee or device list to its own status.
        page = show("LinkButtonAbsent", Today)
        Assert.Equal("Absent", page.Text("lblEmployeeStatus"))
        Assert.Contains("DA2", page.Text("Dg_Employee"))
        Assert.Contains("DA3", page.Text("Dg_Employee"))
        Assert.DoesNotContain("DA1", page.Text("Dg_Employee"))
        page = show("LinkOnline", Today)
        Assert.Equal("Online", page.Text("lblDeviceStatus"))
        Assert.Contains("DASH-ON", page.Text("Dg_Devices"))
        Assert.DoesNotContain("DASH-OFF", page.Text("Dg_Devices"))
        page = show("LinkButtonOffline", Today)
        Assert.Contains("DASH-OFF", page.Text("Dg_Devices"))
        Assert.DoesNotContain("DASH-ON", page.Text("Dg_Devices"))
        ' Yesterday has no logs for DASH, so all three employees are absent and none present.
        page = show("Button1", Today.AddDays(-1))
        Assert.Equal({"0", "3"}, {page.Text("lblPresent"), page.Text("lblAbsent")})
    End Sub
End Class
