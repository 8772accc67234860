' Renders one visitor-log photo as an img tag, but only when the session AuthToken matches the
' AuthToken cookie and the encoded Id parameter carries the current session ID. If any check
' fails, the page returns without filling the literal.
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Manage

Partial Class Visitor_ViewVisitorLogPhoto
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not (Session("AuthToken") Is Nothing) Then
            If Not (Request.Cookies("AuthToken") Is Nothing) Then
                If Not (Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value)) Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        Dim SessID As String
        ' The Id query value is decoded and then read as a query string holding both a sessionid
        ' and an Id entry.
        SessID = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid")
        If SessID <> Session.SessionID Then
            Exit Sub
        End If
        Dim id As String
        id = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Id")

        ' The value returned by GetVisitorLogPhoto becomes the img src and is HTML-encoded before
        ' it goes into the markup.
        ltlPhoto.Text = "<img src='" & System.Web.HttpUtility.HtmlEncode(VisitorLogsManagement.GetVisitorLogPhoto(id)) & "' style='display: block;'>"

    End Sub
End Class
