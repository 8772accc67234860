Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' Starts the web site as the README does (start-site.sh), in a run folder and on ports of its own,
''' and stops it after the tests. The test process reads the same database settings file.
''' </summary>
Partial Public Class SiteFixture
    Implements IDisposable

    Public ReadOnly RunDir As String = Path.Combine(Path.GetTempPath(), "ebio-test-" & Guid.NewGuid().ToString("N").Substring(0, 8))
    Public ReadOnly BaseUrl As String

    Public Sub New()
        Dim env As New Dictionary(Of String, String) From {
            {"EBIO_RUN_DIR", RunDir}, {"EBIO_WEB_PORT", FreePort().ToString()},
            {"EBIO_DB_PORT", FreePort().ToString()}, {"EBIO_FCGI_PORT", FreePort().ToString()}}
        Dim output As String = RunScript("", env)
        BaseUrl = Regex.Match(output, "http://\S+/").Value
        If BaseUrl = "" Then Throw New InvalidOperationException("The site did not start: " & output)
        Environment.SetEnvironmentVariable("EBIOSERVER_SETTINGS", Path.Combine(RunDir, "eBioServer.settings"))
        For Each pair In env
            Environment.SetEnvironmentVariable(pair.Key, pair.Value)
        Next
    End Sub

    Public ReadOnly Property WebConfigPath As String
        Get
            Return Path.Combine(RunDir, "site", "web.config")
        End Get
    End Property

    Private Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    Private Shared Function RunScript(args As String, env As Dictionary(Of String, String)) As String
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "start-site.sh"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim info As New ProcessStartInfo("bash", Path.Combine(root, "start-site.sh") & " " & args) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        For Each pair In env
            info.EnvironmentVariables(pair.Key) = pair.Value
        Next
        Using p As Process = Process.Start(info)
            Dim errors = p.StandardError.ReadToEndAsync()
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output & errors.Result
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        RunScript("stop", New Dictionary(Of String, String) From {{"EBIO_RUN_DIR", RunDir}})
        Try
            Directory.Delete(RunDir, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class

''' <summary>One page as the browser got it: its address and its HTML.</summary>
Public Class WebPage
    Public Url As Uri
    Public Html As String
    Public Status As HttpStatusCode

    ''' <summary>The text inside the element with this id, tags removed.</summary>
    Public Function Text(id As String) As String
        Dim m As Match = Regex.Match(Html, "<(\w+)[^>]*\bid=""" & Regex.Escape(id) & """[^>]*>(.*?)</\1>", RegexOptions.Singleline)
        Return WebUtility.HtmlDecode(Regex.Replace(m.Groups(2).Value, "<[^>]+>", "")).Trim()
    End Function

    ''' <summary>The value attribute of the input with this id.</summary>
    Public Function Value(id As String) As String
        Dim tag As Match = Regex.Match(Html, "<input[^>]*\bid=""" & Regex.Escape(id) & """[^>]*>")
        Return WebUtility.HtmlDecode(Regex.Match(tag.Value, "\bvalue=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>True when the window or dialog with this id is shown (not display:none).</summary>
    Public Function IsShown(id As String) As Boolean
        Dim tag As Match = Regex.Match(Html, "<div[^>]*\bid=""" & Regex.Escape(id) & """[^>]*>")
        Return tag.Success AndAlso Not tag.Value.Contains("display:none")
    End Function
End Class

''' <summary>A browser session: keeps cookies, sends the referring page, posts Web Forms as a browser does.</summary>
Public Class Browser
    Private ReadOnly Site As SiteFixture
    Private ReadOnly Cookies As New CookieContainer()
    Private ReadOnly Client As HttpClient
    Public Current As WebPage

    Public Sub New(site As SiteFixture)
        Me.Site = site
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = Cookies, .AllowAutoRedirect = True}) With {.Timeout = TimeSpan.FromMinutes(3)}
        Client.DefaultRequestHeaders.ExpectContinue = False
    End Sub

    Public Function Cookie(name As String) As String
        Dim c As Cookie = Cookies.GetCookies(New Uri(Site.BaseUrl))(name)
        Return If(c Is Nothing, Nothing, c.Value)
    End Function

    Private Function Send(request As HttpRequestMessage) As WebPage
        If Current IsNot Nothing Then request.Headers.Referrer = Current.Url
        Using response As HttpResponseMessage = Client.SendAsync(request).Result
            Current = New WebPage With {.Url = response.RequestMessage.RequestUri, .Status = response.StatusCode,
                .Html = response.Content.ReadAsStringAsync().Result}
        End Using
        If Current.Status = HttpStatusCode.InternalServerError Then
            Throw New InvalidOperationException(Current.Url.ToString() & ": " & Regex.Replace(Current.Html, "<[^>]+>", " "))
        End If
        Return Current
    End Function

    Public Function [Get](path As String) As WebPage
        Return Send(New HttpRequestMessage(HttpMethod.Get, New Uri(New Uri(Site.BaseUrl), path)))
    End Function

    ''' <summary>Posts the current page's form with its fields as shown, the given values, and the clicked button.</summary>
    Public Function Post(button As String, Optional values As Dictionary(Of String, String) = Nothing) As WebPage
        Dim fields As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Current.Html, "<input[^>]*>")
            Dim attr As Func(Of String, String) = Function(n) WebUtility.HtmlDecode(Regex.Match(tag.Value, "\b" & n & "=""([^""]*)""").Groups(1).Value)
            Dim type As String = attr("type").ToLowerInvariant()
            If attr("name") = "" OrElse type = "submit" OrElse type = "button" OrElse type = "image" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Not tag.Value.Contains("checked") Then Continue For
            fields(attr("name")) = If(type = "checkbox" AndAlso attr("value") = "", "on", attr("value"))
        Next
        For Each sel As Match In Regex.Matches(Current.Html, "<select[^>]*name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim opt As Match = Regex.Match(sel.Groups(2).Value, "<option[^>]*selected[^>]*value=""([^""]*)""")
            If Not opt.Success Then opt = Regex.Match(sel.Groups(2).Value, "<option[^>]*value=""([^""]*)""")
            If opt.Success Then fields(sel.Groups(1).Value) = WebUtility.HtmlDecode(opt.Groups(1).Value)
        Next
        For Each area As Match In Regex.Matches(Current.Html, "<textarea[^>]*name=""([^""]+)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            fields(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value).TrimStart(ControlChars.Cr, ControlChars.Lf)
        Next
        If button <> "" Then fields(button) = "x"
        If values IsNot Nothing Then
            For Each pair In values
                fields(pair.Key) = pair.Value
            Next
        End If
        Dim action As String = WebUtility.HtmlDecode(Regex.Match(Current.Html, "<form[^>]*action=""([^""]*)""").Groups(1).Value)
        Dim request As New HttpRequestMessage(HttpMethod.Post, New Uri(Current.Url, action)) With {
            .Content = New StringContent(String.Join("&", fields.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value))),
                                         Encoding.UTF8, "application/x-www-form-urlencoded")}
        Return Send(request)
    End Function

    ''' <summary>Runs a grid command (insert/update/delete) as the pages' scripts do, posting the form with these values; returns the grid's message.</summary>
    Public Function GridCommand(grid As String, command As String, values As Dictionary(Of String, String)) As String
        values("__EVENTTARGET") = grid
        values("__EVENTARGUMENT") = command
        Post("", values)
        Return WebUtility.HtmlDecode(Regex.Match(Current.Html, "class=""grid-message""[^>]*>(.*?)</div>", RegexOptions.Singleline).Groups(1).Value).Trim()
    End Function

    ''' <summary>Signs in on Default.aspx as a user does: reads the captcha, base64-encodes the password as the page's script does.</summary>
    Public Function SignIn(login As String, password As String, Optional captcha As String = Nothing) As WebPage
        [Get]("Default.aspx")
        Return Post("Btn_Ok", New Dictionary(Of String, String) From {
            {"txt_LoginName", login}, {"Txt_Password", Convert.ToBase64String(Encoding.UTF8.GetBytes(password))},
            {"txtCaptcha", If(captcha, Current.Text("Captcha1"))}})
    End Function

    ''' <summary>
    ''' Signs in as this user (the licence is invalid, so the login stops at the licence window), stores
    ''' the session's token for the user as the valid-licence branch's SetAuthToken would, and opens Main.
    ''' </summary>
    Public Sub SignInBehindLicence(Optional login As String = "admin", Optional password As String = "admin")
        SignIn(login, password)
        Dim err As New eBioServerLibrary.Data.Common.ErrorObj()
        Dim userId As String = CStr(eBioServerLibrary.DatabaseConnection.Scalar("SELECT UserId FROM users WHERE LoginName = @p0", login))
        eBioServerLibrary.Manage.UserManagement.SetAuthToken(userId, Cookie("AuthToken"), err)
        Assert.Equal("", err.Message)
        [Get]("Main.aspx")
    End Sub
