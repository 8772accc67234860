' Stand-in for MSCaptcha's CaptchaControl (a third-party captcha image control that no package
' registry serves). It is a plain sign-in helper: it makes a random code once per session, shows
' it as text instead of a distorted image, and checks what the user typed against it.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace MSCaptcha
    Public Class CaptchaControl
        Inherits WebControl

        Private Const Letters As String = "ABCDEFGHJKLMNPQRSTUVWXYZ23456789"

        Public Property CaptchaLength As Integer = 5

        ''' <summary>True after ValidateCaptcha was given the session's code.</summary>
        Public ReadOnly Property UserValidated As Boolean
            Get
                Return CBool(If(ViewState("UserValidated"), False))
            End Get
        End Property

        Private ReadOnly Property SessionKey As String
            Get
                Return "MSCaptcha_" & UniqueID
            End Get
        End Property

        ''' <summary>The session's code, made on first use.</summary>
        Private Function Code() As String
            Dim current As String = TryCast(Page.Session(SessionKey), String)
            If current Is Nothing Then
                Dim rnd As New Random(Guid.NewGuid().GetHashCode())
                current = New String(Enumerable.Range(0, CaptchaLength).Select(Function(i) Letters(rnd.Next(Letters.Length))).ToArray())
                Page.Session(SessionKey) = current
            End If
            Return current
        End Function

        Public Sub ValidateCaptcha(UserInput As String)
            ViewState("UserValidated") = String.Equals(UserInput, Code(), StringComparison.OrdinalIgnoreCase)
        End Sub

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Span
            End Get
        End Property

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddAttribute("class", "captcha")
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            writer.WriteEncodedText(Code())
        End Sub
    End Class
End Namespace
