Imports System.Web.UI

Namespace SiteControls
    ''' <summary>
    ''' Markup helper for grid templates: a link to a detail page whose query is one
    ''' <c>Id=URLEncodeDecode.Encode("sessionid=..&amp;Key=value&amp;...")</c>, as the code-behind of
    ''' other pages builds its links. Address is the page; Fields lists the values taken from the bound
    ''' row ("DeviceId", or "Code=EmployeeCode" for key Code from field EmployeeCode); Fixed adds
    ''' constant pairs ("IsLegal=1"). Dates are written as yyyy-MM-dd HH:mm:ss. It keeps no view
    ''' state: the grid makes its template cells afresh on each request.
    ''' </summary>
    Public Class EncodedLink
        Inherits Control

        Public Property Address As String = ""
        Public Property Fields As String = ""
        Public Property Fixed As String = ""
        Public Property Text As String = ""
        Public Property Target As String = ""
        Private NavigateUrl As String = ""

        Public Sub New()
            EnableViewState = False
        End Sub

        Protected Overrides Sub LoadViewState(savedState As Object)
        End Sub

        Protected Overrides Sub OnDataBinding(e As EventArgs)
            MyBase.OnDataBinding(e)
            Dim item As Object = DataBinder.GetDataItem(NamingContainer)
            Dim query As String = "sessionid=" & Page.Session.SessionID
            For Each spec As String In Fields.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
                Dim parts As String() = spec.Split("="c)
                Dim key As String = parts(0).Trim()
                Dim field As String = parts(parts.Length - 1).Trim()
                Dim value As Object = If(item Is Nothing, Nothing, DataBinder.Eval(item, field))
                Dim text As String = If(TypeOf value Is Date, CDate(value).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture), Convert.ToString(value))
                query &= "&" & key & "=" & text
            Next
            If Fixed <> "" Then query &= "&" & Fixed
            NavigateUrl = Address & "?Id=" & eBioServerLibrary.Utilities.URLEncodeDecode.Encode(query)
        End Sub

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Href, NavigateUrl)
            If Target <> "" Then writer.AddAttribute(HtmlTextWriterAttribute.Target, Target)
            writer.RenderBeginTag(HtmlTextWriterTag.A)
            writer.WriteEncodedText(Text)
            writer.RenderEndTag()
        End Sub
    End Class
End Namespace
