' Protects the page by checking on each load that the session's AuthToken matches the AuthToken
' cookie, and redirects to the logout page when either token is missing or they differ.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Services
Imports System.Web
Imports eBioServerLibrary

Partial Public Class UserPermissions
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Public Sub New()
    End Sub

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile

        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)

        End Get

    End Property
    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax

        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)

        End Get

    End Property


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then


            ' The exact, case-sensitive string comparison sends any mismatch to logout.
            If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then

                Response.Redirect("~/LogOut.aspx")
            End If
        Else

            ' This path is taken when the session value or the cookie is absent.
            Response.Redirect("~/LogOut.aspx")
        End If


    End Sub


End Class