End Class

Partial Public Class SiteFixture
    ''' <summary>The site's IsAttendanceEnabled setting as web.config holds it now; Nothing when absent.</summary>
    Public Function AttendanceSetting() As String
        Dim doc As XDocument = XDocument.Load(WebConfigPath)
        Dim add As XElement = doc.Root.Element("appSettings").Elements("add").FirstOrDefault(Function(a) a.@key = "IsAttendanceEnabled")
        Return add?.@value
    End Function

    ''' <summary>
    ''' Answers the first-run question (attendance module "Yes") as the admin does when the site has not
    ''' been asked yet, and waits until a page hosting the header opens: those pages need the setting.
    ''' </summary>
    Public Sub EnableAttendance()
        If AttendanceSetting() IsNot Nothing Then Return
        Dim b As New Browser(Me)
        b.SignIn("admin", "admin")
        b.Get("CollectInstallerDetails.aspx")
        b.Post("btnOK", New Dictionary(Of String, String) From {{"drpIsAttendanceEnabled", "Yes"}})
        For i As Integer = 1 To 60
            b = New Browser(Me)
            b.SignInBehindLicence()
            If b.Get("UserPermissions.aspx").Url.AbsolutePath.EndsWith("/UserPermissions.aspx") Then Exit For
            Threading.Thread.Sleep(500)
        Next
    End Sub

    ''' <summary>
    ''' Takes IsAttendanceEnabled out of the site's web.config, as on a new installation, and waits
    ''' until the host has restarted the site for the changed file (sessions end then).
    ''' </summary>
    Public Sub RemoveAttendanceSetting()
        Dim probe As New Browser(Me)
        probe.SignIn("admin", "admin")
        Dim doc As XDocument = XDocument.Load(WebConfigPath)
        doc.Root.Element("appSettings").Elements("add").Where(Function(a) a.@key = "IsAttendanceEnabled").Remove()
        doc.Save(WebConfigPath)
        For i As Integer = 1 To 60
            If probe.Get("Main.aspx").Url.AbsolutePath.EndsWith("/Default.aspx") Then Exit For
            Threading.Thread.Sleep(500)
        Next
    End Sub
End Class
