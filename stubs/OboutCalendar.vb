' Stand-in for Obout's Calendar (OboutInc.Calendar2, a third-party date picker that no package
' registry serves). It renders the browser's own date input next to the text box named by TextBoxId
' and writes the picked date into that text box as yyyy-MM-dd.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace OboutInc.Calendar2
    Public Class Calendar
        Inherits WebControl

        ''' <summary>ID of the TextBox that receives the picked date.</summary>
        Public Property TextBoxId As String
            Get
                Return CStr(If(ViewState("TextBoxId"), ""))
            End Get
            Set(value As String)
                ViewState("TextBoxId") = value
            End Set
        End Property

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Input)
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            Dim box As Control = NamingContainer.FindControl(TextBoxId)
            Dim boxId As String = If(box Is Nothing, TextBoxId, box.ClientID)
            writer.AddAttribute(HtmlTextWriterAttribute.Type, "date")
            If TypeOf box Is ITextControl Then
                Dim d As Date
                If Date.TryParse(DirectCast(box, ITextControl).Text, d) Then writer.AddAttribute(HtmlTextWriterAttribute.Value, d.ToString("yyyy-MM-dd"))
            End If
            writer.AddAttribute("onchange", "var b=document.getElementById('" & boxId & "');if(b)b.value=this.value;")
            If CssClass = "" Then CssClass = "calendar"
            MyBase.AddAttributesToRender(writer)
        End Sub
    End Class
End Namespace
