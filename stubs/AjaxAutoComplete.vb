' Stand-in for AjaxControlToolkit's AutoCompleteExtender (its package is not served by any registry
' here). It renders a script that, as the user types in the TargetControlID text box, posts
' {prefixText, count} as JSON to the page method ServicePath/ServiceMethod (a <WebMethod> such as
' SearchEmployees; ServicePath defaults to the current page) and lists the returned strings under
' the box; a click or Enter puts the chosen one in the box.
Imports System.Web
Imports System.Web.UI

Namespace AjaxControlToolkit
    Public Class AutoCompleteExtender
        Inherits Control

        Public Property TargetControlID As String = ""
        Public Property ServiceMethod As String = ""
        Public Property ServicePath As String = ""
        ''' <summary>Characters typed before suggestions are asked for.</summary>
        Public Property MinimumPrefixLength As Integer = 1
        ''' <summary>Suggestions asked for (the method's count argument).</summary>
        Public Property CompletionSetCount As Integer = 10
        ''' <summary>Milliseconds after the last key before asking.</summary>
        Public Property CompletionInterval As Integer = 300
        Public Property EnableCaching As Boolean = True
        Public Property FirstRowSelected As Boolean
        Public Property CompletionListCssClass As String = "autocomplete-list"
        Public Property CompletionListItemCssClass As String = "autocomplete-item"
        Public Property CompletionListHighlightedItemCssClass As String = "autocomplete-highlighted"

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            Dim target As Control = NamingContainer.FindControl(TargetControlID)
            If target Is Nothing Then Throw New InvalidOperationException("AutoCompleteExtender '" & ID & "': no control '" & TargetControlID & "'.")
            Dim url As String = If(ServicePath = "", Page.Request.FilePath, ResolveUrl(ServicePath)) & "/" & ServiceMethod
            Dim js As Func(Of String, String) = Function(s) "'" & HttpUtility.JavaScriptStringEncode(s) & "'"
            writer.Write("<script type=""text/javascript"">(function(){" &
                "var box=document.getElementById(" & js(target.ClientID) & ");if(!box)return;box.setAttribute('autocomplete','off');" &
                "var list=document.createElement('ul'),cache={},timer,hi=-1,items=[];list.className=" & js(CompletionListCssClass) & ";" &
                "list.style.cssText='position:absolute;display:none;z-index:1000;list-style:none;margin:0;padding:0;background:#fff;border:1px solid #999;cursor:default';" &
                "document.body.appendChild(list);" &
                "function hide(){list.style.display='none';hi=-1;}" &
                "function mark(i){for(var k=0;k<list.childNodes.length;k++)list.childNodes[k].className=k==i?" & js(CompletionListHighlightedItemCssClass) & ":" & js(CompletionListItemCssClass) & ";hi=i;}" &
                "function pick(i){box.value=items[i];hide();}" &
                "function show(d){items=d||[];list.innerHTML='';if(!items.length){hide();return;}" &
                "items.forEach(function(t,i){var li=document.createElement('li');li.textContent=t;li.style.padding='2px 4px';" &
                "li.onmousedown=function(e){e.preventDefault();pick(i);};li.onmouseover=function(){mark(i);};list.appendChild(li);});" &
                "var r=box.getBoundingClientRect();list.style.left=(r.left+window.pageXOffset)+'px';list.style.top=(r.bottom+window.pageYOffset)+'px';" &
                "list.style.minWidth=r.width+'px';list.style.display='block';mark(" & If(FirstRowSelected, "0", "-1") & ");}" &
                "function ask(){var p=box.value;if(p.length<" & MinimumPrefixLength & "){hide();return;}" &
                If(EnableCaching, "if(cache.hasOwnProperty(p)){show(cache[p]);return;}", "") &
                "var x=new XMLHttpRequest();x.open('POST'," & js(url) & ");x.setRequestHeader('Content-Type','application/json; charset=utf-8');" &
                "x.onload=function(){if(x.status!=200)return;var r=JSON.parse(x.responseText),d=r&&r.d!==undefined?r.d:r;cache[p]=d;if(box.value==p)show(d);};" &
                "x.send(JSON.stringify({prefixText:p,count:" & CompletionSetCount & "}));}" &
                "box.addEventListener('input',function(){clearTimeout(timer);timer=setTimeout(ask," & CompletionInterval & ");});" &
                "box.addEventListener('keydown',function(e){if(list.style.display=='none')return;" &
                "if(e.keyCode==40){mark(Math.min(hi+1,items.length-1));e.preventDefault();}" &
                "else if(e.keyCode==38){mark(Math.max(hi-1,0));e.preventDefault();}" &
                "else if(e.keyCode==13&&hi>=0){pick(hi);e.preventDefault();}else if(e.keyCode==27)hide();});" &
                "box.addEventListener('blur',hide);})();</script>")
        End Sub
    End Class
End Namespace
