''' <summary>Ends the session, drops the login cookies and returns to the login page.</summary>
Partial Public Class LogOut
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Session.Clear()
        Session.Abandon()
        For Each name As String In {"ASP.NET_SessionId", "AuthToken"}
            Response.Cookies(name).Value = String.Empty
            Response.Cookies(name).Expires = DateTime.Now.AddMonths(-20)
        Next
        Response.Redirect("~/Default.aspx")
    End Sub
End Class
