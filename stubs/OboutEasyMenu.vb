' Stand-in for Obout's EasyMenu Pro (OboutInc.EasyMenu_Pro, a third-party menu library that no
' package registry serves). A menu renders its items as links in a list. A menu attached to an item
' (AttachTo) is its submenu: it opens with a click on that item and is left out once that item has
' been removed.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace OboutInc.EasyMenu_Pro
    <ParseChildren(False), PersistChildren(True)>
    Public Class EasyMenu
        Inherits WebControl

        ''' <summary>The ID of the item this menu opens from; "" for a top menu.</summary>
        Public Property AttachTo As String = ""

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Ul)
        End Sub

        ''' <summary>Takes a MenuItem or a MenuSeparator out of the menu.</summary>
        Public Sub RemoveItem(Item As Control)
            Controls.Remove(Item)
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            If AttachTo <> "" AndAlso NamingContainer.FindControl(AttachTo) Is Nothing Then Visible = False
            If Visible AndAlso AttachTo <> "" Then
                ' The submenu opens and closes with a click on its item, and closes when one of its links is taken.
                Page.ClientScript.RegisterStartupScript(GetType(EasyMenu), ClientID,
                    "(function(){var m=document.getElementById('" & ClientID & "'),t=document.getElementById('" & NamingContainer.FindControl(AttachTo).ClientID & "');" &
                    "m.style.display='none';t.href='#';t.onclick=function(){var open=m.style.display=='none',all=document.querySelectorAll('ul.submenu');" &
                    "for(var i=0;i<all.length;i++)all[i].style.display='none';m.style.display=open?'block':'none';return false;};" &
                    "m.onclick=function(){m.style.display='none';};})();", True)
            End If
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            If CssClass = "" Then CssClass = If(AttachTo = "", "easymenu", "easymenu submenu")
            MyBase.AddAttributesToRender(writer)
            If AttachTo <> "" Then writer.AddAttribute("data-attach-to", NamingContainer.FindControl(AttachTo).ClientID)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For Each item As Control In Controls
                If TypeOf item Is WebControl Then
                    writer.RenderBeginTag(HtmlTextWriterTag.Li)
                    item.RenderControl(writer)
                    writer.RenderEndTag()
                End If
            Next
        End Sub
    End Class

    ''' <summary>One entry of a menu: a link to its NavigateUrl, in its Target frame.</summary>
    Public Class MenuItem
        Inherits HyperLink
    End Class

    Public Class MenuSeparator
        Inherits WebControl

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            writer.AddAttribute("class", "separator")
            MyBase.AddAttributesToRender(writer)
        End Sub
    End Class
End Namespace
