Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Utilities

Partial Class Manage_ViewDeviceLogPhoto
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shows one device log photo, found by four values packed into the encoded "Id" query value.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '****************************
        'To Check If LogOut With In same Browser
        '****************************
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                ' Unlike the management pages, a token mismatch or a missing token only stops the
                ' handler, with no redirect. The page then renders with an empty photo literal.
                Exit Sub

            End If
        Else
            Exit Sub
        End If

        '****************************
        'To Check If sessionid for the Request is same for Page Access
        '****************************
        If Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid") <> Session.SessionID Then
            ' A link made for another session likewise ends the handler silently.
            Exit Sub
        End If

        Dim DeviceId = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "DeviceId")
        Dim Code As String = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "Code")
        Dim LogDate As String = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "LogDate")
        Dim IsLegal As String = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "IsLegal")
        Dim photo = eBioServerLibrary.Manage.DeviceManagement.GetDeviceLogPhoto(DeviceId, Code, LogDate, IsLegal)

        ' The library result is placed straight into a PNG data URI, so it is expected to be
        ' base64 text.
        ltlPhoto.Text = "<img src='data:image/png;base64," & photo & "' style='display: block;'>"

    End Sub

End Class
