Imports Xunit

''' <summary>
''' Sign-in, the main menu, the licence page, first run and the pages' login guard. The class runs
''' after the other site tests (a collection runs its classes in name order): its first-run test
''' edits web.config, and the host restarts the site for that.
''' </summary>
<Collection("Site")>
Public Class WebSiteSignInTests
    ''' <summary>
    ''' Shared by every test through the xUnit "Site" collection, so settings that one test changes
    ''' stay changed for the tests that follow it.
    ''' </summary>
    Private ReadOnly Site As SiteFixture

    ''' <summary>
    ''' xUnit passes in the collection's fixture, so one site host serves all the classes in the
    ''' collection.
    ''' </summary>
    Public Sub New(site As SiteFixture)
        Me.Site = site
    End Sub

    <Fact>
    Public Sub SignInRefusesAnEmptyNameAWrongPasswordAndAWrongCode()
        Dim browser As New Browser(Site)
        ' The third expected message shows the captcha check rejects a right name and password
        ' when the code is wrong.
        Assert.Equal("Error:-Please Enter Login Name.", browser.SignIn("", "admin").Text("lbl_InValidError"))
        Assert.Equal("Can't Login, Invalid UserName or Password.", browser.SignIn("admin", "wrong").Text("lbl_InValidError"))
        Assert.Equal("InValid code", browser.SignIn("admin", "admin", "nope").Text("lbl_InValidError"))
        ' Loads the sign-in page first so that the "Captcha1" text read below comes from this same
        ' session.
        browser.Get("Default.aspx")
        ' Even with the captcha text copied from the page, this direct post of admin/admin is
        ' refused with the credentials message, unlike the SignIn call in the next test.
        Assert.Equal("Can't Login, Invalid UserName or Password.", browser.Post("Btn_Ok", New Dictionary(Of String, String) From {
            {"txt_LoginName", "admin"}, {"Txt_Password", "admin"}, {"txtCaptcha", browser.Current.Text("Captcha1")}}).Text("lbl_InValidError"))
        ' None of the refused attempts leaves an AuthToken cookie behind.
        Assert.Null(browser.Cookie("AuthToken"))
    End Sub

    <Fact>
    Public Sub TheRightPasswordEndsInTheLicenceWindowWithTheSessionSet()
        Dim browser As New Browser(Site)
        Dim page As WebPage = browser.SignIn("admin", "admin")
        ' A good sign-in stays on Default.aspx and shows the licence window there, but the
        ' AuthToken cookie is already set.
        Assert.EndsWith("/Default.aspx", page.Url.AbsolutePath)
        Assert.True(page.IsShown("wnd_UpdateLicesnseMessageWindow"))
        Assert.Equal("", page.Text("lbl_InValidError"))
        Assert.NotEmpty(browser.Cookie("AuthToken"))
        ' Accepting the licence window leads on to AboutUs.aspx.
        Assert.EndsWith("/AboutUs.aspx", browser.Post("Btn_LicenseYes").Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub AboutUsShowsTheLicenceAndRefusesATypedKey()
        Dim browser As New Browser(Site)
        browser.SignIn("admin", "admin")
        Dim page As WebPage = browser.Get("AboutUs.aspx")
        Assert.True(page.IsShown("AboutUsDialog"))
        ' The activation code must be exactly 16 upper-case hex digits.
        Assert.Matches("^[0-9A-F]{16}$", page.Value("lbl_ActivationCode"))
        Assert.Equal("(#Employees:0)", page.Text("lbl_Noofemployee"))
        Assert.Equal("(#Device:0)", page.Text("lbl_NoofDevice"))
        ' The version box must match the one the library reports, so a version change needs no
        ' change to this test.
        Assert.Equal(eBioServerLibrary.Manage.CompanyManagement.GetSoftwareVersion(), page.Value("txt_Version"))
        ' Posts a key of the wrong form together with an attendance choice, to check that each is
        ' handled on its own.
        page = browser.Post("lnk_EditLicense", New Dictionary(Of String, String) From {{"txt_LicenceKey", "ABCD-EFGH-IJKL"}, {"drpEnableAttendance", "Yes"}})
        Assert.Equal("Invalid License Key", page.Text("lbl_Message"))
        Dim settings As New eBioServerLibrary.Data.Admin.MasterSettings()
        ' Reads the stored settings straight from the library rather than from the page.
        eBioServerLibrary.Manage.MasterSettingsManagement.GetMasterSettingsDetails(settings, New eBioServerLibrary.Data.Common.ErrorObj(), True)
        Assert.Equal("", settings.License)
        ' The attendance choice is saved even though the key was refused.
        Assert.Equal("Yes", Site.AttendanceSetting())
    End Sub

    <Fact>
    Public Sub FirstRunAsksForTheAttendanceChoiceAndSavesIt()
        ' Removing the stored choice makes the site behave as on its first run.
        Site.RemoveAttendanceSetting()
        Dim browser As New Browser(Site)
        browser.SignInBehindLicence()
        ' With no stored choice, a guarded page sends the user to the installer page instead.
        Dim page As WebPage = browser.Get("UserPermissions.aspx")
        Assert.EndsWith("/CollectInstallerDetails.aspx", page.Url.AbsolutePath)
        ' Answering "No" saves that choice and returns to the sign-in page.
        page = browser.Post("btnOK", New Dictionary(Of String, String) From {{"drpIsAttendanceEnabled", "No"}})
        Assert.EndsWith("/Default.aspx", page.Url.AbsolutePath)
        Assert.Equal("No", Site.AttendanceSetting())
    End Sub

    <Fact>
    Public Sub MainDropsTheAttendanceMenusUnlessAttendanceIsEnabled()
        Dim browser As New Browser(Site)
        ' The loop runs "No" and then "Yes", so the setting is left at "Yes" when the test ends.
        For Each choice As String In {"No", "Yes"}
            browser.SignIn("admin", "admin")
            browser.Get("AboutUs.aspx")
            ' Saves only the attendance choice, with no licence key.
            browser.Post("lnk_EditLicense", New Dictionary(Of String, String) From {{"drpEnableAttendance", choice}})
            ' Signs in again after the change, so the Main page below is requested in a new
            ' sign-in.
            browser.SignIn("admin", "admin")
            Dim page As WebPage = browser.Get("Main.aspx?FromLogin=1")
            Assert.EndsWith("/Main.aspx", page.Url.AbsolutePath)
            ' Device management is listed whatever the choice is.
            Assert.Contains("id=""DeviceManagement""", page.Html)
            ' Each attendance menu and link must be present exactly when the choice is "Yes".
            Assert.Equal(choice = "Yes", page.Html.Contains("id=""MenuAttendanceManagement"""))
            Assert.Equal(choice = "Yes", page.Html.Contains("id=""MenuReports"""))
            Assert.Equal(choice = "Yes", page.Html.Contains("Attendance/Company.aspx"))
        Next
    End Sub

    <Fact>
    Public Sub LogOutEndsTheSession()
        Dim browser As New Browser(Site)
        browser.SignIn("admin", "admin")
        Assert.EndsWith("/Main.aspx", browser.Get("Main.aspx").Url.AbsolutePath)
        ' LogOut.aspx sends the browser back to the sign-in page.
        Assert.EndsWith("/Default.aspx", browser.Get("LogOut.aspx").Url.AbsolutePath)
        ' After logout, Main.aspx no longer opens and sends the browser back to Default.aspx.
        Assert.EndsWith("/Default.aspx", browser.Get("Main.aspx").Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub AHeaderPageLogsOutASessionWhoseTokenIsNotTheStoredOne()
        Dim browser As New Browser(Site)
        browser.SignInBehindLicence()
        ' If no first-run choice is stored yet, it posts the installer page once with its defaults
        ' and signs in again, so that the next request reaches the page itself.
        If Site.AttendanceSetting() Is Nothing Then
            browser.Get("UserPermissions.aspx")
            browser.Post("btnOK")
            browser.SignInBehindLicence()
        End If
        Assert.EndsWith("/UserPermissions.aspx", browser.Get("UserPermissions.aspx").Url.AbsolutePath)
        ' A second browser signs in as the same user, with SignIn rather than SignInBehindLicence.
        Dim other As New Browser(Site)
        other.SignIn("admin", "admin")
        other.Get("Main.aspx")
        Assert.EndsWith("/Default.aspx", other.Get("UserPermissions.aspx").Url.AbsolutePath)
    End Sub
End Class
