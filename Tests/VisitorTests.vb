Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports Xunit

''' <summary>
''' Visitor management through the running site: the visitor desk (vms/: token sign-in, dashboard,
''' visitor logs with photo, password) and the admin pages (Visitor/: logs, photo, cards, desks).
''' </summary>
<Collection("Site")>
Public Class VisitorTests
    ''' <summary>
    ''' The shared fixture of the "Site" collection: it gives the base address that the SOAP and
    ''' JSON calls use, and it is handed to each Browser.
    ''' </summary>
    Private ReadOnly Site As SiteFixture
    ''' <summary>
    ''' Set once when the class is first used, so every date these tests build, and every Year in
    ''' their URLs, falls in the same year.
    ''' </summary>
    Private Shared ReadOnly ThisYear As Integer = Now.Year

    ''' <summary>
    ''' xUnit injects the collection fixture, so all tests in the Site collection share one running
    ''' site.
    ''' </summary>
    Public Sub New(site As SiteFixture)
        Me.Site = site
    End Sub

    ' ---- helpers ----

    Private Shared Function Unique() As String
        ' Gives eight upper-case hex characters from a fresh GUID. It is put in front of codes,
        ' logins and names so that rows from different tests and runs do not collide in the
        ' database.
        Return Guid.NewGuid().ToString("N").Substring(0, 8).ToUpperInvariant()
    End Function

    ''' <summary>A new location; returns its Id.</summary>
    Private Shared Function AddLocation(code As String) As String
        Dim err As New ErrorObj()
        ' Id "0" is passed for a new location, and the real Id is read back by Code, so Code must
        ' be unique.
        Manage.LocationManagement.AddUpdateLocation(New Data.Master.Location With {.Id = "0", .Code = code}, err)
        ' Failures come back in ErrorObj.Message rather than as exceptions, so an empty message is
        ' the success check.
        Assert.Equal("", err.Message)
        Return DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", code).ToString()
    End Function

    Private Shared Sub AddEmployee(code As String, name As String, locationId As String)
        ' Inserted directly with SQL. AttendanceLocationId ties the employee to a location, which
        ' the person-to-meet search later filters on.
        DatabaseConnection.Execute("INSERT INTO employees (EmployeeCode, EmployeeName, AttendanceLocationId) VALUES (@p0, @p1, @p2)", code, name, CInt(locationId))
    End Sub

    ''' <summary>A desk UUID (a number) no other test uses.</summary>
    Private Shared Function NewUuid() As String
        ' Random.Next(1, 90000000) gives 1 to 89,999,999, so the result lies between 2,000,001 and
        ' 91,999,999. It is always a number, as desk registration requires, and it is spread
        ' widely enough that tests rarely reuse one.
        Return (2000000 + New Random().Next(1, 90000000)).ToString()
    End Function

    ''' <summary>The desk token as the web service's ValidateVisitorDesk gives it, asked over SOAP.</summary>
    Private Function DeskToken(uuid As String) As String
        ' A hand-built SOAP 1.1 request with the UUID as its only parameter. The service answers
        ' with a token, not the UUID, and the desk sign-in page takes that token in its UUID query
        ' parameter.
        Dim envelope As String = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"">" &
            "<soap:Body><ValidateVisitorDesk xmlns=""http://tempuri.org/""><UUID>" & uuid & "</UUID></ValidateVisitorDesk></soap:Body></soap:Envelope>"
        Using client As New HttpClient()
            Dim request As New HttpRequestMessage(HttpMethod.Post, Site.BaseUrl & "WebService.asmx") With {
                .Content = New StringContent(envelope, Encoding.UTF8, "text/xml")}
            ' An asmx service dispatches on the SOAPAction header, which must be quoted and match
            ' the operation's namespace and name.
            request.Headers.Add("SOAPAction", """http://tempuri.org/ValidateVisitorDesk""")
            ' Blocking on .Result keeps the helper synchronous, like the facts that call it.
            Dim xml As String = client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
            ' The token is cut out with a regex. If the element is missing, the failed match's
            ' group value is an empty string.
            Return Regex.Match(xml, "<ValidateVisitorDeskResult>([^<]*)</ValidateVisitorDeskResult>").Groups(1).Value
        End Using
    End Function

    ''' <summary>An admin signed in behind the licence, with the attendance choice made (the header asks for it).</summary>
    Private Function SignedInAdmin() As Browser
        Site.EnableAttendance()
        ' Each call opens a new admin session. Callers keep the returned browser when several
        ' steps must share that session.
        Dim browser As New Browser(Site)
        browser.SignInBehindLicence()
        Return browser
    End Function

    ''' <summary>Runs a grid command (insert/delete) of Dg_List with these form values.</summary>
    Private Shared Function GridCommand(browser As Browser, command As String, values As Dictionary(Of String, String)) As WebPage
        ' These values imitate an ASP.NET postback: __EVENTTARGET names the grid and
        ' __EVENTARGUMENT carries the command. The caller's dictionary is changed in place, so a
        ' reused dictionary keeps these keys.
        values("__EVENTTARGET") = "Dg_List"
        values("__EVENTARGUMENT") = command
        Return browser.Post("", values)
    End Function

    Private Shared Function GridMessage(page As WebPage) As String
        ' Singleline lets the lazy .*? span line breaks, and \s* on both sides trims whitespace so
        ' messages compare exactly. A page with no grid-message div gives an empty string.
        Return Regex.Match(page.Html, "<div class=""grid-message""[^>]*>\s*(.*?)\s*</div>", RegexOptions.Singleline).Groups(1).Value
    End Function

    ''' <summary>The admin registers a desk through Visitor/VisitorDesks.aspx; returns the grid's message.</summary>
    Private Shared Function RegisterDesk(admin As Browser, uuid As String, name As String, locationId As String, login As String, password As String) As String
        ' The desks page must be the browser's current page before GridCommand posts back to it.
        admin.Get("Visitor/VisitorDesks.aspx")
        ' Hdn_Id "0" marks a new desk. The same form with an existing Id edits that desk, as the
        ' desk test shows.
        Return GridMessage(GridCommand(admin, "insert", New Dictionary(Of String, String) From {
            {"Hdn_Id", "0"}, {"txt_UUID", uuid}, {"txt_Name", name}, {"drpBaseLocation", locationId}, {"txt_LoginName", login}, {"txt_Password", password}}))
    End Function

    ''' <summary>The posted name of the control whose ID is id inside the page's loaded user control.</summary>
    Private Shared Function Field(page As WebPage, id As String) As String
        ' ASP.NET names a nested control with its parents joined by '$', so matching the "$id"
        ' suffix finds the full name whatever the user control's prefix is. The id goes into the
        ' pattern unescaped, so it must hold no regex metacharacters.
        Return Regex.Match(page.Html, "name=""([^""]*\$" & id & ")""").Groups(1).Value
    End Function

    ''' <summary>The text of the element whose client id ends in _id.</summary>
    Private Shared Function Inner(page As WebPage, id As String) As String
        ' Client ids join parents with underscores. The first id ending in "_id" is used, and
        ' page.Text reads that element.
        Return page.Text(Regex.Match(page.Html, "id=""([^""]*_" & id & ")""").Groups(1).Value)
    End Function

    ''' <summary>A desk in a location of its own, registered by the admin and signed in with its token.</summary>
    Private Class Desk
        ''' <summary>
        ''' Filled by NewDesk: the desk's own location and its Code, the numeric UUID, and the login
        ''' and password it signs in with.
        ''' </summary>
        Public LocationId, LocationCode, Uuid, Login, Password As String
        ''' <summary>
        ''' The desk's signed-in session, kept apart from any admin session.
        ''' </summary>
        Public Browser As Browser
    End Class

    ''' <summary>
    ''' Each desk gets a new location, so dashboard counts and lists in one test see no other test's
    ''' visitors.
    ''' </summary>
    Private Function NewDesk(Optional password As String = "desk-pass") As Desk
        Dim d As New Desk With {.LocationCode = "VL" & Unique(), .Uuid = NewUuid(), .Login = "desk" & Unique(), .Password = password}
        d.LocationId = AddLocation(d.LocationCode)
        ' Registered by a freshly signed-in admin whose browser is not kept.
        Assert.Equal("Visitor Desk Added Successfully.", RegisterDesk(SignedInAdmin(), d.Uuid, "Desk " & d.Login, d.LocationId, d.Login, d.Password))
        d.Browser = New Browser(Site)
        ' Opening the sign-in page with the token is what lets the login below succeed; without it
        ' the desk is refused, as the first desk test shows.
        d.Browser.Get("vms/Default.aspx?UUID=" & DeskToken(d.Uuid))
        ' Success is judged by the final path after redirects: Main.aspx means signed in,
        ' Default.aspx means refused.
        Assert.EndsWith("/vms/Main.aspx", d.Browser.Post("btnLogin", New Dictionary(Of String, String) From {{"txtLoginName", d.Login}, {"txtPassword", d.Password}}).Url.AbsolutePath)
        Return d
    End Function

    Private Shared Function AddLog(d As Desk, name As String, status As String, inDate As Date) As String
        Dim err As New ErrorObj()
        ' The log is written through the manager, not a desk page. InDate and OutDate are both set
        ' to the same moment in yyyy-MM-dd HH:mm text, and each log gets the small photo.
        Manage.VisitorLogsManagement.AddVisitorLog(New Data.Master.VisitorLog With {.LocationId = d.LocationId, .VisitorDeskId = "0", .Name = name, .Status = status,
            .InDate = inDate.ToString("yyyy-MM-dd HH:mm"), .OutDate = inDate.ToString("yyyy-MM-dd HH:mm"), .Photo = SmallPhoto()}, err)
        Assert.Equal("", err.Message)
        ' MAX(Id) picks the newest log with that name, in case the name was stored before.
        Return DatabaseConnection.Scalar("SELECT MAX(Id) FROM visitorlogs WHERE Name = @p0", name).ToString()
    End Function

    ''' <summary>A 300x400 BMP as a data URL, as a webcam capture would post it.</summary>
    Private Shared Function CameraPhoto() As String
        ' row is the byte width of one line: 300 × 3 = 900. Because 900 is a multiple of 4, no
        ' padding follows each row.
        Dim w As Integer = 300, h As Integer = 400, row As Integer = w * 3
        Using ms As New MemoryStream(), bw As New BinaryWriter(ms)
            bw.Write(New Byte() {66, 77})
            ' The first size field is 54 + 900 × 400 = 360054, which equals the bytes the writes
            ' below produce.
            bw.Write(54 + row * h) : bw.Write(0) : bw.Write(54)
            bw.Write(40) : bw.Write(w) : bw.Write(h) : bw.Write(CShort(1)) : bw.Write(CShort(24))
            bw.Write(0) : bw.Write(row * h) : bw.Write(2835) : bw.Write(2835) : bw.Write(0) : bw.Write(0)
            ' Writes 300 × 400 = 120000 identical three-byte pixels. BinaryWriter writes Integer
            ' as 4 little-endian bytes and Short as 2, which this layout relies on.
            For i As Integer = 1 To w * h
                bw.Write(New Byte() {40, 120, 200})
            Next
            ' Base64 of 360054 bytes is 480072 characters, far over the form encoder's limit, so
            ' photo posts need PostLarge.
            Return "data:image/bmp;base64," & Convert.ToBase64String(ms.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' Browser.Post for a desk page that carries a photo: its form encoder refuses values over
    ''' 65519 characters, and a photo (posted, and kept in view state) is longer. Posts the form
    ''' fields the same way with the desk's session cookie and makes the answer the current page.
    ''' </summary>
    Private Function PostLarge(browser As Browser, button As String, Optional values As Dictionary(Of String, String) = Nothing) As WebPage
        ' Reads the page the browser last loaded, so the caller must have just fetched or posted
        ' the form it means to submit.
        Dim html As String = browser.Current.Html
        Dim fields As New Dictionary(Of String, String)
        ' Each named input adds its HTML-decoded value. Submit, button and image inputs are
        ' skipped so that only the chosen button is posted.
        For Each tag As Match In Regex.Matches(html, "<input[^>]*>")
            Dim attr As Func(Of String, String) = Function(n) WebUtility.HtmlDecode(Regex.Match(tag.Value, "\b" & n & "=""([^""]*)""").Groups(1).Value)
            Dim type As String = attr("type").ToLowerInvariant()
            If attr("name") = "" OrElse type = "submit" OrElse type = "button" OrElse type = "image" Then Continue For
            ' Unchecked boxes and radios are left out, as browsers omit them. The test is a plain
            ' substring check on the tag.
            If (type = "checkbox" OrElse type = "radio") AndAlso Not tag.Value.Contains("checked") Then Continue For
            ' A later input with the same name overwrites an earlier one.
            fields(attr("name")) = attr("value")
        Next
        For Each sel As Match In Regex.Matches(html, "<select[^>]*name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            ' The selected option wins; otherwise the first option is used, which is what a
            ' browser posts. The pattern expects "selected" before "value" in the tag.
            Dim opt As Match = Regex.Match(sel.Groups(2).Value, "<option[^>]*selected[^>]*value=""([^""]*)""")
            If Not opt.Success Then opt = Regex.Match(sel.Groups(2).Value, "<option[^>]*value=""([^""]*)""")
            ' A select with no options posts an empty value.
            fields(sel.Groups(1).Value) = WebUtility.HtmlDecode(opt.Groups(1).Value)
        Next
        For Each area As Match In Regex.Matches(html, "<textarea[^>]*name=""([^""]+)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            ' A line break right after the opening textarea tag is dropped, as HTML parsing does.
            fields(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value).TrimStart(ControlChars.Cr, ControlChars.Lf)
        Next
        ' ASP.NET raises a Button's Click when its name is present in the post, so any value works
        ' here.
        fields(button) = "x"
        ' Caller values are applied last, so they override what the page held.
        If values IsNot Nothing Then
            For Each pair In values
                fields(pair.Key) = pair.Value
            Next
        End If
        ' WebUtility.UrlEncode turns spaces into '+', the form-urlencoded convention.
        Dim body As String = String.Join("&", fields.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value)))
        ' The form's action is resolved against the current URL below, which handles both relative
        ' and absolute actions.
        Dim action As String = WebUtility.HtmlDecode(Regex.Match(html, "<form[^>]*action=""([^""]*)""").Groups(1).Value)
        ' Automatic cookies are off so the session cookie can be set by hand. Only that cookie is
        ' sent; others, such as the stored desk token, are not.
        Using client As New HttpClient(New HttpClientHandler With {.UseCookies = False})
            Dim request As New HttpRequestMessage(HttpMethod.Post, New Uri(browser.Current.Url, action)) With {
                .Content = New StringContent(body, Encoding.UTF8, "application/x-www-form-urlencoded")}
            request.Headers.Add("Cookie", "ASP.NET_SessionId=" & browser.Cookie("ASP.NET_SessionId"))
            request.Headers.Referrer = browser.Current.Url
            Using response As HttpResponseMessage = client.SendAsync(request).Result
                ' The final URL after redirects and the response become the browser's current
                ' page, so later Field lookups and posts use it. Cookies the response sets are not
                ' copied back to the browser.
                browser.Current = New WebPage With {.Url = response.RequestMessage.RequestUri, .Status = response.StatusCode,
                    .Html = response.Content.ReadAsStringAsync().Result}
            End Using
        End Using
        ' A server error fails the test here; any other status is left for the caller to check.
        Assert.NotEqual(HttpStatusCode.InternalServerError, browser.Current.Status)
        Return browser.Current
    End Function

    Private Shared Function SmallPhoto() As String
        ' A fixed small image that the admin photo page must return verbatim in the admin log
        ' test.
        Return "data:image/png;base64,iVBORw0KGgoAAAANSUhEUgAAAAEAAAABCAYAAAAfFcSJAAAADUlEQVR42mNkYPhfDwAChwGA60e6kgAAAABJRU5ErkJggg=="
    End Function

    ' ---- the visitor desk (vms/) ----

    <Fact>
    Public Sub ADeskSignsInOnlyWithTheTokenOfItsRegisteredUuid()
        Dim code As String = "VL" & Unique(), uuid As String = NewUuid(), login As String = "desk" & Unique()
        Dim locationId As String = AddLocation(code)
        Assert.Equal("Visitor Desk Added Successfully.", RegisterDesk(SignedInAdmin(), uuid, "Reception " & code, locationId, login, "s3cret"))
        Dim credentials As New Dictionary(Of String, String) From {{"txtLoginName", login}, {"txtPassword", "s3cret"}}

        Dim browser As New Browser(Site)
        ' Without a token the desk is refused, stays on the sign-in page and sees the error.
        browser.Get("vms/Default.aspx")
        Dim page As WebPage = browser.Post("btnLogin", credentials)
        Assert.EndsWith("/vms/Default.aspx", page.Url.AbsolutePath)
        Assert.Contains("not a registered visitor desk", page.Text("divError"))

        ' A token for a UUID that was never registered is refused as well.
        browser.Get("vms/Default.aspx?UUID=" & DeskToken(NewUuid()))
        Assert.EndsWith("/vms/Default.aspx", browser.Post("btnLogin", credentials).Url.AbsolutePath)

        ' Only the token of the registered UUID lets the same credentials in.
        browser.Get("vms/Default.aspx?UUID=" & DeskToken(uuid))
        page = browser.Post("btnLogin", credentials)
        Assert.EndsWith("/vms/Main.aspx", page.Url.AbsolutePath)
        Assert.Contains("Visitor Desk: Dashboard", page.Html)

        ' The token is kept in a cookie, so the same browser signs in again without it.
        browser.Get("vms/Default.aspx")
        Assert.EndsWith("/vms/Main.aspx", browser.Post("btnLogin", credentials).Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub OpeningTheDeskSignInPageSignsTheDeskOut()
        Dim d As Desk = NewDesk()
        ' While signed in, the change-password page stays at Main.aspx.
        Assert.EndsWith("/vms/Main.aspx", d.Browser.Get("vms/Main.aspx?Page=ChangePassword").Url.AbsolutePath)
        d.Browser.Get("vms/Default.aspx")
        ' After simply loading Default.aspx, the same request is sent back to the sign-in page.
        Assert.EndsWith("/vms/Default.aspx", d.Browser.Get("vms/Main.aspx?Page=ChangePassword").Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub TheDashboardCountsAndListsTheDaysVisitorsByDirection()
        Dim d As Desk = NewDesk()
        ' Logs go on day 05 of month 01: two IN and one OUT that day, plus one IN the next day, so
        ' the day's counts are 2 and 1.
        Dim day As New Date(ThisYear, 1, 5, 10, 30, 0)
        AddLog(d, "In One " & d.Login, "IN", day)
        AddLog(d, "In Two " & d.Login, "IN", day.AddHours(2))
        AddLog(d, "Out One " & d.Login, "OUT", day.AddHours(3))
        AddLog(d, "Next Day " & d.Login, "IN", day.AddDays(1))

        ' Day, Month and Year in the query choose the dashboard's day.
        Dim page As WebPage = d.Browser.Get("vms/Main.aspx?Page=Dashboard&Day=05&Month=01&Year=" & ThisYear)
        Assert.Equal("2", page.Text("vmsIN"))
        Assert.Equal("1", page.Text("vmsOUT"))
        Assert.Contains("In One " & d.Login, page.Html)
        Assert.DoesNotContain("Next Day " & d.Login, page.Html)

        ' Posting the hidden OUT button narrows the list to OUT visitors and records the choice as
        ' Dir=OUT in the URL.
        page = d.Browser.Post(Field(page, "btnOUTHidden"))
        Assert.Contains("Dir=OUT", page.Url.Query)
        Assert.Equal("OUT", page.Text("vmsListTitle"))
        Assert.Contains("Out One " & d.Login, page.Text("vmsLogs"))
        Assert.DoesNotContain("In One " & d.Login, page.Text("vmsLogs"))

        ' Choosing 06 in the day list and pressing BtnGo moves to the next day, which has one IN:
        ' the Next Day visitor.
        page = d.Browser.Post(Field(page, "BtnGo"), New Dictionary(Of String, String) From {{Field(page, "ddlDays"), "06"}})
        Assert.Equal("1", page.Text("vmsIN"))
        Assert.Contains("Next Day " & d.Login, page.Text("vmsLogs"))

        ' Day 31 with month 02 is not a real date, so the page shows "Invalid Date" and counts
        ' zero.
        page = d.Browser.Post(Field(page, "BtnGo"), New Dictionary(Of String, String) From {{Field(page, "ddlDays"), "31"}, {Field(page, "ddlMonths"), "02"}})
        Assert.Equal("Invalid Date", Inner(page, "lblError"))
        Assert.Equal("0", page.Text("vmsIN"))

        ' A log three years back shows when that year is in the URL. Its edit link opens the form
        ' with that year selected, so the year list reaches at least that far back.
        AddLog(d, "Old " & d.Login, "IN", day.AddYears(-3))
        page = d.Browser.Get("vms/Main.aspx?Page=Dashboard&Day=05&Month=01&Year=" & (ThisYear - 3))
        Assert.Contains("Old " & d.Login, page.Text("vmsLogs"))
        ' The edit link is read from the list's href and HTML-decoded before being added to
        ' Main.aspx.
        page = d.Browser.Get("vms/Main.aspx" & WebUtility.HtmlDecode(Regex.Match(page.Html, "href='(\?Page=AddEditLog[^']*)'").Groups(1).Value))
        ' Only the From-year list is checked. Singleline lets .*? reach that list's closing tag.
        Assert.Matches("<option selected=""selected"" value=""" & (ThisYear - 3) & """", Regex.Match(page.Html, "_ddlFromYears"".*?</select>", RegexOptions.Singleline).Value)
    End Sub

    <Fact>
    Public Sub ADeskAddsAVisitorWithAPhotoEditsItAndGoesBack()
        Dim d As Desk = NewDesk()
        Dim code As String = "E" & Unique()
        AddEmployee(code, "Host " & code, d.LocationId)
        Dim page As WebPage = d.Browser.Get("vms/Main.aspx?Page=AddEditLog&Day=07&Month=03&Year=" & ThisYear)
        Assert.Contains("Visitor Desk: Add Visitor Log", page.Html)

        ' An empty name gives exactly this error on the page.
        page = d.Browser.Post(Field(page, "btnAdd"), New Dictionary(Of String, String) From {{Field(page, "txtName"), ""}})
        Assert.Equal("Error: Please enter the Name.", Inner(page, "lblError"))

        ' The full add goes through PostLarge because the camera photo is too long for
        ' Browser.Post. The person to meet is posted as Code:Name.
        page = PostLarge(d.Browser, Field(page, "btnAdd"), New Dictionary(Of String, String) From {
            {Field(page, "txtName"), "Visitor " & d.Login}, {Field(page, "txtCompany"), "Acme"}, {Field(page, "txtContactNumber"), "555-0101"},
            {Field(page, "txtToMeet"), code & ":Host " & code}, {Field(page, "txtPhoto"), CameraPhoto()}, {Field(page, "ddlStatus"), "IN"},
            {Field(page, "ddlFromDays"), "07"}, {Field(page, "ddlFromMonths"), "03"}, {Field(page, "ddlInHour"), "09"}, {Field(page, "ddlInMinute"), "15"}})
        Assert.Equal("Visitor Log Added Successfully", Inner(page, "lblSuccess"))
        ' The stored photo is read back through the log found by its unique name.
        Dim photo As String = Manage.VisitorLogsManagement.GetVisitorLogPhoto(DatabaseConnection.Scalar("SELECT Id FROM visitorlogs WHERE Name = @p0", "Visitor " & d.Login).ToString())
        Assert.StartsWith("data:image/", photo)
        ' The stored photo is still a data URL but differs from the posted one, so saving changes
        ' the image.
        Assert.NotEqual(CameraPhoto(), photo)

        page = d.Browser.Get("vms/Main.aspx?Page=Dashboard&Day=07&Month=03&Year=" & ThisYear)
        ' The dashboard shows the person to meet as "Code: Name", with a space the posted value
        ' did not have.
        Assert.Contains(code & ": Host " & code, page.Text("vmsLogs"))
        Dim edit As String = WebUtility.HtmlDecode(Regex.Match(page.Html, "href='(\?Page=AddEditLog[^']*)'").Groups(1).Value)
        page = d.Browser.Get("vms/Main.aspx" & edit)
        Assert.Contains("Visitor Desk: Edit Visitor Log", page.Html)
        ' The edit form refills the name and the person to meet as they were saved.
        Assert.Equal("Visitor " & d.Login, page.Value(Regex.Match(page.Html, "id=""([^""]*_txtName)""").Groups(1).Value))
        Assert.Equal(code & ":Host " & code, page.Value(Regex.Match(page.Html, "id=""([^""]*_txtToMeet)""").Groups(1).Value))

        ' Only the status and out hour change. PostLarge carries every other field from the page,
        ' including the photo.
        page = PostLarge(d.Browser, Field(page, "btnAdd"), New Dictionary(Of String, String) From {{Field(page, "ddlStatus"), "OUT"}, {Field(page, "ddlOutHour"), "11"}})
        Assert.Equal("Visitor Log Updated Successfully", Inner(page, "lblSuccess"))

        ' Back returns to the dashboard for the log's day, where the visitor now counts as OUT
        ' instead of IN.
        page = PostLarge(d.Browser, Field(page, "btnBack"))
        Assert.Equal("?Page=Dashboard&Day=07&Month=03&Year=" & ThisYear, page.Url.Query)
        Assert.Equal("0", page.Text("vmsIN"))
        Assert.Equal("1", page.Text("vmsOUT"))
        Assert.Contains("Visitor " & d.Login, page.Text("vmsLogs"))
    End Sub

    <Fact>
    Public Sub ThePersonToMeetListOffersTheDesksLocationsEmployees()
        Dim d As Desk = NewDesk()
        ' A second location holds an employee with the same prefix, showing that the search is
        ' limited to the desk's location.
        Dim other As String = AddLocation("VL" & Unique())
        Dim prefix As String = "Q" & Unique()
        AddEmployee(prefix & "1", "Here One", d.LocationId)
        AddEmployee(prefix & "2", "Elsewhere", other)
        Using client As New HttpClient()
            ' The page method is called as JSON, as a script on the page would call it, with the
            ' desk's session cookie.
            Dim request As New HttpRequestMessage(HttpMethod.Post, Site.BaseUrl & "vms/Main.aspx/SearchEmployees") With {
                .Content = New StringContent("{""prefixText"":""" & prefix & """,""count"":10}", Encoding.UTF8, "application/json")}
            request.Headers.Add("Cookie", "ASP.NET_SessionId=" & d.Browser.Cookie("ASP.NET_SessionId"))
            Dim json As String = client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
            ' ASP.NET wraps page-method results in a "d" property. Only the employee of the desk's
            ' location comes back, as Code:Name.
            Assert.Equal("{""d"":[""" & prefix & "1:Here One""]}", json)
        End Using
    End Sub

    <Fact>
    Public Sub ADeskChangesItsPassword()
        Dim d As Desk = NewDesk("old-pass")
        Dim page As WebPage = d.Browser.Get("vms/Main.aspx?Page=ChangePassword")
        ' Three tries in order: a mismatched confirmation, a wrong old password, then a valid
        ' change. Each one is checked by the message on the returned page.
        page = d.Browser.Post(Field(page, "btnOK"), New Dictionary(Of String, String) From {
            {Field(page, "txtOldPassword"), "old-pass"}, {Field(page, "txtNewPassword"), "new-pass"}, {Field(page, "txtConfirmPassword"), "other"}})
        Assert.Contains("New and Confirm Password donot match.", page.Html)
        page = d.Browser.Post(Field(page, "btnOK"), New Dictionary(Of String, String) From {
            {Field(page, "txtOldPassword"), "wrong"}, {Field(page, "txtNewPassword"), "new-pass"}, {Field(page, "txtConfirmPassword"), "new-pass"}})
        Assert.Contains("Invalid Old Password.", page.Html)
        page = d.Browser.Post(Field(page, "btnOK"), New Dictionary(Of String, String) From {
            {Field(page, "txtOldPassword"), "old-pass"}, {Field(page, "txtNewPassword"), "new-pass"}, {Field(page, "txtConfirmPassword"), "new-pass"}})
        Assert.Contains("Password changed successfully.", page.Html)

        ' Opening the sign-in page signs the desk out, while its cookie still holds the token for
        ' the logins below.
        d.Browser.Get("vms/Default.aspx")
        ' The old password no longer works; the new one does.
        Assert.EndsWith("/vms/Default.aspx", d.Browser.Post("btnLogin", New Dictionary(Of String, String) From {{"txtLoginName", d.Login}, {"txtPassword", "old-pass"}}).Url.AbsolutePath)
        Assert.EndsWith("/vms/Main.aspx", d.Browser.Post("btnLogin", New Dictionary(Of String, String) From {{"txtLoginName", d.Login}, {"txtPassword", "new-pass"}}).Url.AbsolutePath)
    End Sub

    ' ---- the admin pages (Visitor/) ----

    <Fact>
    Public Sub TheAdminListsVisitorLogsByLocationAndDatesAndSeesAPhoto()
        Dim d As Desk = NewDesk()
        ' A second desk in another location supplies a log that the location filter must leave
        ' out.
        Dim other As Desk = NewDesk()
        Dim day As New Date(ThisYear, 2, 10, 9, 0, 0)
        Dim id As String = AddLog(d, "Mid " & d.Login, "IN", day)
        ' Five days later is outside the 09 to 11 range.
        AddLog(d, "Late " & d.Login, "IN", day.AddDays(5))
        AddLog(other, "Other " & other.Login, "IN", day)

        Dim admin As Browser = SignedInAdmin()
        admin.Get("Visitor/VisitorLogs.aspx")
        ' The filter form posts back and redirects to a URL that carries the chosen filter.
        Dim page As WebPage = admin.Post("btnGo", New Dictionary(Of String, String) From {
            {"drpLocation", d.LocationId}, {"ddlFromDate", "09"}, {"ddlToDate", "11"}, {"ddlMonth", "02"}, {"txtYear", ThisYear.ToString()}})
        Assert.Equal("?Location=" & d.LocationId & "&FromDay=09&ToDay=11&Month=02&Year=" & ThisYear, page.Url.Query)
        Assert.Contains("Mid " & d.Login, page.Text("Dg_List"))
        Assert.DoesNotContain("Late " & d.Login, page.Text("Dg_List"))
        Assert.DoesNotContain("Other " & other.Login, page.Text("Dg_List"))

        ' Day 31 of month 02 gives an impossible range, which the page reports through a script
        ' alert.
        page = admin.Get("Visitor/VisitorLogs.aspx?Location=0&FromDay=31&ToDay=31&Month=02&Year=" & ThisYear)
        Assert.Contains("alert('Invalid Dates')", page.Html)

        ' The photo page takes the log Id and a session id packed into one encoded query value.
        Dim packed As String = Utilities.URLEncodeDecode.Encode("Id=" & id & "&sessionid=" & admin.Cookie("ASP.NET_SessionId"))
        page = admin.Get("Visitor/ViewVisitorLogPhoto.aspx?Id=" & packed)
        Assert.Contains("<img src='" & SmallPhoto() & "'", page.Html)
        ' With a session id other than the admin's own, the page shows no image.
        page = admin.Get("Visitor/ViewVisitorLogPhoto.aspx?Id=" & Utilities.URLEncodeDecode.Encode("Id=" & id & "&sessionid=someone-else"))
        Assert.DoesNotContain("<img", page.Html)
    End Sub

    <Fact>
    Public Sub TheAdminAddsEditsLimitsAndDeletesAVisitorCard()
        Dim code As String = "VL" & Unique(), second As String = "VL" & Unique(), name As String = "Card " & Unique()
        Dim locationId As String = AddLocation(code)
        AddLocation(second)
        Dim admin As Browser = SignedInAdmin()
        Dim page As WebPage = admin.Get("Visitor/VisitorCards.aspx")
        ' Hdn_Locations lists location codes, each followed by a comma, and the new code is among
        ' them.
        Assert.Contains(code & ",", page.Value("Hdn_Locations"))
        ' Hdn_SaveOption "Visitor" saves the card's own fields. The expiry dates are first given
        ' reversed, From after To, to get the date error.
        Dim card As New Dictionary(Of String, String) From {{"Hdn_Id", "0"}, {"Hdn_SaveOption", "Visitor"}, {"txt_Name", name}, {"txt_CardNumber", name},
            {"drpBaseLocation", locationId}, {"txt_Location", ""}, {"txt_ExpiryFrom", ThisYear & "-12-31"}, {"txt_ExpiryTo", ThisYear & "-01-01"}}
        Assert.Equal("Invalid Expiry Dates", GridMessage(GridCommand(admin, "insert", card)))
        card("txt_ExpiryFrom") = ThisYear & "-01-01"
        card("txt_ExpiryTo") = ThisYear & "-12-31"
        Assert.Equal("VisitorCard Added Successfully.", GridMessage(GridCommand(admin, "insert", card)))

        page = admin.Get("Visitor/VisitorCards.aspx?Location=" & locationId)
        Assert.Contains(name, page.Text("Dg_List"))
        ' The card's Id comes from the edit link's data-id in the filtered grid.
        Dim id As String = Regex.Match(page.Html, "class=""edit""[^>]*data-id='(\d+)'").Groups(1).Value
        ' Posting "insert" with a real Id updates that card.
        card("Hdn_Id") = id
        card("txt_Name") = name & " renamed"
        Assert.Equal("VisitorCard Updated Successfully.", GridMessage(GridCommand(admin, "insert", card)))
        ' SaveOption "Access" stores the comma-terminated list of location codes as the card's
        ' access locations. The grid then shows them joined by commas.
        Assert.Equal("Access Locations updated Successfully.", GridMessage(GridCommand(admin, "insert", New Dictionary(Of String, String) From {
            {"Hdn_Id", id}, {"Hdn_SaveOption", "Access"}, {"Hdn_SelectedLocations", code & "," & second & ","}})))
        page = admin.Get("Visitor/VisitorCards.aspx?Location=" & locationId)
        Assert.Contains(name & " renamed", page.Text("Dg_List"))
        Assert.Contains(code & "," & second, page.Text("Dg_List"))

        Assert.Equal("VisitorCard Deleted Successfully.", GridMessage(GridCommand(admin, "delete", New Dictionary(Of String, String) From {{"Hdn_Id", id}})))
        Assert.DoesNotContain(name, admin.Get("Visitor/VisitorCards.aspx?Location=" & locationId).Text("Dg_List"))
    End Sub

    <Fact>
    Public Sub ACardAccessUpdateThatFailsSaysSo()
        Dim code As String = "VL" & Unique()
        Dim locationId As String = AddLocation(code)
        Dim err As New ErrorObj()
        ' The card is made directly through the manager. The last check shows its Location column
        ' is empty after the failed update.
        Manage.VisitorCardManagement.AddUpdateVisitorCard(New Data.Master.VisitorCard With {.Name = "Card " & code, .LocationId = locationId, .ExpiryFrom = "2020-01-01", .ExpiryTo = "2030-01-01"}, False, "", "", err)
        Assert.Equal("", err.Message)
        Dim id As String = DatabaseConnection.Scalar("SELECT Id FROM visitorcards WHERE Name = @p0", "Card " & code).ToString()
        Dim admin As Browser = SignedInAdmin()
        admin.Get("Visitor/VisitorCards.aspx")
        ' One known code and one unknown code: the update is refused with the unknown code named,
        ' and the known code is not stored either.
        Assert.Equal("Location NOWHERE" & code & " not found.", GridMessage(GridCommand(admin, "insert", New Dictionary(Of String, String) From {
            {"Hdn_Id", id}, {"Hdn_SaveOption", "Access"}, {"Hdn_SelectedLocations", code & ",NOWHERE" & code & ","}})))
        Assert.Equal("", DatabaseConnection.Scalar("SELECT Location FROM visitorcards WHERE Id = @p0", CInt(id)).ToString())
    End Sub

    <Fact>
    Public Sub TheAdminAddsEditsAndDeletesAVisitorDesk()
        Dim code As String = "VL" & Unique(), uuid As String = NewUuid(), login As String = "desk" & Unique()
        Dim locationId As String = AddLocation(code)
        Dim admin As Browser = SignedInAdmin()
        ' A non-numeric UUID is rejected, and then a numeric one registers.
        Assert.Equal("UUID must be a number.", RegisterDesk(admin, "desk-A", "Gate", locationId, login, "pw"))
        Assert.Equal("Visitor Desk Added Successfully.", RegisterDesk(admin, uuid, "Gate", locationId, login, "pw"))

        Dim page As WebPage = admin.Get("Visitor/VisitorDesks.aspx?Location=" & locationId)
        Assert.Contains(uuid, page.Text("Dg_List"))
        Assert.Contains(login, page.Text("Dg_List"))
        ' The desk's Id comes from the edit link's data-id in the filtered grid.
        Dim id As String = Regex.Match(page.Html, "class=""edit""[^>]*data-id='(\d+)'").Groups(1).Value
        ' The edit renames the desk and keeps its UUID, location and login.
        Assert.Equal("Visitor Desk Updated Successfully.", GridMessage(GridCommand(admin, "insert", New Dictionary(Of String, String) From {
            {"Hdn_Id", id}, {"txt_UUID", uuid}, {"txt_Name", "Main Gate"}, {"drpBaseLocation", locationId}, {"txt_LoginName", login}, {"txt_Password", ""}})))
        page = admin.Get("Visitor/VisitorDesks.aspx?Location=" & locationId)
        Assert.Contains("Main Gate", page.Text("Dg_List"))

        ' An empty password on edit keeps the old one.
        Dim browser As New Browser(Site)
        ' A fresh browser signs in with the original password.
        browser.Get("vms/Default.aspx?UUID=" & DeskToken(uuid))
        Assert.EndsWith("/vms/Main.aspx", browser.Post("btnLogin", New Dictionary(Of String, String) From {{"txtLoginName", login}, {"txtPassword", "pw"}}).Url.AbsolutePath)

        ' After the delete, the login is gone from the location's list.
        Assert.Equal("Visitor Desk Deleted Successfully.", GridMessage(GridCommand(admin, "delete", New Dictionary(Of String, String) From {{"Hdn_Id", id}})))
        Assert.DoesNotContain(login, admin.Get("Visitor/VisitorDesks.aspx?Location=" & locationId).Text("Dg_List"))
    End Sub
End Class
