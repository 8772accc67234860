' Guards the main page on each load and sets up its menu and password notice. The response is
' first marked as not cacheable. The request is then sent to the logout page if a page other than
' Default arrives without a referrer, or if the session holds no logged-in user. For a signed-in
' user, the attendance menu entries are removed unless the web configuration sets attendance to
' "Yes". On arrival from login, a warning window appears when the password is within its expiry
' warning range.
Imports System.Web

Partial Class Main
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    Public noncekey As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        HttpContext.Current.Response.Cache.SetAllowResponseInBrowserHistory(False)
        HttpContext.Current.Response.Cache.SetCacheability(HttpCacheability.NoCache)
        HttpContext.Current.Response.Cache.SetNoServerCaching()
        HttpContext.Current.Response.Cache.SetNoStore()
        Response.Cache.SetExpires(DateTime.Now.AddSeconds(60))
        Response.Cache.SetValidUntilExpires(True)
        ' Any page other than Default must be reached through a link, so a request with no
        ' referrer goes to logout.
        If Request.FilePath.Contains("Default") = False Then
            Dim url As String
            url = ""

            If Request.UrlReferrer IsNot Nothing Then
                url = Request.UrlReferrer.Segments()(Request.UrlReferrer.Segments().Length - 1)
            End If

            If url = "" Then

                Response.Redirect("~/LogOut.aspx")

            End If
        End If

        If IsNothing(Session("LoginUser")) = True Then
            Response.Redirect("~/LogOut.aspx")
        Else
            Dim myConfig As System.Configuration.Configuration
            myConfig = System.Web.Configuration.WebConfigurationManager.OpenWebConfiguration("~")

            ' If the setting is absent, the attendance menus stay.
            If myConfig.AppSettings.Settings.Item("IsAttendanceEnabled") IsNot Nothing Then
                If myConfig.AppSettings.Settings.Item("IsAttendanceEnabled").Value <> "Yes" Then
                    EasymenuMain.RemoveItem(MenuAttendanceManagement)
                    EasymenuMain.RemoveItem(MenuReports)
                    EasymenuMain.RemoveItem(MenuSeparatorAttendance1)
                    EasymenuMain.RemoveItem(MenuSeparatorAttendance2)
                End If
            End If

            If Request.QueryString("FromLogin") IsNot Nothing Then
                Dim getPwd = CType(Session.Item("LoginUser"), eBioServerLibrary.Data.Admin.User)
                Dim pwd As String = getPwd.Expiry

                ' Expiry has the form "period|start date", and a period of 0 means the password
                ' never expires.
                If pwd <> "" Then
                    Dim password() As String = pwd.Split("|")
                    Dim period As Integer = password(0)
                    Dim dt As Date = password(1)
                    If period <> 0 Then
                        Dim noOfDays As Long
                        ' For example, a period of 30 with a start date 27 days ago gives 3, so
                        ' the window shows "4 days" because of the +1. Negative values, which mean
                        ' the password has already expired, also show the window.
                        noOfDays = period - DateDiff(DateInterval.Day, dt, Now())
                        If noOfDays <= 5 Then
                            lblPasswordMsg.Text = "Password Expires in " & noOfDays + 1 & " days."
                            PasswordExpiryEindow.VisibleOnLoad = True
                        End If

                    End If

                End If
            End If

        End If

    End Sub
End Class
