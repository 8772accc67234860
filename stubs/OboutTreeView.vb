' Stand-in for Obout's ASP TreeView 2 (obout_ASPTreeView_2_NET, a third-party tree that no package
' registry serves). The pages build a Tree in code and put HTML() into a Literal: nested lists that
' keep each node's own HTML as given (the permission check boxes post under their own names), with
' +/- toggles for collapsed nodes and ob_t2c(checkbox), which checks or clears a node's subtree and
' marks each ancestor checked while any box below it is.
Imports System.Text
Imports System.Web

Namespace obout_ASPTreeView_2_NET
    Public Class Tree
        Private Class Node
            Public Html As String
            Public Expanded As Boolean
            Public Icon As String = ""
            Public ReadOnly Children As New List(Of Node)
        End Class

        Private ReadOnly _nodes As New Dictionary(Of String, Node)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _top As New List(Of Node)

        Public Property FolderIcons As String = ""
        Public Property FolderScript As String = ""
        Public Property FolderStyle As String = ""
        Public Property Width As String = ""
        Public Property Height As String = ""
        Public Property ShowIcons As Boolean = True
        ''' <summary>When True a click on a node's text marks it selected.</summary>
        Public Property SelectedEnable As Boolean = True

        ''' <summary>Adds the node with id "root"; Text is shown as plain text.</summary>
        Public Sub AddRootNode(Text As String, Expanded As Boolean, Icon As String)
            Dim n As New Node With {.Html = HttpUtility.HtmlEncode(Text), .Expanded = Expanded, .Icon = Icon}
            _nodes("root") = n
            _top.Add(n)
        End Sub

        ''' <summary>Adds a node under ParentId; Html is kept as it is.</summary>
        Public Sub Add(ParentId As String, Id As String, Html As String, Optional Expanded As Boolean = True)
            Dim parent As Node = Nothing
            If Not _nodes.TryGetValue(ParentId, parent) Then Throw New ArgumentException("No tree node '" & ParentId & "'.", NameOf(ParentId))
            Dim n As New Node With {.Html = Html, .Expanded = Expanded}
            _nodes(Id) = n
            parent.Children.Add(n)
        End Sub

        Public Function HTML() As String
            Dim sb As New StringBuilder
            sb.Append("<div class=""ob_tree"" data-folder-style=""").Append(HttpUtility.HtmlAttributeEncode(FolderStyle)).Append(""" style=""overflow:auto;")
            If Width <> "" Then sb.Append("width:").Append(Width).Append(";")
            If Height <> "" Then sb.Append("height:").Append(Height).Append(";")
            sb.Append(""">")
            AppendList(sb, _top, True)
            sb.Append("</div>")
            sb.Append("<script type=""text/javascript"">")
            sb.Append("if(!window.ob_t2c)window.ob_t2c=function(cb){var li=cb.closest('li');")
            sb.Append("li.querySelectorAll('ul input[type=checkbox]').forEach(function(c){c.checked=cb.checked;});")
            sb.Append("for(var p=li.parentNode.closest('li');p&&p.closest('.ob_tree');p=p.parentNode.closest('li')){")
            sb.Append("var own=p.querySelector(':scope>.ob_t_html input[type=checkbox]');")
            sb.Append("if(own)own.checked=!!p.querySelector(':scope>ul input[type=checkbox]:checked');}};")
            sb.Append("if(!window.ob_t_toggle)window.ob_t_toggle=function(s){var u=s.parentNode.querySelector(':scope>ul');")
            sb.Append("if(!u)return;var open=u.style.display=='none';u.style.display=open?'':'none';s.textContent=open?'-':'+';};")
            sb.Append("</script>")
            Return sb.ToString()
        End Function

        Private Sub AppendList(sb As StringBuilder, nodes As List(Of Node), shown As Boolean)
            sb.Append("<ul style=""list-style:none;padding-left:16px;margin:0;").Append(If(shown, "", "display:none;")).Append(""">")
            For Each n As Node In nodes
                sb.Append("<li>")
                If n.Children.Count > 0 Then
                    sb.Append("<span class=""ob_t_toggle"" style=""cursor:pointer"" onclick=""ob_t_toggle(this)"">").Append(If(n.Expanded, "-", "+")).Append("</span> ")
                End If
                If ShowIcons AndAlso n.Icon <> "" Then
                    sb.Append("<img src=""").Append(HttpUtility.HtmlAttributeEncode(FolderIcons.TrimEnd("/"c) & "/" & n.Icon)).Append(""" alt="""" /> ")
                End If
                sb.Append("<span class=""ob_t_html""")
                If SelectedEnable Then sb.Append(" onclick=""var s=this.closest('.ob_tree').querySelector('.ob_t_selected');if(s)s.classList.remove('ob_t_selected');this.classList.add('ob_t_selected');""")
                sb.Append(">").Append(n.Html).Append("</span>")
                If n.Children.Count > 0 Then AppendList(sb, n.Children, n.Expanded)
                sb.Append("</li>")
            Next
            sb.Append("</ul>")
        End Sub
    End Class
End Namespace
