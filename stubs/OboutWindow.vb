' Stand-in for Obout's Window and Dialog controls (OboutInc.Window, a third-party library that no
' package registry serves). Each is a plain panel with a title: shown when VisibleOnLoad is set,
' rendered hidden otherwise so that page script can still show it.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace OboutInc.Window
    Public Class Window
        Inherits Panel

        Public Property Title As String
            Get
                Return CStr(If(ViewState("Title"), ""))
            End Get
            Set(value As String)
                ViewState("Title") = value
            End Set
        End Property

        Public Property VisibleOnLoad As Boolean
            Get
                Return CBool(If(ViewState("VisibleOnLoad"), False))
            End Get
            Set(value As Boolean)
                ViewState("VisibleOnLoad") = value
            End Set
        End Property

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            If Not VisibleOnLoad Then Style("display") = "none"
            If CssClass = "" Then CssClass = "window"
            MyBase.AddAttributesToRender(writer)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            If Title <> "" Then
                writer.RenderBeginTag(HtmlTextWriterTag.H3)
                writer.WriteEncodedText(Title)
                writer.RenderEndTag()
            End If
            MyBase.RenderContents(writer)
        End Sub
    End Class

    Public Class Dialog
        Inherits Window
    End Class
End Namespace
