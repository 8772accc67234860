' Stand-in for Obout's Grid (Obout.Grid, a third-party data grid that no package registry serves).
' One plain server control: it keeps the rows of its DataSource in view state and renders them under
' its columns (DataField, HeaderText, Visible, Width, templates), a page at a time when PageSize is
' set. Edit/Delete links (columns with AllowEdit/AllowDelete) and the Add link (AllowAddingRecords)
' post back; the grid then raises InsertCommand, UpdateCommand or DeleteCommand with e.Record holding
' the row's values overlaid by the posted fields, shows e.Record("Error") to the user and raises
' Rebind. Page script can do the same through window['<ClientID>'].executeInsert/executeUpdate/
' executeDelete(record). Row check boxes (AllowRecordSelection) fill SelectedRecords.
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Obout.Grid
    ''' <summary>
    ''' Keeps its own copy of the bound data in view state, so a page calls DataBind once and later
    ''' postbacks page, edit and render from that copy without binding again. On a postback
    ''' LoadPostData rebuilds SelectedRecords from the posted row indexes. RaisePostBackEvent then
    ''' either changes the add, edit or page state that it keeps in view state, or builds a command
    ''' record, raises the matching event and then raises Rebind. OnPreRender clears and recreates
    ''' the template cells for the headers and for the rows on show, storing them under keys such as
    ''' "h2" or "5_2". RenderContents and RenderRow then choose for each cell between Save and
    ''' Cancel links, a text input named from FieldPrefix, a template cell, an Edit or Delete link,
    ''' or the plain value. A message that a handler leaves in record("Error") is written above the
    ''' table and also shown as a browser alert in that same response.
    ''' </summary>
    Public Delegate Sub GridRecordEventHandler(sender As Object, e As GridRecordEventArgs)

    ''' <summary>The record of a command: field name to value, case-insensitive.</summary>
    Public Class GridRecordEventArgs
        Inherits EventArgs

        Public ReadOnly Property Record As Hashtable

        Public Sub New(record As Hashtable)
            Me.Record = record
        End Sub
    End Class

    Public Class Column
        Inherits DataControlField

        Public Property ID As String
        Public Property DataField As String = ""
        Public Property Width As String = ""
        ''' <summary>ID of the GridTemplate that renders this column's cells.</summary>
        Public Property TemplateId As String = ""
        ''' <summary>ID of the GridTemplate that renders this column's header.</summary>
        Public Property HeaderTemplateId As String = ""
        ''' <summary>Cells hold an Edit link (Save/Cancel while editing; Add in the header).</summary>
        Public Property AllowEdit As Boolean
        ''' <summary>Cells hold a Delete link.</summary>
        Public Property AllowDelete As Boolean

        Protected Overrides Function CreateField() As DataControlField
            Return New Column()
        End Function
    End Class

    Public Class ColumnCollection
        Inherits Collection(Of Column)
    End Class

    ''' <summary>A named template; columns point at it with TemplateId or HeaderTemplateId.</summary>
    <ParseChildren(True), PersistChildren(False)>
    Public Class GridTemplate
        Inherits Control

        <PersistenceMode(PersistenceMode.InnerProperty), TemplateContainer(GetType(GridTemplateContainer))>
        Public Property Template As ITemplate
    End Class

    Public Class GridTemplateCollection
        Inherits Collection(Of GridTemplate)
    End Class

    ''' <summary>What a template binds to: Container.DataItem (the row, Nothing in a header),
    ''' Container.Value (the cell's DataField value) and Eval("Field").</summary>
    Public Class GridTemplateContainer
        Inherits Control
        Implements INamingContainer, IDataItemContainer

        Private ReadOnly _item As Object
        Private ReadOnly _index As Integer

        Public Sub New(item As Object, index As Integer, value As String)
            _item = item
            _index = index
            Me.Value = value
        End Sub

        Public ReadOnly Property Value As String

        Public ReadOnly Property DataItem As Object Implements IDataItemContainer.DataItem
            Get
                Return _item
            End Get
        End Property

        Public ReadOnly Property DataItemIndex As Integer Implements IDataItemContainer.DataItemIndex
            Get
                Return _index
            End Get
        End Property

        Public ReadOnly Property DisplayIndex As Integer Implements IDataItemContainer.DisplayIndex
            Get
                Return _index
            End Get
        End Property
    End Class

    <ParseChildren(True), PersistChildren(False)>
    Public Class Grid
        Inherits WebControl
        Implements INamingContainer, IPostBackEventHandler, IPostBackDataHandler

        Private ReadOnly _columns As New ColumnCollection
        Private ReadOnly _templates As New GridTemplateCollection
        Private ReadOnly _cells As New Dictionary(Of String, Control)
        Private _selected As ArrayList
        Private _message As String = ""

        Public Event InsertCommand As GridRecordEventHandler
        Public Event UpdateCommand As GridRecordEventHandler
        Public Event DeleteCommand As GridRecordEventHandler
        Public Event Rebind As EventHandler

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        <PersistenceMode(PersistenceMode.InnerProperty)>
        Public ReadOnly Property Columns As ColumnCollection
            Get
                Return _columns
            End Get
        End Property

        <PersistenceMode(PersistenceMode.InnerProperty)>
        Public ReadOnly Property Templates As GridTemplateCollection
            Get
                Return _templates
            End Get
        End Property

        ''' <summary>A DataTable or DataView, read by DataBind.</summary>
        Public Property DataSource As Object

        ''' <summary>Rows per page; 0 or less shows every row.</summary>
        Public Property PageSize As Integer
            Get
                Return CInt(If(ViewState("PageSize"), 0))
            End Get
            Set(value As Integer)
                ViewState("PageSize") = value
            End Set
        End Property

        Public Property AllowAddingRecords As Boolean
            Get
                Return CBool(If(ViewState("AllowAddingRecords"), False))
            End Get
            Set(value As Boolean)
                ViewState("AllowAddingRecords") = value
            End Set
        End Property

        ''' <summary>Shows a check box on each row; the checked rows make SelectedRecords.</summary>
        Public Property AllowRecordSelection As Boolean
            Get
                Return CBool(If(ViewState("AllowRecordSelection"), False))
            End Get
            Set(value As Boolean)
                ViewState("AllowRecordSelection") = value
            End Set
        End Property

        ''' <summary>The records (Hashtable per row) of every bound row.</summary>
        Public ReadOnly Property Rows As ArrayList
            Get
                Dim list As New ArrayList
                If Data IsNot Nothing Then
                    For Each row As DataRow In Data.Rows
                        list.Add(ToRecord(row))
                    Next
                End If
                Return list
            End Get
        End Property

        ''' <summary>The records of the rows the user checked; Nothing when none.</summary>
        Public Property SelectedRecords As ArrayList
            Get
                Return _selected
            End Get
            Set(value As ArrayList)
                _selected = value
            End Set
        End Property

        Private Property Data As DataTable
            Get
                Return TryCast(ViewState("Data"), DataTable)
            End Get
            Set(value As DataTable)
                ViewState("Data") = value
            End Set
        End Property

        Private Property PageIndex As Integer
            Get
                Return CInt(If(ViewState("PageIndex"), 0))
            End Get
            Set(value As Integer)
                ViewState("PageIndex") = value
            End Set
        End Property

        ''' <summary>Row being edited; -1 for none.</summary>
        Private Property EditIndex As Integer
            Get
                Return CInt(If(ViewState("EditIndex"), -1))
            End Get
            Set(value As Integer)
                ViewState("EditIndex") = value
            End Set
        End Property

        Private Property Adding As Boolean
            Get
                Return CBool(If(ViewState("Adding"), False))
            End Get
            Set(value As Boolean)
                ViewState("Adding") = value
            End Set
        End Property

        Public Overrides Sub DataBind()
            OnDataBinding(EventArgs.Empty)
            Dim table As DataTable
            If TypeOf DataSource Is DataView Then
                table = DirectCast(DataSource, DataView).ToTable()
            ElseIf TypeOf DataSource Is DataTable Then
                table = New DataView(DirectCast(DataSource, DataTable)).ToTable()
            ElseIf DataSource Is Nothing Then
                table = New DataTable()
            Else
                ' This stub binds only a DataTable or a DataView and throws for any other source,
                ' unlike Obout's Grid, which also binds other sources such as a DataSet.
                Throw New NotSupportedException("Grid.DataSource takes a DataTable or a DataView.")
            End If
            Data = table
            If PageSize > 0 AndAlso PageIndex * PageSize >= table.Rows.Count Then PageIndex = 0
        End Sub

        Private Function ToRecord(row As DataRow) As Hashtable
            Dim h As New Hashtable(StringComparer.OrdinalIgnoreCase)
            For Each col As DataColumn In row.Table.Columns
                h(col.ColumnName) = If(row.IsNull(col), "", row(col))
            Next
            Return h
        End Function

        Private ReadOnly Property FieldPrefix As String
            Get
                Return UniqueID & "$f$"
            End Get
        End Property

        Private ReadOnly Property SelectName As String
            Get
                Return UniqueID & "$sel"
            End Get
        End Property

        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim checked As String() = postCollection.GetValues(SelectName)
            _selected = Nothing
            If checked IsNot Nothing AndAlso Data IsNot Nothing Then
                _selected = New ArrayList
                For Each s As String In checked
                    Dim i As Integer
                    If Integer.TryParse(s, i) AndAlso i >= 0 AndAlso i < Data.Rows.Count Then _selected.Add(ToRecord(Data.Rows(i)))
                Next
            End If
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub

        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            Dim parts As String() = eventArgument.Split(":"c)
            Dim index As Integer = -1
            If parts.Length > 1 Then index = Integer.Parse(parts(1))
            Select Case parts(0)
                Case "add"
                    Adding = True
                    EditIndex = -1
                Case "edit"
                    EditIndex = index
                    Adding = False
                Case "cancel"
                    EditIndex = -1
                    Adding = False
                Case "page"
                    PageIndex = index
                Case "insert", "update", "delete"
                    Dim record As New Hashtable(StringComparer.OrdinalIgnoreCase)
                    If index >= 0 AndAlso Data IsNot Nothing AndAlso index < Data.Rows.Count Then record = ToRecord(Data.Rows(index))
                    Dim form As NameValueCollection = Page.Request.Form
                    For Each key As String In form.AllKeys
                        If key IsNot Nothing AndAlso key.StartsWith(FieldPrefix, StringComparison.Ordinal) Then record(key.Substring(FieldPrefix.Length)) = form(key)
                    Next
                    Dim e As New GridRecordEventArgs(record)
                    Select Case parts(0)
                        Case "insert" : RaiseEvent InsertCommand(Me, e)
                        Case "update" : RaiseEvent UpdateCommand(Me, e)
                        Case Else : RaiseEvent DeleteCommand(Me, e)
                    End Select
                    _message = Convert.ToString(record("Error"))
                    EditIndex = -1
                    Adding = False
                    RaiseEvent Rebind(Me, EventArgs.Empty)
            End Select
        End Sub

        Private Function FindTemplate(id As String) As GridTemplate
            If String.IsNullOrEmpty(id) Then Return Nothing
            For Each t As GridTemplate In _templates
                If String.Equals(t.ID, id, StringComparison.OrdinalIgnoreCase) Then Return t
            Next
            Throw New InvalidOperationException("Grid '" & ID & "' has no template '" & id & "'.")
        End Function

        Private Function PageRows() As IEnumerable(Of Integer)
            Dim count As Integer = If(Data Is Nothing, 0, Data.Rows.Count)
            If PageSize <= 0 Then Return Enumerable.Range(0, count)
            Dim first As Integer = PageIndex * PageSize
            Return Enumerable.Range(first, Math.Max(0, Math.Min(PageSize, count - first)))
        End Function

        ''' <summary>Makes the template cells of the rows on show, bound to their rows.</summary>
        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Page.RegisterRequiresPostBack(Me)
            Page.ClientScript.GetPostBackEventReference(Me, "")
            Controls.Clear()
            _cells.Clear()
            If Data Is Nothing Then Return
            Dim view As New DataView(Data)
            For c As Integer = 0 To _columns.Count - 1
                Dim col As Column = _columns(c)
                Dim header As GridTemplate = FindTemplate(col.HeaderTemplateId)
                If header IsNot Nothing Then AddCell("h" & c, header, Nothing, -1, col.HeaderText)
                Dim tpl As GridTemplate = FindTemplate(col.TemplateId)
                If tpl Is Nothing Then Continue For
                For Each r As Integer In PageRows()
                    Dim value As String = If(col.DataField <> "" AndAlso Data.Columns.Contains(col.DataField), Convert.ToString(Data.Rows(r)(col.DataField)), "")
                    AddCell(r & "_" & c, tpl, view(r), r, value)
                Next
            Next
            If _message <> "" Then
                Page.ClientScript.RegisterStartupScript(Me.GetType(), UniqueID & "msg", "alert('" & HttpUtility.JavaScriptStringEncode(_message) & "');", True)
            End If
        End Sub

        Private Sub AddCell(key As String, tpl As GridTemplate, item As Object, index As Integer, value As String)
            Dim cell As New GridTemplateContainer(item, index, value)
            cell.EnableViewState = False
            If tpl.Template IsNot Nothing Then tpl.Template.InstantiateIn(cell)
            Controls.Add(cell)
            cell.DataBind()
            _cells(key) = cell
        End Sub

        Private Sub Link(writer As HtmlTextWriter, text As String, argument As String, Optional confirm As String = "")
            Page.ClientScript.RegisterForEventValidation(UniqueID, argument)
            Dim script As String = Page.ClientScript.GetPostBackEventReference(Me, argument)
            If confirm <> "" Then script = "if(confirm('" & HttpUtility.JavaScriptStringEncode(confirm) & "'))" & script
            writer.AddAttribute(HtmlTextWriterAttribute.Href, "#")
            writer.AddAttribute(HtmlTextWriterAttribute.Onclick, script & ";return false;")
            writer.RenderBeginTag(HtmlTextWriterTag.A)
            writer.WriteEncodedText(text)
            writer.RenderEndTag()
            writer.Write(" ")
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            If CssClass = "" Then CssClass = "grid"
            MyBase.AddAttributesToRender(writer)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim visible As List(Of Integer) = Enumerable.Range(0, _columns.Count).Where(Function(c) _columns(c).Visible).ToList()
            If _message <> "" Then
                writer.AddAttribute("class", "grid-message")
                writer.AddAttribute("role", "alert")
                writer.RenderBeginTag(HtmlTextWriterTag.Div)
                writer.WriteEncodedText(_message)
                writer.RenderEndTag()
            End If
            writer.RenderBeginTag(HtmlTextWriterTag.Table)
            writer.RenderBeginTag(HtmlTextWriterTag.Thead)
            writer.RenderBeginTag(HtmlTextWriterTag.Tr)
            If AllowRecordSelection Then
                writer.RenderBeginTag(HtmlTextWriterTag.Th)
                writer.RenderEndTag()
            End If
            For Each c As Integer In visible
                Dim col As Column = _columns(c)
                If col.Width <> "" Then writer.AddStyleAttribute(HtmlTextWriterStyle.Width, If(IsNumeric(col.Width), col.Width & "px", col.Width))
                writer.RenderBeginTag(HtmlTextWriterTag.Th)
                If _cells.ContainsKey("h" & c) Then
                    _cells("h" & c).RenderControl(writer)
                ElseIf col.AllowEdit AndAlso AllowAddingRecords Then
                    writer.WriteEncodedText(col.HeaderText & " ")
                    Link(writer, "Add", "add")
                Else
                    ' In this stub a header is only text or a template and never sorts, unlike
                    ' Obout's Grid, where clicking a column header sorts the rows by default.
                    writer.WriteEncodedText(col.HeaderText)
                End If
                writer.RenderEndTag()
            Next
            writer.RenderEndTag()
            writer.RenderEndTag()
            writer.RenderBeginTag(HtmlTextWriterTag.Tbody)
            If Adding Then RenderRow(writer, visible, -1)
            For Each r As Integer In PageRows()
                RenderRow(writer, visible, r)
            Next
            writer.RenderEndTag()
            writer.RenderEndTag()
            RenderPager(writer)
            RenderClientApi(writer)
        End Sub

        ''' <summary>One row; r = -1 is the new row being added.</summary>
        Private Sub RenderRow(writer As HtmlTextWriter, visible As List(Of Integer), r As Integer)
            Dim editing As Boolean = (r = -1) OrElse r = EditIndex
            writer.RenderBeginTag(HtmlTextWriterTag.Tr)
            If AllowRecordSelection Then
                writer.RenderBeginTag(HtmlTextWriterTag.Td)
                If r >= 0 Then
                    writer.AddAttribute(HtmlTextWriterAttribute.Type, "checkbox")
                    writer.AddAttribute(HtmlTextWriterAttribute.Name, SelectName)
                    writer.AddAttribute(HtmlTextWriterAttribute.Value, r.ToString())
                    If IsSelected(r) Then writer.AddAttribute(HtmlTextWriterAttribute.Checked, "checked")
                    writer.RenderBeginTag(HtmlTextWriterTag.Input)
                    writer.RenderEndTag()
                End If
                writer.RenderEndTag()
            End If
            For Each c As Integer In visible
                Dim col As Column = _columns(c)
                writer.RenderBeginTag(HtmlTextWriterTag.Td)
                Dim key As String = r & "_" & c
                If editing AndAlso col.AllowEdit Then
                    Link(writer, "Save", If(r = -1, "insert", "update:" & r))
                    Link(writer, "Cancel", "cancel")
                ElseIf editing AndAlso col.DataField <> "" AndAlso col.TemplateId = "" Then
                    writer.AddAttribute(HtmlTextWriterAttribute.Type, "text")
                    writer.AddAttribute(HtmlTextWriterAttribute.Name, FieldPrefix & col.DataField)
                    writer.AddAttribute(HtmlTextWriterAttribute.Value, If(r = -1, "", CellText(r, col)))
                    writer.RenderBeginTag(HtmlTextWriterTag.Input)
                    writer.RenderEndTag()
                ElseIf _cells.ContainsKey(key) Then
                    _cells(key).RenderControl(writer)
                ElseIf r >= 0 AndAlso col.AllowEdit Then
                    Link(writer, "Edit", "edit:" & r)
                ElseIf r >= 0 AndAlso col.AllowDelete Then
                    Link(writer, "Delete", "delete:" & r, "Delete this record?")
                ElseIf r >= 0 Then
                    writer.WriteEncodedText(CellText(r, col))
                End If
                writer.RenderEndTag()
            Next
            writer.RenderEndTag()
        End Sub

        Private Function CellText(r As Integer, col As Column) As String
            If col.DataField = "" OrElse Not Data.Columns.Contains(col.DataField) Then Return ""
            Return Convert.ToString(Data.Rows(r)(col.DataField))
        End Function

        Private Function IsSelected(r As Integer) As Boolean
            If _selected Is Nothing Then Return False
            Dim rec As Hashtable = ToRecord(Data.Rows(r))
            For Each h As Hashtable In _selected
                If rec.Keys.Cast(Of String)().All(Function(k) Object.Equals(rec(k), h(k))) Then Return True
            Next
            Return False
        End Function

        Private Sub RenderPager(writer As HtmlTextWriter)
            If PageSize <= 0 OrElse Data Is Nothing OrElse Data.Rows.Count <= PageSize Then Return
            writer.AddAttribute("class", "grid-pager")
            writer.RenderBeginTag(HtmlTextWriterTag.Div)
            Dim pages As Integer = (Data.Rows.Count + PageSize - 1) \ PageSize
            For p As Integer = 0 To pages - 1
                If p = PageIndex Then
                    writer.RenderBeginTag(HtmlTextWriterTag.B)
                    writer.Write((p + 1).ToString())
                    writer.RenderEndTag()
                    writer.Write(" ")
                Else
                    Link(writer, (p + 1).ToString(), "page:" & p)
                End If
            Next
            writer.RenderEndTag()
        End Sub

        ''' <summary>window['ClientID'].executeInsert/executeUpdate/executeDelete(record) post the
        ''' record's fields and raise the matching command.</summary>
        Private Sub RenderClientApi(writer As HtmlTextWriter)
            For Each a As String In {"insert", "update", "delete"}
                Page.ClientScript.RegisterForEventValidation(UniqueID, a)
            Next
            ' In this stub every command is a full page postback through __doPostBack, unlike
            ' Obout's Grid, which by default sends its commands by callback without reloading the
            ' page.
            writer.Write("<script type=""text/javascript"">(function(){" &
                "function run(cmd,rec){var f=document.forms[0];rec=rec||{};for(var k in rec){var i=document.createElement('input');" &
                "i.type='hidden';i.name='" & FieldPrefix & "'+k;i.value=rec[k]==null?'':rec[k];f.appendChild(i);}" &
                "__doPostBack('" & UniqueID & "',cmd);}" &
                "window['" & ClientID & "']={executeInsert:function(r){run('insert',r);},executeUpdate:function(r){run('update',r);}," &
                "executeDelete:function(r){run('delete',r);}};})();</script>")
        End Sub
    End Class
End Namespace
