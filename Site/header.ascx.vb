Imports eBioServerLibrary.Manage
Imports System.Web
Imports System.Web.UI
Imports System.Configuration

Partial Public Class header
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' Runs on each page that hosts this header. It first disables browser and proxy caching, then
    ''' sends the user to LogOut.aspx when a non-Default page has no referrer, when no LoginUser is
    ''' in session, or when the stored auth token for that user differs from the session's
    ''' AuthToken. A signed-in user whose web.config lacks IsAttendanceEnabled is sent to
    ''' CollectInstallerDetails.aspx.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        System.Web.HttpContext.Current.Response.Cache.SetAllowResponseInBrowserHistory(False)
        System.Web.HttpContext.Current.Response.Cache.SetCacheability(HttpCacheability.NoCache)
        System.Web.HttpContext.Current.Response.Cache.SetNoServerCaching()
        System.Web.HttpContext.Current.Response.Cache.SetNoStore()
        Response.Cache.SetExpires(DateTime.Now.AddSeconds(60))
        Response.Cache.SetValidUntilExpires(True)
        Response.AppendHeader("Cache-Control", "no-cache, no-store, must-revalidate")
        Response.AppendHeader("Pragma", "no-cache")
        Response.AppendHeader("Expires", "0")
        Response.Cache.SetMaxAge(TimeSpan.Zero)
        Response.Cache.SetRevalidation(HttpCacheRevalidation.AllCaches)

        If Not Request.FilePath.Contains("Default") Then

            Dim strUrlReferrer As String = ""

            If Request.UrlReferrer IsNot Nothing Then
                ' Takes the last path segment of the referrer; it stays empty only when there is
                ' no referrer, so any referring page passes.
                strUrlReferrer = Request.UrlReferrer.Segments(Request.UrlReferrer.Segments.Length - 1)
            End If

            If strUrlReferrer = "" Then
                Response.Redirect("~/LogOut.aspx")
            End If

        End If


        If Session("LoginUser") Is Nothing Then
            Response.Redirect("~/LogOut.aspx")
        Else
            Dim Err As New eBioServerLibrary.Data.Common.ErrorObj()
            ' The token returned by UserManagement must equal the one held in session; any
            ' mismatch logs the user out.
            If eBioServerLibrary.Manage.UserManagement.GetAuthToken(CStr(CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId), Err) <> Session("AuthToken").ToString() Then
                Response.Redirect("~/LogOut.aspx")
            Else
                '' Added due to pass web config attendance credentials to Attendance Module
                '' When Entry permission has been disabled
                '' As Attendance Module was licensed based, admin need provide the config details when login for the first time
                Dim cfg As System.Configuration.Configuration = System.Web.Configuration.WebConfigurationManager.OpenWebConfiguration("~")
                ' Only the key's presence is checked, not its value, so a false setting still
                ' passes.
                If (cfg.AppSettings.Settings("IsAttendanceEnabled") Is Nothing) Then
                    Response.Redirect("~/CollectInstallerDetails.aspx")
                End If
                '' End of addition
            End If

        End If
    End Sub

End Class
