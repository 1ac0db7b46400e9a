' Stand-in for Telerik UI for WinForms (Telerik.WinControls.UI.RadGridView): a Rad control that shows
' its MasterTemplate (columns, bound or unbound rows, sorting, grouping, filtering row, summary rows)
' in a DataGridView in virtual mode, keeps current and selected rows, and raises the grid's events
' (CellClick, CellDoubleClick, RowFormatting, ViewCellFormatting, PrintCellFormatting ...).
Imports System.ComponentModel
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.Localization
Imports Telerik.WinControls.UI.Localization

Namespace Telerik.WinControls.UI

    Public Class RadGridView
        Inherits RadControl

        ''' <summary>The DataGridView that draws the grid. Input is True while it handles the user's mouse or keys,
        ''' so only the user's own selection changes reach the rows (Mono resets the selection on its own).</summary>
        Friend Class GridTable
            Inherits DataGridView
            Friend Input As Boolean
            Public Sub New()
                DoubleBuffered = True
            End Sub
            Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
                Input = True
                MyBase.OnMouseDown(e)
            End Sub
            Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
                Try
                    MyBase.OnMouseUp(e)
                Finally
                    Input = False
                End Try
            End Sub
            Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
                Dim was = Input
                Input = True
                Try
                    MyBase.OnKeyDown(e)
                Finally
                    Input = was
                End Try
            End Sub
            Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
                Dim was = Input
                Input = True
                Try
                    Return MyBase.ProcessDialogKey(keyData)
                Finally
                    Input = was
                End Try
            End Function
        End Class

        ''' <summary>Mono's DataGridView does not lay columns out right to left; the grid does it there.</summary>
        Friend Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
        Private Shared ReadOnly NoImage As New Bitmap(1, 1)

        Private ReadOnly _template As New MasterGridViewTemplate()
        Friend ReadOnly Table As New GridTable()
        Private ReadOnly _groupPanel As New Label()
        Private _display As New List(Of GridViewRowInfo)
        Private _offset As Integer
        Private _currentRow As GridViewRowInfo
        Private _syncing As Boolean
        Private _columnsDirty As Boolean = True
        Private ReadOnly _rowFormats As New Dictionary(Of GridViewRowInfo, GridRowElement)
        Private ReadOnly _images As New Dictionary(Of Object, Image)
        Private ReadOnly _headers As New Dictionary(Of GridViewDataColumn, GridHeaderCellElement)
        Private _printStyle As New GridPrintStyle()

        Public Event CellClick As EventHandler(Of GridViewCellEventArgs)
        Public Event CellDoubleClick As EventHandler(Of GridViewCellEventArgs)
        Public Event RowFormatting As EventHandler(Of RowFormattingEventArgs)
        Public Event ViewCellFormatting As EventHandler(Of CellFormattingEventArgs)
        Public Event PrintCellFormatting As EventHandler(Of PrintCellFormattingEventArgs)

        Public Sub New()
            _template.Grid = Me
            Table.Dock = DockStyle.Fill
            Table.VirtualMode = True
            Table.AllowUserToAddRows = False
            Table.AllowUserToDeleteRows = False
            Table.AllowUserToResizeRows = False
            Table.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Table.MultiSelect = False
            Table.BorderStyle = BorderStyle.None
            Table.RowHeadersWidth = 24
            Table.RowTemplate.Height = 24
            Table.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            Table.ColumnHeadersHeight = 28
            Table.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Table.BackgroundColor = Color.White
            _groupPanel.Dock = DockStyle.Top
            _groupPanel.Height = 28
            _groupPanel.TextAlign = ContentAlignment.MiddleLeft
            _groupPanel.BackColor = Color.FromArgb(234, 242, 252)
            _groupPanel.Padding = New Padding(4, 0, 4, 0)
            Controls.Add(Table)
            Controls.Add(_groupPanel)
            Size = New Size(240, 150)
            AddHandler Table.CellValueNeeded, AddressOf Table_CellValueNeeded
            AddHandler Table.CellValuePushed, AddressOf Table_CellValuePushed
            AddHandler Table.CellFormatting, AddressOf Table_CellFormatting
            AddHandler Table.CellPainting, AddressOf Table_CellPainting
            AddHandler Table.RowPrePaint, AddressOf Table_RowPrePaint
            AddHandler Table.RowPostPaint, AddressOf Table_RowPostPaint
            AddHandler Table.HandleCreated, Sub(s, e) If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf PushCurrentAndSelection))
            AddHandler Table.CellBeginEdit, AddressOf Table_CellBeginEdit
            AddHandler Table.CurrentCellDirtyStateChanged, AddressOf Table_DirtyStateChanged
            AddHandler Table.CurrentCellChanged, AddressOf Table_CurrentCellChanged
            AddHandler Table.SelectionChanged, AddressOf Table_SelectionChanged
            AddHandler Table.ColumnHeaderMouseClick, AddressOf Table_ColumnHeaderMouseClick
            AddHandler Table.CellMouseDoubleClick, AddressOf Table_CellMouseDoubleClick
            AddHandler Table.ColumnWidthChanged, AddressOf Table_ColumnWidthChanged
            AddHandler Table.DataError, Sub(s, e) e.ThrowException = False
            AddHandler Table.MouseDown, AddressOf Table_MouseDown
            AddHandler Table.MouseUp, AddressOf Table_MouseUp
            AddHandler Table.MouseMove, Sub(s, e) OnMouseMove(Translate(e))
            AddHandler Table.Click, Sub(s, e) OnClick(e)
            AddHandler Table.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler Table.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler Table.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler Table.Paint, AddressOf Table_Paint
            AddHandler _groupPanel.MouseUp, AddressOf GroupPanel_MouseUp
            AddHandler LocalizationProvider(Of RadGridLocalizationProvider).CurrentProviderChanged, AddressOf OnProviderChanged
            UpdateGroupPanel()
        End Sub

#Region "Properties"

        Public ReadOnly Property MasterTemplate As MasterGridViewTemplate
            Get
                Return _template
            End Get
        End Property

        Public ReadOnly Property Columns As GridViewColumnCollection
            Get
                Return _template.Columns
            End Get
        End Property

        Public ReadOnly Property Rows As GridViewRowCollection
            Get
                Return _template.Rows
            End Get
        End Property

        Public ReadOnly Property ChildRows As GridViewRowInfoList
            Get
                Return _template.ChildRows
            End Get
        End Property

        Public ReadOnly Property SortDescriptors As SortDescriptorCollection
            Get
                Return _template.SortDescriptors
            End Get
        End Property

        Public ReadOnly Property GroupDescriptors As GroupDescriptorCollection
            Get
                Return _template.GroupDescriptors
            End Get
        End Property

        Public ReadOnly Property SummaryRowsTop As GridViewSummaryRowItemCollection
            Get
                Return _template.SummaryRowsTop
            End Get
        End Property

        Public ReadOnly Property SummaryRowsBottom As GridViewSummaryRowItemCollection
            Get
                Return _template.SummaryRowsBottom
            End Get
        End Property

        <DefaultValue(GetType(Object), Nothing)>
        Public Property DataSource As Object
            Get
                Return _template.DataSource
            End Get
            Set(value As Object)
                _template.DataSource = value
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return _template.ReadOnly
            End Get
            Set(value As Boolean)
                _template.ReadOnly = value
            End Set
        End Property

        Public Property AutoGenerateColumns As Boolean
            Get
                Return _template.AutoGenerateColumns
            End Get
            Set(value As Boolean)
                _template.AutoGenerateColumns = value
            End Set
        End Property

        Public Property AllowAddNewRow As Boolean
            Get
                Return _template.AllowAddNewRow
            End Get
            Set(value As Boolean)
                _template.AllowAddNewRow = value
            End Set
        End Property

        Public Property AllowDeleteRow As Boolean
            Get
                Return _template.AllowDeleteRow
            End Get
            Set(value As Boolean)
                _template.AllowDeleteRow = value
            End Set
        End Property

        Public Property AllowEditRow As Boolean
            Get
                Return _template.AllowEditRow
            End Get
            Set(value As Boolean)
                _template.AllowEditRow = value
            End Set
        End Property

        Public Property ShowRowHeaderColumn As Boolean
            Get
                Return _template.ShowRowHeaderColumn
            End Get
            Set(value As Boolean)
                _template.ShowRowHeaderColumn = value
            End Set
        End Property

        Public Property EnableFiltering As Boolean
            Get
                Return _template.EnableFiltering
            End Get
            Set(value As Boolean)
                _template.EnableFiltering = value
            End Set
        End Property

        Public Property EnableGrouping As Boolean
            Get
                Return _template.EnableGrouping
            End Get
            Set(value As Boolean)
                _template.EnableGrouping = value
                UpdateGroupPanel()
            End Set
        End Property

        Public Property EnableSorting As Boolean
            Get
                Return _template.EnableSorting
            End Get
            Set(value As Boolean)
                _template.EnableSorting = value
            End Set
        End Property

        Public Property MultiSelect As Boolean
            Get
                Return _template.MultiSelect
            End Get
            Set(value As Boolean)
                _template.MultiSelect = value
            End Set
        End Property

        Public Property SelectionMode As GridViewSelectionMode
            Get
                Return _template.SelectionMode
            End Get
            Set(value As GridViewSelectionMode)
                _template.SelectionMode = value
            End Set
        End Property

        Public Property ViewDefinition As Object
            Get
                Return _template.ViewDefinition
            End Get
            Set(value As Object)
                _template.ViewDefinition = value
            End Set
        End Property

        Public Property AutoSizeColumnsMode As GridViewAutoSizeColumnsMode
            Get
                Return _template.AutoSizeColumnsMode
            End Get
            Set(value As GridViewAutoSizeColumnsMode)
                _template.AutoSizeColumnsMode = value
            End Set
        End Property

        Private _showGroupPanel As Boolean = True
        Public Property ShowGroupPanel As Boolean
            Get
                Return _showGroupPanel
            End Get
            Set(value As Boolean)
                _showGroupPanel = value
                UpdateGroupPanel()
            End Set
        End Property

        Public Property PrintStyle As GridPrintStyle
            Get
                Return _printStyle
            End Get
            Set(value As GridPrintStyle)
                _printStyle = If(value, New GridPrintStyle())
            End Set
        End Property

        ''' <summary>The current data row; setting it makes it the only selected row.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CurrentRow As GridViewRowInfo
            Get
                Return _currentRow
            End Get
            Set(value As GridViewRowInfo)
                If value IsNot Nothing AndAlso Not _template.Rows.Contains(value) Then Return
                _currentRow = value
                If value IsNot Nothing AndAlso Not value.IsSelected Then
                    ClearSelectionFlags()
                    value._selected = True
                End If
                PushCurrentAndSelection()
            End Set
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CurrentColumn As GridViewDataColumn
            Get
                If Table.CurrentCell Is Nothing Then Return Nothing
                Return TryCast(Table.Columns(Table.CurrentCell.ColumnIndex).Tag, GridViewDataColumn)
            End Get
            Set(value As GridViewDataColumn)
                If value Is Nothing OrElse Table.CurrentCell Is Nothing Then Return
                For Each c As DataGridViewColumn In Table.Columns
                    If c.Tag Is value Then
                        _syncing = True
                        Try
                            Table.CurrentCell = Table(c.Index, Table.CurrentCell.RowIndex)
                        Finally
                            _syncing = False
                        End Try
                    End If
                Next
            End Set
        End Property

        ''' <summary>The selected data rows in view order.</summary>
        Public ReadOnly Property SelectedRows As GridViewRowInfoList
            Get
                Dim l As New List(Of GridViewRowInfo)
                For Each r In _template.ViewRows()
                    If r.IsSelected Then l.Add(r)
                Next
                Return New GridViewRowInfoList(l)
            End Get
        End Property

        Public Sub BeginUpdate()
            _template.BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            _template.EndUpdate()
        End Sub

        Public Overrides Sub Refresh()
            _template.Refresh()
            MyBase.Refresh()
        End Sub

        Public Overrides Sub BeginInit()
            _template.BeginInit()
        End Sub

        Public Overrides Sub EndInit()
            _template.EndInit()
        End Sub

        Public Sub BestFitColumns()
            For Each c In Columns
                BestFitColumn(c)
            Next
        End Sub

#End Region

#Region "Template notifications"

        Friend Sub OnColumnsChanged()
            _columnsDirty = True
            OnViewChanged()
        End Sub

        Friend Sub OnSettingsChanged()
            Table.RowHeadersVisible = _template.ShowRowHeaderColumn
            Table.MultiSelect = _template.MultiSelect
            Table.SelectionMode = If(_template.SelectionMode = GridViewSelectionMode.CellSelect, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            Table.Invalidate()
        End Sub

        Friend Sub OnDataBound()
            _images.Clear()
            _rowFormats.Clear()
        End Sub

        Friend Sub InvalidateView()
            _rowFormats.Clear()
            Table.Invalidate()
        End Sub

        Friend Sub OnCellValueSet(row As GridViewRowInfo, column As GridViewDataColumn)
            _rowFormats.Remove(row)
            Table.Invalidate()
        End Sub

        Friend Sub OnRowHeightChanged(row As GridViewRowInfo)
            Dim i = _display.IndexOf(row)
            If i < 0 Then Return
            If IsHandleCreated Then
                BeginInvoke(New MethodInvoker(Sub() ApplyRowHeight(row)))
            Else
                ApplyRowHeight(row)
            End If
        End Sub

        Private Sub ApplyRowHeight(row As GridViewRowInfo)
            Dim i = _display.IndexOf(row)
            If i < 0 OrElse i + _offset >= Table.RowCount Then Return
            If Table.Rows(i + _offset).Height <> row.Height Then Table.Rows(i + _offset).Height = Math.Max(row.Height, 4)
        End Sub

        Friend Sub OnRowSelectionSet(row As GridViewRowInfo)
            If Not _template.MultiSelect AndAlso row._selected Then
                For Each r In _template.Rows
                    If r IsNot row Then r._selected = False
                Next
            End If
            PushCurrentAndSelection()
        End Sub

        Private Sub OnProviderChanged(sender As Object, e As EventArgs)
            UpdateGroupPanel()
            Table.Invalidate()
        End Sub

        ''' <summary>Lays the rows out again: view rows, heights, current row and selection.</summary>
        Friend Sub OnViewChanged()
            If _template.Suspended Then Return
            If _columnsDirty Then RebuildColumns()
            _rowFormats.Clear()
            _display = _template.DisplayRows()
            Dim viewRows = _template.ViewRows()
            If _currentRow Is Nothing OrElse Not viewRows.Contains(_currentRow) Then
                ClearSelectionFlags()
                _currentRow = If(viewRows.Count > 0, viewRows(0), Nothing)
                If _currentRow IsNot Nothing Then _currentRow._selected = True
            End If
            ' Many changes in a row (Rows.Add in a loop) lay the table out once, when the messages are next handled.
            If IsHandleCreated Then
                If Not _pending Then
                    _pending = True
                    BeginInvoke(New MethodInvoker(AddressOf UpdateTable))
                End If
            Else
                UpdateTable()
            End If
        End Sub

        Private _pending As Boolean

        ''' <summary>Shows the view's rows in the table: row count, heights, current row and selection.</summary>
        Private Sub UpdateTable()
            _pending = False
            _offset = If(_template.FilterRowShown AndAlso Table.Columns.Count > 0, 1, 0)
            _syncing = True
            Try
                Table.RowCount = 0
                If Table.Columns.Count > 0 Then
                    Table.RowCount = _display.Count + _offset
                    If _offset = 1 Then
                        Table.Rows(0).Frozen = True
                        Table.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(245, 245, 230)
                    End If
                    For i As Integer = 0 To _display.Count - 1
                        If _display(i).HasHeight Then Table.Rows(i + _offset).Height = Math.Max(_display(i).Height, 4)
                    Next
                End If
            Finally
                _syncing = False
            End Try
            PushCurrentAndSelection()
            UpdateGroupPanel()
            Table.Invalidate()
        End Sub

        Private Sub ClearSelectionFlags()
            For Each r In _template.Rows
                r._selected = False
            Next
        End Sub

        ''' <summary>Shows CurrentRow and the rows' IsSelected flags in the table.</summary>
        Private Sub PushCurrentAndSelection()
            If Table.Columns.Count = 0 OrElse _pending Then Return
            _syncing = True
            Try
                Dim firstCol = FirstDisplayedColumn()
                Dim ci = _display.IndexOf(_currentRow)
                If ci >= 0 AndAlso firstCol >= 0 Then
                    Dim col = If(Table.CurrentCell IsNot Nothing, Table.CurrentCell.ColumnIndex, firstCol)
                    If Table.CurrentCell Is Nothing OrElse Table.CurrentCell.RowIndex <> ci + _offset Then
                        Try
                            Table.CurrentCell = Table(col, ci + _offset)
                        Catch ex As InvalidOperationException
                        End Try
                    End If
                ElseIf _currentRow Is Nothing Then
                    Try
                        Table.CurrentCell = Nothing
                    Catch ex As InvalidOperationException
                    End Try
                End If
                Table.ClearSelection()
                For i As Integer = 0 To _display.Count - 1
                    If _display(i)._selected Then
                        If Table.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                            Table.Rows(i + _offset).Selected = True
                        ElseIf Table.CurrentCell IsNot Nothing Then
                            Table(Table.CurrentCell.ColumnIndex, i + _offset).Selected = True
                        End If
                    End If
                Next
            Finally
                _syncing = False
            End Try
        End Sub

        Private Function FirstDisplayedColumn() As Integer
            Dim best As DataGridViewColumn = Nothing
            For Each c As DataGridViewColumn In Table.Columns
                If c.Visible AndAlso (best Is Nothing OrElse c.DisplayIndex < best.DisplayIndex) Then best = c
            Next
            Return If(best Is Nothing, -1, best.Index)
        End Function

        Private Sub RebuildColumns()
            _columnsDirty = False
            _syncing = True
            Try
                Table.RowCount = 0
                Table.Columns.Clear()
                _headers.Clear()
                Dim grouped As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For Each g In _template.GroupFields()
                    grouped.Add(g.PropertyName)
                Next
                Dim fill = _template.AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill
                Dim flip = OnMono AndAlso RightToLeft = RightToLeft.Yes
                Dim ordered = _template.Columns.ToList()
                If flip Then ordered.Reverse()
                For Each c In ordered
                    If Not c.IsVisible Then Continue For
                    If Not _template.ShowGroupedColumns AndAlso (grouped.Contains(c.FieldName) OrElse grouped.Contains(c.Name)) Then Continue For
                    Dim dc As DataGridViewColumn
                    If TypeOf c Is GridViewImageColumn Then
                        Dim ic As New DataGridViewImageColumn()
                        ic.ImageLayout = DataGridViewImageCellLayout.Zoom
                        ic.DefaultCellStyle.NullValue = Nothing
                        dc = ic
                    ElseIf TypeOf c Is GridViewCheckBoxColumn Then
                        dc = New DataGridViewCheckBoxColumn()
                    Else
                        dc = New DataGridViewTextBoxColumn()
                    End If
                    dc.Name = c.Name
                    dc.HeaderText = c.HeaderText
                    dc.Tag = c
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    dc.MinimumWidth = Math.Max(c.MinWidth, 5)
                    dc.Width = Math.Max(c.Width, dc.MinimumWidth)
                    dc.DefaultCellStyle.Alignment = CType(CInt(If(flip, Mirror(c.TextAlignment), c.TextAlignment)), DataGridViewContentAlignment)
                    If flip Then dc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    If c.WrapText Then dc.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    If fill Then
                        dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                        dc.FillWeight = Math.Max(c.Width, 1)
                    End If
                    Dim so = c.SortOrder
                    dc.HeaderCell.SortGlyphDirection = If(so = RadSortOrder.Ascending, SortOrder.Ascending, If(so = RadSortOrder.Descending, SortOrder.Descending, SortOrder.None))
                    Table.Columns.Add(dc)
                Next
            Finally
                _syncing = False
            End Try
            FormatHeaders()
            OnSettingsChanged()
        End Sub

        Private Shared Function Mirror(a As ContentAlignment) As ContentAlignment
            Select Case a
                Case ContentAlignment.TopLeft : Return ContentAlignment.TopRight
                Case ContentAlignment.TopRight : Return ContentAlignment.TopLeft
                Case ContentAlignment.MiddleLeft : Return ContentAlignment.MiddleRight
                Case ContentAlignment.MiddleRight : Return ContentAlignment.MiddleLeft
                Case ContentAlignment.BottomLeft : Return ContentAlignment.BottomRight
                Case ContentAlignment.BottomRight : Return ContentAlignment.BottomLeft
            End Select
            Return a
        End Function

        Protected Overrides Sub OnRightToLeftChanged(e As EventArgs)
            MyBase.OnRightToLeftChanged(e)
            If OnMono Then OnColumnsChanged()
        End Sub

        ''' <summary>Raises ViewCellFormatting for each header cell (sender is the header element) and applies it.</summary>
        Private Sub FormatHeaders()
            Dim tallest = 0
            For Each dc As DataGridViewColumn In Table.Columns
                Dim c = CType(dc.Tag, GridViewDataColumn)
                Dim el As New GridHeaderCellElement(_template.HeaderRow, c)
                el.Text = c.HeaderText
                el.Value = c.HeaderText
                el.TextAlignment = ContentAlignment.MiddleCenter
                RaiseEvent ViewCellFormatting(el, New CellFormattingEventArgs(el))
                _headers(c) = el
                If el.TextOrientation = Orientation.Vertical Then
                    Dim f = If(el.Font, Table.ColumnHeadersDefaultCellStyle.Font)
                    If f Is Nothing Then f = Font
                    tallest = Math.Max(tallest, TextRenderer.MeasureText(el.Text, f).Width + 12)
                End If
            Next
            Table.ColumnHeadersHeight = Math.Max(28, Math.Min(tallest, 400))
        End Sub

        Private Sub UpdateGroupPanel()
            _groupPanel.Visible = _showGroupPanel AndAlso _template.EnableGrouping
            Dim names = _template.GroupFields().Select(Function(s)
                                                           Dim c = _template.FindColumn(s.PropertyName)
                                                           Return If(c IsNot Nothing AndAlso c.HeaderText <> "", c.HeaderText, s.PropertyName)
                                                       End Function).ToList()
            If names.Count = 0 Then
                _groupPanel.Text = RadGridLocalizationProvider.Text(RadGridStringId.GroupingPanelDefaultMessage)
            Else
                _groupPanel.Text = RadGridLocalizationProvider.Text(RadGridStringId.GroupingPanelHeader) & " " & String.Join(" > ", names)
            End If
        End Sub

#End Region

#Region "Table events"

        Private Function RowAt(tableRow As Integer) As GridViewRowInfo
            Dim i = tableRow - _offset
            If i < 0 OrElse i >= _display.Count Then Return Nothing
            Return _display(i)
        End Function

        Private Function ColumnAt(tableColumn As Integer) As GridViewDataColumn
            If tableColumn < 0 OrElse tableColumn >= Table.Columns.Count Then Return Nothing
            Return TryCast(Table.Columns(tableColumn).Tag, GridViewDataColumn)
        End Function

        Private Function IsFilterRow(tableRow As Integer) As Boolean
            Return _offset = 1 AndAlso tableRow = 0
        End Function

        Private Sub Table_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs)
            Dim c = ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            If IsFilterRow(e.RowIndex) Then
                Dim f As GridFilter = Nothing
                If TypeOf c Is GridViewImageColumn OrElse TypeOf c Is GridViewCheckBoxColumn Then
                    e.Value = Nothing
                ElseIf _template.Filters.TryGetValue(c, f) Then
                    e.Value = f.Text
                End If
                Return
            End If
            Dim r = RowAt(e.RowIndex)
            If r Is Nothing OrElse TypeOf r Is GridViewGroupRowInfo OrElse TypeOf r Is GridViewSummaryRowInfo Then
                e.Value = Nothing
                Return
            End If
            Dim v = r.GetValue(c)
            If TypeOf c Is GridViewImageColumn Then
                If v Is Nothing OrElse TypeOf v Is DBNull Then e.Value = NoImage : Return
                Dim img As Image = Nothing
                If Not _images.TryGetValue(v, img) Then
                    img = GridViewImageColumn.ToImage(v)
                    _images(v) = img
                End If
                e.Value = If(img, NoImage)
            ElseIf TypeOf c Is GridViewCheckBoxColumn Then
                e.Value = GridViewCheckBoxColumn.ToBool(v)
            Else
                e.Value = c.FormatValue(v)
            End If
        End Sub

        Private Sub Table_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs)
            Dim c = ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            If IsFilterRow(e.RowIndex) Then
                Dim f As GridFilter = Nothing
                If Not _template.Filters.TryGetValue(c, f) Then
                    f = New GridFilter()
                    _template.Filters(c) = f
                End If
                f.Text = Convert.ToString(e.Value)
                If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf _template.Refresh)) Else _template.Refresh()
                Return
            End If
            Dim r = RowAt(e.RowIndex)
            If r Is Nothing OrElse TypeOf r Is GridViewGroupRowInfo OrElse TypeOf r Is GridViewSummaryRowInfo Then Return
            r.SetValue(c, e.Value)
        End Sub

        Private Sub Table_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            Dim c = ColumnAt(e.ColumnIndex)
            If c Is Nothing Then e.Cancel = True : Return
            If IsFilterRow(e.RowIndex) Then
                e.Cancel = TypeOf c Is GridViewImageColumn OrElse TypeOf c Is GridViewCheckBoxColumn
                Return
            End If
            Dim r = RowAt(e.RowIndex)
            e.Cancel = r Is Nothing OrElse TypeOf r Is GridViewGroupRowInfo OrElse TypeOf r Is GridViewSummaryRowInfo OrElse
                _template.ReadOnly OrElse Not _template.AllowEditRow OrElse c.ReadOnly OrElse TypeOf c Is GridViewImageColumn
        End Sub

        Private Sub Table_DirtyStateChanged(sender As Object, e As EventArgs)
            If Table.IsCurrentCellDirty AndAlso TypeOf Table.CurrentCell Is DataGridViewCheckBoxCell Then
                Table.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        ''' <summary>RowFormatting for a data row, raised once per row until the row changes.</summary>
        Friend Function RowFormat(r As GridViewRowInfo) As GridRowElement
            Dim el As GridRowElement = Nothing
            If _rowFormats.TryGetValue(r, el) Then Return el
            el = New GridDataRowElement(r)
            RaiseEvent RowFormatting(Me, New RowFormattingEventArgs(el))
            _rowFormats(r) = el
            Return el
        End Function

        Private Sub Table_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs)
            Dim r = RowAt(e.RowIndex)
            If r IsNot Nothing AndAlso Not TypeOf r Is GridViewGroupRowInfo AndAlso Not TypeOf r Is GridViewSummaryRowInfo Then
                _rowFormats.Remove(r)
            End If
        End Sub

        Private Sub Table_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If IsFilterRow(e.RowIndex) Then Return
            Dim r = RowAt(e.RowIndex)
            Dim c = ColumnAt(e.ColumnIndex)
            If r Is Nothing OrElse c Is Nothing OrElse TypeOf r Is GridViewGroupRowInfo OrElse TypeOf r Is GridViewSummaryRowInfo Then Return
            If _template.EnableAlternatingRowColor AndAlso (e.RowIndex - _offset) Mod 2 = 1 Then e.CellStyle.BackColor = Color.FromArgb(242, 246, 252)
            Dim rf = RowFormat(r)
            If rf.BackColor <> Color.Empty AndAlso (rf.DrawFill OrElse rf.GetValue(LightVisualElement.DrawFillProperty) Is Nothing) Then e.CellStyle.BackColor = rf.BackColor
            If rf.ForeColor <> Color.Empty Then e.CellStyle.ForeColor = rf.ForeColor
            If rf.Font IsNot Nothing Then e.CellStyle.Font = rf.Font
            Dim st = r.HasStyle(c)
            If st IsNot Nothing Then
                If st.BackColor <> Color.Empty AndAlso (st.CustomizeFill OrElse st.DrawFill) Then e.CellStyle.BackColor = st.BackColor
                If st.ForeColor <> Color.Empty Then e.CellStyle.ForeColor = st.ForeColor
                If st.Font IsNot Nothing Then e.CellStyle.Font = st.Font
            End If
            Dim ce As New GridDataCellElement(r, c)
            ce.Value = r.GetValue(c)
            ce.Text = c.FormatValue(ce.Value)
            ce.TextAlignment = c.TextAlignment
            RaiseEvent ViewCellFormatting(ce, New CellFormattingEventArgs(ce))
            If ce.BackColor <> Color.Empty Then e.CellStyle.BackColor = ce.BackColor
            If ce.ForeColor <> Color.Empty Then e.CellStyle.ForeColor = ce.ForeColor
            If ce.Font IsNot Nothing Then e.CellStyle.Font = ce.Font
            If ce.TextAlignment <> c.TextAlignment Then e.CellStyle.Alignment = CType(CInt(If(OnMono AndAlso RightToLeft = RightToLeft.Yes, Mirror(ce.TextAlignment), ce.TextAlignment)), DataGridViewContentAlignment)
        End Sub

        ''' <summary>Draws group rows, summary rows, turned header captions and the filter row's fixed cells.</summary>
        Private Sub Table_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            If e.ColumnIndex < 0 Then Return
            Dim font = If(Table.DefaultCellStyle.Font, Me.Font)
            If e.RowIndex = -1 Then
                Dim c = ColumnAt(e.ColumnIndex)
                Dim el As GridHeaderCellElement = Nothing
                If c IsNot Nothing AndAlso _headers.TryGetValue(c, el) AndAlso el.TextOrientation = Orientation.Vertical Then
                    e.PaintBackground(e.ClipBounds, False)
                    Dim state = e.Graphics.Save()
                    e.Graphics.TranslateTransform(e.CellBounds.Left + e.CellBounds.Width \ 2, e.CellBounds.Bottom - 4)
                    e.Graphics.RotateTransform(-90)
                    Using b As New SolidBrush(Table.ColumnHeadersDefaultCellStyle.ForeColor)
                        Dim sf As New StringFormat()
                        sf.LineAlignment = StringAlignment.Center
                        e.Graphics.DrawString(el.Text, If(el.Font, font), b, New RectangleF(0, -e.CellBounds.Width / 2.0F, e.CellBounds.Height - 8, e.CellBounds.Width), sf)
                    End Using
                    e.Graphics.Restore(state)
                    e.Handled = True
                End If
                Return
            End If
            If IsFilterRow(e.RowIndex) Then
                Dim c = ColumnAt(e.ColumnIndex)
                If TypeOf c Is GridViewImageColumn OrElse TypeOf c Is GridViewCheckBoxColumn Then
                    e.PaintBackground(e.ClipBounds, False)
                    e.Handled = True
                End If
                Return
            End If
            Dim r = RowAt(e.RowIndex)
            If TypeOf r Is GridViewGroupRowInfo Then
                Dim g = CType(r, GridViewGroupRowInfo)
                Using b As New SolidBrush(Color.FromArgb(225, 232, 243))
                    e.Graphics.FillRectangle(b, e.CellBounds)
                End Using
                e.Graphics.DrawLine(Pens.Silver, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right, e.CellBounds.Bottom - 1)
                e.Handled = True
            ElseIf TypeOf r Is GridViewSummaryRowInfo Then
                Dim c = ColumnAt(e.ColumnIndex)
                Using b As New SolidBrush(Color.FromArgb(240, 240, 232))
                    e.Graphics.FillRectangle(b, e.CellBounds)
                End Using
                e.Graphics.DrawRectangle(Pens.Silver, e.CellBounds.Left, e.CellBounds.Top, e.CellBounds.Width - 1, e.CellBounds.Height - 1)
                Dim text = If(c Is Nothing, "", Convert.ToString(r.GetValue(c)))
                TextRenderer.DrawText(e.Graphics, text, font, e.CellBounds, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                e.Handled = True
            End If
        End Sub

        ''' <summary>A group row's caption spans the row, so it is drawn after its cells.</summary>
        Private Sub Table_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs)
            Dim g = TryCast(RowAt(e.RowIndex), GridViewGroupRowInfo)
            If g Is Nothing Then Return
            Dim font = If(Table.DefaultCellStyle.Font, Me.Font)
            Dim rtl = RightToLeft = RightToLeft.Yes
            Dim rect = New Rectangle(e.RowBounds.Left + 4, e.RowBounds.Top, e.RowBounds.Width - 8, e.RowBounds.Height)
            If Table.RowHeadersVisible Then
                If rtl AndAlso Not OnMono Then rect.Width -= Table.RowHeadersWidth Else rect.X += Table.RowHeadersWidth : rect.Width -= Table.RowHeadersWidth
            End If
            rect.Width = Math.Min(rect.Width, Table.Columns.Cast(Of DataGridViewColumn)().Where(Function(x) x.Visible).Sum(Function(x) x.Width) - 8)
            Dim text = If(g.IsExpanded, "▾ ", "▸ ") & g.HeaderText
            Dim sf As New StringFormat()
            sf.LineAlignment = StringAlignment.Center
            sf.Trimming = StringTrimming.EllipsisCharacter
            sf.FormatFlags = StringFormatFlags.NoWrap Or If(rtl, StringFormatFlags.DirectionRightToLeft, 0)
            Using bold As New Font(font, FontStyle.Bold)
                e.Graphics.DrawString(text, bold, Brushes.Black, rect, sf)
            End Using
        End Sub

        Private Sub Table_Paint(sender As Object, e As PaintEventArgs)
            If _template.ViewRows().Count > 0 OrElse Table.Columns.Count = 0 Then Return
            Dim top = Table.ColumnHeadersHeight + Table.Rows.Cast(Of DataGridViewRow)().Sum(Function(x) x.Height) + 8
            Dim rect As New Rectangle(0, top, Table.ClientSize.Width, 30)
            TextRenderer.DrawText(e.Graphics, RadGridLocalizationProvider.Text(RadGridStringId.NoDataText), Font, rect, Color.Gray,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or If(RightToLeft = RightToLeft.Yes, TextFormatFlags.RightToLeft, TextFormatFlags.Default))
        End Sub

        Private Sub Table_CurrentCellChanged(sender As Object, e As EventArgs)
            If _syncing OrElse Not Table.Input OrElse Table.CurrentCell Is Nothing Then Return
            Dim r = RowAt(Table.CurrentCell.RowIndex)
            If r IsNot Nothing AndAlso Not TypeOf r Is GridViewGroupRowInfo AndAlso Not TypeOf r Is GridViewSummaryRowInfo Then _currentRow = r
        End Sub

        Private Sub Table_SelectionChanged(sender As Object, e As EventArgs)
            If _syncing OrElse Not Table.Input Then Return
            ClearSelectionFlags()
            If Table.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                For Each tr As DataGridViewRow In Table.SelectedRows
                    Dim r = RowAt(tr.Index)
                    If r IsNot Nothing AndAlso _template.Rows.Contains(r) Then r._selected = True
                Next
            Else
                For Each tc As DataGridViewCell In Table.SelectedCells
                    Dim r = RowAt(tc.RowIndex)
                    If r IsNot Nothing AndAlso _template.Rows.Contains(r) Then r._selected = True
                Next
            End If
        End Sub

        Private Sub Table_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs)
            If _syncing Then Return
            Dim c = TryCast(e.Column.Tag, GridViewDataColumn)
            If c IsNot Nothing AndAlso _template.AutoSizeColumnsMode <> GridViewAutoSizeColumnsMode.Fill Then c.SetWidthSilently(e.Column.Width)
        End Sub

        Private Sub Table_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Left Then Return
            Dim c = ColumnAt(e.ColumnIndex)
            If c Is Nothing OrElse Not _template.EnableSorting OrElse Not c.AllowSort Then Return
            Select Case c.SortOrder
                Case RadSortOrder.None : c.Sort(RadSortOrder.Ascending, False)
                Case RadSortOrder.Ascending : c.Sort(RadSortOrder.Descending, False)
                Case Else : c.Sort(RadSortOrder.None, False)
            End Select
            _columnsDirty = True
            OnViewChanged()
        End Sub

        Private _downRow As Integer = -2
        Private _downCol As Integer = -2

        Private Sub Table_MouseDown(sender As Object, e As MouseEventArgs)
            Dim hit = Table.HitTest(e.X, e.Y)
            _downRow = hit.RowIndex
            _downCol = hit.ColumnIndex
            If e.Button = MouseButtons.Right AndAlso hit.Type = DataGridViewHitTestType.Cell Then
                Dim r = RowAt(hit.RowIndex)
                If r IsNot Nothing AndAlso _template.Rows.Contains(r) AndAlso Not r.IsSelected Then CurrentRow = r
            End If
            OnMouseDown(Translate(e))
        End Sub

        ''' <summary>CellClick comes before the control's MouseUp, for any button; a group row click opens or closes it.</summary>
        Private Sub Table_MouseUp(sender As Object, e As MouseEventArgs)
            Dim hit = Table.HitTest(e.X, e.Y)
            If hit.RowIndex = _downRow AndAlso hit.ColumnIndex = _downCol Then
                If hit.Type = DataGridViewHitTestType.Cell AndAlso Not IsFilterRow(hit.RowIndex) Then
                    Dim r = RowAt(hit.RowIndex)
                    If TypeOf r Is GridViewGroupRowInfo AndAlso e.Button = MouseButtons.Left Then
                        Dim g = CType(r, GridViewGroupRowInfo)
                        g.IsExpanded = Not g.IsExpanded
                        BeginInvoke(New MethodInvoker(AddressOf OnViewChanged))
                    End If
                    If r IsNot Nothing Then RaiseEvent CellClick(Me, New GridViewCellEventArgs(r, ColumnAt(hit.ColumnIndex)))
                ElseIf hit.Type = DataGridViewHitTestType.ColumnHeader Then
                    RaiseEvent CellClick(Me, New GridViewCellEventArgs(_template.HeaderRow, ColumnAt(hit.ColumnIndex)))
                End If
                If e.Button = MouseButtons.Right Then
                    If hit.Type = DataGridViewHitTestType.ColumnHeader AndAlso _template.AllowColumnHeaderContextMenu Then
                        ShowHeaderMenu(ColumnAt(hit.ColumnIndex), e.Location)
                    ElseIf hit.Type = DataGridViewHitTestType.Cell AndAlso _template.AllowCellContextMenu AndAlso Not IsFilterRow(hit.RowIndex) Then
                        ShowCellMenu(RowAt(hit.RowIndex), ColumnAt(hit.ColumnIndex), e.Location)
                    ElseIf hit.Type = DataGridViewHitTestType.Cell AndAlso IsFilterRow(hit.RowIndex) Then
                        ShowFilterMenu(ColumnAt(hit.ColumnIndex), e.Location)
                    End If
                End If
            End If
            OnMouseUp(Translate(e))
        End Sub

        Private Sub Table_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.ColumnIndex < 0 OrElse IsFilterRow(e.RowIndex) Then Return
            If e.RowIndex = -1 Then
                RaiseEvent CellDoubleClick(Me, New GridViewCellEventArgs(_template.HeaderRow, ColumnAt(e.ColumnIndex)))
                Return
            End If
            Dim r = RowAt(e.RowIndex)
            If r IsNot Nothing Then RaiseEvent CellDoubleClick(Me, New GridViewCellEventArgs(r, ColumnAt(e.ColumnIndex)))
        End Sub

        Private Function Translate(e As MouseEventArgs) As MouseEventArgs
            Return New MouseEventArgs(e.Button, e.Clicks, e.X + Table.Left, e.Y + Table.Top, e.Delta)
        End Function

#End Region

#Region "Menus"

        Private Function NewMenu() As ContextMenuStrip
            Dim m As New ContextMenuStrip()
            m.RightToLeft = RightToLeft
            Return m
        End Function

        Private Shared Function T(id As String) As String
            Return RadGridLocalizationProvider.Text(id)
        End Function

        Private Sub ShowHeaderMenu(c As GridViewDataColumn, p As Point)
            If c Is Nothing Then Return
            Dim m = NewMenu()
            If _template.EnableSorting AndAlso c.AllowSort Then
                m.Items.Add(T(RadGridStringId.SortAscendingMenuItem), Nothing, Sub() SortBy(c, RadSortOrder.Ascending))
                m.Items.Add(T(RadGridStringId.SortDescendingMenuItem), Nothing, Sub() SortBy(c, RadSortOrder.Descending))
                m.Items.Add(T(RadGridStringId.ClearSortingMenuItem), Nothing, Sub() SortBy(c, RadSortOrder.None))
            End If
            If _template.EnableGrouping AndAlso c.AllowGroup Then
                m.Items.Add(T(RadGridStringId.GroupByThisColumnMenuItem), Nothing, Sub()
                                                                                        _template.GroupDescriptors.Add(c.Key(), ListSortDirection.Ascending)
                                                                                        OnColumnsChanged()
                                                                                    End Sub)
            End If
            m.Items.Add(T(RadGridStringId.HideMenuItem), Nothing, Sub() c.IsVisible = False)
            m.Items.Add(T(RadGridStringId.BestFitMenuItem), Nothing, Sub() BestFitColumn(c))
            m.Show(Table, p)
        End Sub

        Private Sub SortBy(c As GridViewDataColumn, order As RadSortOrder)
            c.Sort(order, False)
            OnColumnsChanged()
        End Sub

        Private Sub ShowCellMenu(r As GridViewRowInfo, c As GridViewDataColumn, p As Point)
            If r Is Nothing OrElse c Is Nothing OrElse Not _template.Rows.Contains(r) Then Return
            Dim m = NewMenu()
            m.Items.Add(T(RadGridStringId.CopyMenuItem), Nothing, Sub()
                                                                      Dim s = c.FormatValue(r.GetValue(c))
                                                                      If s <> "" Then Clipboard.SetText(s)
                                                                  End Sub)
            If Not _template.ReadOnly AndAlso _template.AllowDeleteRow Then
                m.Items.Add(T(RadGridStringId.DeleteRowMenuItem), Nothing, Sub() r.Delete())
            End If
            m.Show(Table, p)
        End Sub

        Private Sub ShowFilterMenu(c As GridViewDataColumn, p As Point)
            If c Is Nothing OrElse TypeOf c Is GridViewImageColumn Then Return
            Dim m = NewMenu()
            Dim f As GridFilter = Nothing
            _template.Filters.TryGetValue(c, f)
            For Each id In {RadGridStringId.FilterFunctionNoFilter, RadGridStringId.FilterFunctionContains, RadGridStringId.FilterFunctionDoesNotContain,
                            RadGridStringId.FilterFunctionStartsWith, RadGridStringId.FilterFunctionEndsWith, RadGridStringId.FilterFunctionEqualTo, RadGridStringId.FilterFunctionNotEqualTo}
                Dim op = id
                Dim item = CType(m.Items.Add(T(op), Nothing, Sub()
                                                                  Dim ff As GridFilter = Nothing
                                                                  If Not _template.Filters.TryGetValue(c, ff) Then ff = New GridFilter() : _template.Filters(c) = ff
                                                                  ff.Op = op
                                                                  If op = RadGridStringId.FilterFunctionNoFilter Then ff.Text = ""
                                                                  _template.Refresh()
                                                              End Sub), ToolStripMenuItem)
                item.Checked = (f IsNot Nothing AndAlso f.Op = op) OrElse (f Is Nothing AndAlso op = RadGridStringId.FilterFunctionContains)
            Next
            m.Show(Table, p)
        End Sub

        Private Sub GroupPanel_MouseUp(sender As Object, e As MouseEventArgs)
            If _template.GroupDescriptors.Count = 0 Then Return
            Dim m = NewMenu()
            For Each g In _template.GroupDescriptors.ToList()
                Dim gd = g
                Dim name = String.Join(", ", gd.GroupNames.Select(Function(s)
                                                                       Dim c = _template.FindColumn(s.PropertyName)
                                                                       Return If(c IsNot Nothing AndAlso c.HeaderText <> "", c.HeaderText, s.PropertyName)
                                                                   End Function))
                m.Items.Add(T(RadGridStringId.UngroupThisColumn) & " " & name, Nothing, Sub()
                                                                                             _template.GroupDescriptors.Remove(gd)
                                                                                             OnColumnsChanged()
                                                                                         End Sub)
            Next
            m.Show(_groupPanel, e.Location)
        End Sub

#End Region

#Region "Sizing, printing helpers"

        ''' <summary>Sets a column's width to fit its header and its values.</summary>
        Friend Sub BestFitColumn(c As GridViewDataColumn)
            Dim f = If(Table.DefaultCellStyle.Font, Font)
            Dim w = TextRenderer.MeasureText(c.HeaderText, f).Width + 16
            Dim n = 0
            For Each r In _template.ViewRows()
                w = Math.Max(w, TextRenderer.MeasureText(c.FormatValue(r.GetValue(c)), f).Width + 12)
                n += 1
                If n > 500 Then Exit For
            Next
            If TypeOf c Is GridViewImageColumn OrElse TypeOf c Is GridViewCheckBoxColumn Then w = Math.Max(w, 40)
            c.Width = w
        End Sub

        ''' <summary>Raises PrintCellFormatting for one printed cell.</summary>
        Friend Sub RaisePrintCellFormatting(e As PrintCellFormattingEventArgs)
            RaiseEvent PrintCellFormatting(Me, e)
        End Sub

        ''' <summary>The rows as printed and exported (summary rows, group rows and data rows, in view order).</summary>
        Friend Function ShownRows() As List(Of GridViewRowInfo)
            Dim list As New List(Of GridViewRowInfo)
            For Each s In _template.SummaryRowsTop
                list.Add(New GridViewSummaryRowInfo(_template, s))
            Next
            Dim fields = _template.GroupFields()
            Dim lastKey As String = Nothing
            For Each r In _template.ViewRows()
                If fields.Count > 0 Then
                    Dim k = _template.GroupKey(r, fields)
                    If k <> lastKey Then
                        Dim g As New GridViewGroupRowInfo(_template, k)
                        g.GroupRows.AddRange(_template.ViewRows().Where(Function(x) _template.GroupKey(x, fields) = k))
                        list.Add(g)
                        lastKey = k
                    End If
                End If
                list.Add(r)
            Next
            For Each s In _template.SummaryRowsBottom
                list.Add(New GridViewSummaryRowInfo(_template, s))
            Next
            Return list
        End Function

        ''' <summary>The columns that print and export: the visible ones, in order.</summary>
        Friend Function ShownColumns(includeHidden As Boolean) As List(Of GridViewDataColumn)
            Return _template.Columns.Where(Function(c) includeHidden OrElse c.IsVisible).ToList()
        End Function

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            Table.BackgroundColor = BackColor
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            OnViewChanged()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then RemoveHandler LocalizationProvider(Of RadGridLocalizationProvider).CurrentProviderChanged, AddressOf OnProviderChanged
            MyBase.Dispose(disposing)
        End Sub

#End Region

    End Class

End Namespace
