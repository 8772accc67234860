' Stand-in for Microsoft Report Viewer for Web Forms (Microsoft.Reporting.WebForms, whose package
' no registry here serves). The report renderer is not rebuilt and no .rdlc file is read: the viewer
' shows the report's parameters and then each data source's rows as plain HTML tables. Cell text is
' written as HTML (report fields carry markup such as <b> labels); image bytes and base64 image
' parameters (the Logo) are shown as images.
Imports System.Collections.ObjectModel
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Microsoft.Reporting.WebForms
    ''' <summary>
    ''' Imitates the Report Viewer types the pages use: LocalReport collects parameters and data
    ''' sources, and ReportViewer reads them back in RenderContents, so both must be filled before
    ''' the page renders.
    ''' </summary>
    Public Enum ProcessingMode
        Local
        Remote
    End Enum

    Public Enum PageCountMode
        Estimate
        Actual
    End Enum

    Public Class ReportParameter
        ''' <summary>
        ''' Name and Value are Friend fields in this stub; the real ReportParameter exposes public
        ''' Name and Values properties, with Values holding several strings.
        ''' </summary>
        Friend ReadOnly Name As String
        Friend ReadOnly Value As String

        Public Sub New(name As String, value As String)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String = ""
        ''' <summary>A DataTable (typed or not) or a DataView.</summary>
        Public Property Value As Object
    End Class

    Public Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)
    End Class

    Public Class LocalReport
        Friend ReadOnly Given As New List(Of ReportParameter)

        Public Property ReportPath As String = ""
        Public ReadOnly Property DataSources As New ReportDataSourceCollection

        ''' <summary>Sets the given parameters; a name given again replaces its earlier value.</summary>
        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            ' Any name is accepted in this stub; the real SetParameters throws for a parameter
            ' that the report definition does not declare.
            For Each p As ReportParameter In parameters
                Given.RemoveAll(Function(q) String.Equals(q.Name, p.Name, StringComparison.OrdinalIgnoreCase))
                Given.Add(p)
            Next
        End Sub
    End Class

    Public Class ReportViewer
        Inherits WebControl

        ''' <summary>
        ''' Both modes are stored but never read in this stub; the real viewer renders its
        ''' ServerReport in Remote mode.
        ''' </summary>
        Public Property ProcessingMode As ProcessingMode = ProcessingMode.Local
        Public Property PageCountMode As PageCountMode = PageCountMode.Estimate
        Public ReadOnly Property LocalReport As New LocalReport

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            If CssClass = "" Then CssClass = "reportviewer"
            MyBase.AddAttributesToRender(writer)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim report As LocalReport = LocalReport
            If report.Given.Count = 0 AndAlso report.DataSources.Count = 0 Then Return
            writer.AddAttribute("class", "report-parameters")
            writer.AddAttribute("data-report", report.ReportPath)
            writer.RenderBeginTag(HtmlTextWriterTag.Table)
            For Each p As ReportParameter In report.Given
                writer.RenderBeginTag(HtmlTextWriterTag.Tr)
                writer.RenderBeginTag(HtmlTextWriterTag.Th)
                writer.WriteEncodedText(p.Name)
                writer.RenderEndTag()
                writer.RenderBeginTag(HtmlTextWriterTag.Td)
                Dim image As String = ImageUrl(p.Value)
                If image IsNot Nothing Then
                    writer.Write("<img src=""" & image & """ alt="""" />")
                Else
                    writer.WriteEncodedText(If(p.Value, ""))
                End If
                writer.RenderEndTag()
                writer.RenderEndTag()
            Next
            writer.RenderEndTag()
            For Each ds As ReportDataSource In report.DataSources
                Dim table As DataTable = If(TypeOf ds.Value Is DataView, DirectCast(ds.Value, DataView).ToTable(), TryCast(ds.Value, DataTable))
                If table Is Nothing Then Continue For
                writer.AddAttribute("class", "report-data")
                writer.AddAttribute("data-source", ds.Name)
                writer.RenderBeginTag(HtmlTextWriterTag.Table)
                writer.RenderBeginTag(HtmlTextWriterTag.Caption)
                writer.WriteEncodedText(ds.Name)
                writer.RenderEndTag()
                writer.RenderBeginTag(HtmlTextWriterTag.Tr)
                For Each col As DataColumn In table.Columns
                    writer.RenderBeginTag(HtmlTextWriterTag.Th)
                    writer.WriteEncodedText(col.ColumnName)
                    writer.RenderEndTag()
                Next
                writer.RenderEndTag()
                For Each row As DataRow In table.Rows
                    writer.RenderBeginTag(HtmlTextWriterTag.Tr)
                    For Each col As DataColumn In table.Columns
                        writer.RenderBeginTag(HtmlTextWriterTag.Td)
                        Dim bytes As Byte() = TryCast(row(col), Byte())
                        If bytes IsNot Nothing Then
                            Dim image As String = ImageUrl(Convert.ToBase64String(bytes))
                            If image IsNot Nothing Then writer.Write("<img src=""" & image & """ alt="""" />")
                        ElseIf Not row.IsNull(col) Then
                            writer.Write(Convert.ToString(row(col)))
                        End If
                        writer.RenderEndTag()
                    Next
                    writer.RenderEndTag()
                Next
                writer.RenderEndTag()
            Next
        End Sub

        ''' <summary>A data: URL when the text is base64 of a GIF, PNG, JPEG or BMP image; else Nothing.</summary>
        Private Shared Function ImageUrl(text As String) As String
            If String.IsNullOrEmpty(text) OrElse text.Length < 16 Then Return Nothing
            Dim bytes As Byte()
            Try
                bytes = Convert.FromBase64String(text)
            Catch ex As FormatException
                Return Nothing
            End Try
            Dim type As String = Nothing
            If bytes.Length > 3 AndAlso bytes(0) = &H47 AndAlso bytes(1) = &H49 AndAlso bytes(2) = &H46 Then type = "gif"
            If bytes.Length > 3 AndAlso bytes(0) = &H89 AndAlso bytes(1) = &H50 AndAlso bytes(2) = &H4E Then type = "png"
            If bytes.Length > 3 AndAlso bytes(0) = &HFF AndAlso bytes(1) = &HD8 Then type = "jpeg"
            If bytes.Length > 3 AndAlso bytes(0) = &H42 AndAlso bytes(1) = &H4D Then type = "bmp"
            If type Is Nothing Then Return Nothing
            Return "data:image/" & type & ";base64," & text
        End Function
    End Class
End Namespace
