' Turns the Page query value into a same-site navigation target. It decodes { to ?, } to &, and [
' to =, and removes doubled single quotes. Any target that IsLocalUrl rejects becomes the site
' root. The result is JavaScript-string-encoded and emitted inside a LoadPage function in
' Literal1.
Partial Class Attendance_LoadingPage
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' For example, "Report.aspx{id[5}x[1" becomes "Report.aspx?id=5&x=1". A missing value is
        ' empty, fails the check, and falls back to the root.
        Dim strPage As String = If(Request.QueryString("Page"), String.Empty)
        strPage = strPage.Replace("{", "?")
        strPage = strPage.Replace("}", "&")
        strPage = strPage.Replace("[", "=")
        strPage = strPage.Replace("''", "")
        If Not IsLocalUrl(strPage) Then
            strPage = ResolveUrl("~/")
        End If
        Me.Literal1.Text = "<script type=""text/javascript"">" & vbCrLf
        Me.Literal1.Text &= "function LoadPage() { " & vbCrLf
        Me.Literal1.Text &= "window.location.href = '" & System.Web.HttpUtility.JavaScriptStringEncode(strPage) & "';" & vbCrLf
        Me.Literal1.Text &= "} " & vbCrLf
        Me.Literal1.Text &= "</" + "script>"
    End Sub

    Private Shared Function IsLocalUrl(ByVal url As String) As Boolean
        If String.IsNullOrEmpty(url) Then Return False
        Dim normalized As String = url.Replace(vbTab, "").Replace(vbCr, "").Replace(vbLf, "")
        ' Code points 0–32 are trimmed from both ends so the checks below see the first real
        ' character.
        normalized = normalized.Trim(Enumerable.Range(0, 33).Select(Function(c) ChrW(c)).ToArray())
        If normalized.Length = 0 Then Return False
        If normalized.StartsWith("\") Then Return False
        If normalized.StartsWith("/") AndAlso normalized.Length > 1 AndAlso (normalized(1) = "/"c OrElse normalized(1) = "\"c) Then Return False
        Dim colon As Integer = normalized.IndexOf(":"c)
        ' A colon before any separator is read as a scheme such as "http:" and rejected, while
        ' "a/b:c" passes.
        If colon >= 0 Then
            Dim sep As Integer = normalized.IndexOfAny(New Char() {"/"c, "\"c, "?"c, "#"c})
            If sep < 0 OrElse colon < sep Then Return False
        End If
        Return True
    End Function
End Class
