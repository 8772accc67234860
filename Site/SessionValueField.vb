Imports System.Web.UI

Namespace SiteControls
    ''' <summary>
    ''' Markup helper: a hidden input (id only, not posted) holding a value the page code keeps only in
    ''' the session, for the page's client script: Key "SessionID" gives Session.SessionID, any other
    ''' Key gives Session(Key). Admin/Users2.aspx reads Session("rnumb") through it to prefix the
    ''' encoded password, and the session id to build the edit link the edit page checks.
    ''' </summary>
    Public Class SessionValueField
        Inherits Control

        Public Property Key As String = ""

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            Dim value As String = If(Key = "SessionID", Page.Session.SessionID, Convert.ToString(Page.Session(Key)))
            writer.AddAttribute(HtmlTextWriterAttribute.Type, "hidden")
            writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientID)
            writer.AddAttribute(HtmlTextWriterAttribute.Value, value)
            writer.RenderBeginTag(HtmlTextWriterTag.Input)
            writer.RenderEndTag()
        End Sub
    End Class
End Namespace
