' Stand-in for Obout's Flyout (OboutInc.Flyout2, a third-party pop-up panel that no package registry
' serves). A hidden panel that opens next to the element named by AttachTo when that element is
' clicked, and closes on a second click; page script can call window['<ClientID>'].Open()/Close().
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace OboutInc.Flyout2
    Public Class Flyout
        Inherits Panel

        ''' <summary>ID of the control (or client id of the element) the panel opens next to.</summary>
        Public Property AttachTo As String
            Get
                Return CStr(If(ViewState("AttachTo"), ""))
            End Get
            Set(value As String)
                ViewState("AttachTo") = value
            End Set
        End Property

        Private Function TargetClientId() As String
            If AttachTo = "" Then Return ""
            Dim target As Control = NamingContainer.FindControl(AttachTo)
            Return If(target Is Nothing, AttachTo, target.ClientID)
        End Function

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            Style("display") = "none"
            Style("position") = "absolute"
            Style("z-index") = "1000"
            If CssClass = "" Then CssClass = "flyout"
            MyBase.AddAttributesToRender(writer)
        End Sub

        Public Overrides Sub RenderEndTag(writer As HtmlTextWriter)
            MyBase.RenderEndTag(writer)
            writer.Write("<script type=""text/javascript"">(function(){var f=document.getElementById('" & ClientID & "'),t=document.getElementById('" & TargetClientId() & "');" &
                "function open(){var r=(t||f.parentNode).getBoundingClientRect();f.style.left=(r.right+window.pageXOffset+4)+'px';" &
                "f.style.top=(r.top+window.pageYOffset)+'px';f.style.display='block';}" &
                "function close(){f.style.display='none';}" &
                "window['" & ClientID & "']={Open:open,Close:close};" &
                "if(t)t.addEventListener('click',function(){if(f.style.display=='none')open();else close();});})();</script>")
        End Sub
    End Class
End Namespace
