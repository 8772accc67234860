' Stand-in for MSCaptcha's CaptchaControl (a third-party captcha image control that no package
' registry serves). It is a plain sign-in helper: it makes a random code, shows it as text instead
' of a distorted image, and checks what the user typed against it.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace MSCaptcha
    Public Class CaptchaControl
        Inherits WebControl

        Private Const Letters As String = "ABCDEFGHJKLMNPQRSTUVWXYZ23456789"

        Public Property CaptchaLength As Integer = 5

        ''' <summary>True after ValidateCaptcha was given the code shown.</summary>
        Public ReadOnly Property UserValidated As Boolean
            Get
                Return CBool(If(ViewState("UserValidated"), False))
            End Get
        End Property

        ''' <summary>The code shown with the form, kept in view state: the login page abandons the session before it posts.</summary>
        Private Property Code As String
            Get
                Return CStr(ViewState("Code"))
            End Get
            Set(value As String)
                ViewState("Code") = value
            End Set
        End Property

        Private Function NewCode() As String
            Dim rnd As New Random(Guid.NewGuid().GetHashCode())
            Return New String(Enumerable.Range(0, CaptchaLength).Select(Function(i) Letters(rnd.Next(Letters.Length))).ToArray())
        End Function

        ''' <summary>Compares the input with the code shown; every try gets a new code.</summary>
        Public Sub ValidateCaptcha(UserInput As String)
            ViewState("UserValidated") = Code IsNot Nothing AndAlso String.Equals(UserInput, Code, StringComparison.OrdinalIgnoreCase)
            Code = NewCode()
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            If Code Is Nothing Then Code = NewCode()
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
            writer.WriteEncodedText(Code)
        End Sub
    End Class
End Namespace
