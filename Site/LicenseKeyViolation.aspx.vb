''' <summary>
''' Checks on every load that the session's auth token matches the AuthToken cookie, and sends the
''' user to the log-out page when they differ or either one is missing. The label, window and form
''' fields are the page's controls. The two properties give typed access to the request's profile
''' and application instance.
''' </summary>
Public Class LicenseKeyViolation
    Inherits System.Web.UI.Page

    '''<summary>
    '''lblPermission control.
    '''</summary>
    Protected WithEvents lblPermission As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''UserPermissionsWindow control.
    '''</summary>
    Protected WithEvents UserPermissionsWindow As Global.OboutInc.Window.Window

    '''<summary>
    '''form1 control.
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            ' CType throws an InvalidCastException if the context profile is not a DefaultProfile.
            Return CType(Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both tokens must be present; a missing session value or a missing cookie goes straight
        ' to the Else redirect.
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            ' The comparison is exact and case-sensitive, so a session token "abc" with a cookie
            ' token "ABC" still redirects.
            If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
    End Sub

End Class
