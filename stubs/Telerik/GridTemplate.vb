' Stand-in for Telerik UI for WinForms (Telerik.WinControls.UI): the grid's template
' (GridViewTemplate / MasterGridViewTemplate) that binds the DataSource to the columns, keeps the
' rows, and works out the view: filtered, grouped and sorted rows plus summary rows.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports Telerik.WinControls.Data

Namespace Telerik.WinControls.UI

    Public Enum GridViewSelectionMode
        FullRowSelect = 0
        CellSelect = 1
    End Enum

    ''' <summary>The view kind a designer assigns; the stand-in shows every grid as a table.</summary>
    Public Class TableViewDefinition
    End Class

    ''' <summary>A filter typed into the filtering row: the operator id and the text.</summary>
    Friend Class GridFilter
        Public Op As String = Localization.RadGridStringId.FilterFunctionContains
        Public Text As String = ""
    End Class

    Public Class GridViewTemplate
        Implements ISupportInitialize

        Private ReadOnly _columns As GridViewColumnCollection
        Private ReadOnly _rows As GridViewRowCollection
        Private ReadOnly _sorts As New SortDescriptorCollection()
        Private ReadOnly _groups As New GroupDescriptorCollection()
        Private ReadOnly _top As GridViewSummaryRowItemCollection
        Private ReadOnly _bottom As GridViewSummaryRowItemCollection
        Private _dataSource As Object
        Private _update As Integer
        Private _init As Integer
        Private _view As List(Of GridViewRowInfo)
        Private _groupRows As New Dictionary(Of String, GridViewGroupRowInfo)
        Friend Grid As RadGridView
        Friend BoundList As IList
        Friend ReadOnly Filters As New Dictionary(Of GridViewDataColumn, GridFilter)
        Friend ReadOnly HeaderRow As GridViewTableHeaderRowInfo

        Public Sub New()
            _columns = New GridViewColumnCollection(Me)
            _rows = New GridViewRowCollection(Me)
            _top = New GridViewSummaryRowItemCollection(Me)
            _bottom = New GridViewSummaryRowItemCollection(Me)
            HeaderRow = New GridViewTableHeaderRowInfo(Me)
            AddHandler _sorts.CollectionChanged, Sub(s, e) OnColumnsChanged()
            AddHandler _groups.CollectionChanged, Sub(s, e) OnColumnsChanged()
        End Sub

        Public ReadOnly Property Columns As GridViewColumnCollection
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property Rows As GridViewRowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property SortDescriptors As SortDescriptorCollection
            Get
                Return _sorts
            End Get
        End Property

        Public ReadOnly Property GroupDescriptors As GroupDescriptorCollection
            Get
                Return _groups
            End Get
        End Property

        Public ReadOnly Property SummaryRowsTop As GridViewSummaryRowItemCollection
            Get
                Return _top
            End Get
        End Property

        Public ReadOnly Property SummaryRowsBottom As GridViewSummaryRowItemCollection
            Get
                Return _bottom
            End Get
        End Property

        Public Property AllowAddNewRow As Boolean = True
        Public Property AllowDeleteRow As Boolean = True
        Public Property AllowEditRow As Boolean = True
        Public Property AllowCellContextMenu As Boolean = True
        Public Property AllowColumnHeaderContextMenu As Boolean = True
        Public Property AllowDragToGroup As Boolean = True
        Public Property AllowColumnResize As Boolean = True
        Public Property ShowGroupedColumns As Boolean
        Public Property EnableAlternatingRowColor As Boolean
        Public Property ViewDefinition As Object
        Public Property AutoExpandGroups As Boolean = True

        Private _autoSize As GridViewAutoSizeColumnsMode
        Public Property AutoSizeColumnsMode As GridViewAutoSizeColumnsMode
            Get
                Return _autoSize
            End Get
            Set(value As GridViewAutoSizeColumnsMode)
                _autoSize = value
                OnColumnsChanged()
            End Set
        End Property

        Private _showRowHeader As Boolean = True
        Public Property ShowRowHeaderColumn As Boolean
            Get
                Return _showRowHeader
            End Get
            Set(value As Boolean)
                _showRowHeader = value
                OnSettingsChanged()
            End Set
        End Property

        Private _filtering As Boolean
        Public Property EnableFiltering As Boolean
            Get
                Return _filtering
            End Get
            Set(value As Boolean)
                _filtering = value
                If Not value Then Filters.Clear()
                OnViewChanged()
            End Set
        End Property

        Private _showFilterRow As Boolean = True
        Public Property ShowFilteringRow As Boolean
            Get
                Return _showFilterRow
            End Get
            Set(value As Boolean)
                _showFilterRow = value
                OnViewChanged()
            End Set
        End Property

        Private _multi As Boolean
        Public Property MultiSelect As Boolean
            Get
                Return _multi
            End Get
            Set(value As Boolean)
                _multi = value
                OnSettingsChanged()
            End Set
        End Property

        Private _selMode As GridViewSelectionMode
        Public Property SelectionMode As GridViewSelectionMode
            Get
                Return _selMode
            End Get
            Set(value As GridViewSelectionMode)
                _selMode = value
                OnSettingsChanged()
            End Set
        End Property

        Private _readOnly As Boolean
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                OnSettingsChanged()
            End Set
        End Property

        Public Property EnableSorting As Boolean = True
        Public Property EnableGrouping As Boolean = True
        Public Property AutoGenerateColumns As Boolean = True

        ''' <summary>Whether the filtering row shows (EnableFiltering and ShowFilteringRow).</summary>
        Friend ReadOnly Property FilterRowShown As Boolean
            Get
                Return _filtering AndAlso _showFilterRow
            End Get
        End Property

        ''' <summary>The data the rows come from: a DataTable, DataView, DataSet, list or Nothing.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                Bind(value)
            End Set
        End Property

        Public Sub BeginUpdate()
            _update += 1
        End Sub

        Public Sub EndUpdate()
            EndUpdate(True)
        End Sub

        Public Sub EndUpdate(notify As Boolean)
            If _update > 0 Then _update -= 1
            If _update = 0 AndAlso notify Then OnViewChanged()
        End Sub

        Public Sub Refresh()
            OnViewChanged()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _init > 0 Then _init -= 1
            If _init = 0 Then OnViewChanged()
        End Sub

        Friend ReadOnly Property Suspended As Boolean
            Get
                Return _update > 0 OrElse _init > 0
            End Get
        End Property

        ''' <summary>The rows that pass the filters, in view order (grouped, then sorted).</summary>
        Public ReadOnly Property ChildRows As GridViewRowInfoList
            Get
                Return New GridViewRowInfoList(ViewRows())
            End Get
        End Property

#Region "Binding"

        Private Sub Bind(value As Object)
            Dim bl = TryCast(BoundList, IBindingList)
            If bl IsNot Nothing Then RemoveHandler bl.ListChanged, AddressOf OnListChanged
            _dataSource = value
            BoundList = Nothing
            Dim list As IList = Nothing
            If TypeOf value Is DataTable Then
                list = CType(value, DataTable).DefaultView
            ElseIf TypeOf value Is DataSet Then
                If CType(value, DataSet).Tables.Count > 0 Then list = CType(value, DataSet).Tables(0).DefaultView
            ElseIf TypeOf value Is IListSource Then
                list = CType(value, IListSource).GetList()
            ElseIf TypeOf value Is IList Then
                list = CType(value, IList)
            ElseIf value IsNot Nothing AndAlso Not TypeOf value Is String AndAlso TypeOf value Is IEnumerable Then
                Dim l As New ArrayList()
                For Each o In CType(value, IEnumerable)
                    l.Add(o)
                Next
                list = l
            End If
            BoundList = list
            _rows.List.Clear()
            Filters.Clear()
            If list Is Nothing Then
                For i As Integer = _columns.Count - 1 To 0 Step -1
                    If _columns(i).IsAutoGenerated Then _columns.RemoveAt(i)
                Next
            End If
            If list IsNot Nothing Then
                If AutoGenerateColumns Then GenerateColumns(list)
                bl = TryCast(list, IBindingList)
                If bl IsNot Nothing Then AddHandler bl.ListChanged, AddressOf OnListChanged
                RebuildBoundRows()
            End If
            If Grid IsNot Nothing Then Grid.OnDataBound()
            OnViewChanged()
        End Sub

        Private Sub GenerateColumns(list As IList)
            Dim props As PropertyDescriptorCollection = Nothing
            If TypeOf list Is ITypedList Then
                props = CType(list, ITypedList).GetItemProperties(Nothing)
            ElseIf list.Count > 0 AndAlso list(0) IsNot Nothing Then
                props = TypeDescriptor.GetProperties(list(0))
            End If
            If props Is Nothing Then Return
            For i As Integer = _columns.Count - 1 To 0 Step -1
                If _columns(i).IsAutoGenerated Then _columns.RemoveAt(i)
            Next
            For Each p As PropertyDescriptor In props
                Dim exists = False
                For Each c In _columns
                    If String.Equals(c.FieldName, p.Name, StringComparison.OrdinalIgnoreCase) Then exists = True : Exit For
                Next
                If exists Then Continue For
                Dim t = p.PropertyType
                Dim col As GridViewDataColumn
                If t Is GetType(Byte()) OrElse GetType(Image).IsAssignableFrom(t) Then
                    col = New GridViewImageColumn(p.Name, p.Name)
                ElseIf t Is GetType(Boolean) Then
                    col = New GridViewCheckBoxColumn(p.Name, p.Name)
                ElseIf t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Byte) Then
                    col = New GridViewDecimalColumn(p.Name, p.Name)
                Else
                    col = New GridViewTextBoxColumn(p.Name, p.Name)
                End If
                col.DataType = t
                col.IsAutoGenerated = True
                _columns.Add(col)
            Next
        End Sub

        ''' <summary>Makes one row per item of the bound list, keeping the row objects of items already shown.</summary>
        Private Sub RebuildBoundRows()
            Dim old As New Dictionary(Of Object, GridViewRowInfo)
            For Each r In _rows.List
                If r.DataItem IsNot Nothing Then old(KeyOf(r.DataItem)) = r
            Next
            _rows.List.Clear()
            If BoundList Is Nothing Then Return
            For Each item In BoundList
                Dim r As GridViewRowInfo = Nothing
                If Not old.TryGetValue(KeyOf(item), r) Then r = New GridViewDataRowInfo(Me, item)
                _rows.List.Add(r)
            Next
        End Sub

        Private Shared Function KeyOf(item As Object) As Object
            Dim drv = TryCast(item, DataRowView)
            If drv IsNot Nothing Then Return drv.Row
            Return item
        End Function

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then
                If Grid IsNot Nothing Then Grid.InvalidateView()
                Return
            End If
            If e.ListChangedType = ListChangedType.PropertyDescriptorAdded OrElse e.ListChangedType = ListChangedType.PropertyDescriptorDeleted OrElse e.ListChangedType = ListChangedType.PropertyDescriptorChanged Then
                If AutoGenerateColumns Then GenerateColumns(BoundList)
            End If
            RebuildBoundRows()
            OnViewChanged()
        End Sub

        Friend Function AddBoundRow(values As Object()) As GridViewRowInfo
            Dim dv = TryCast(BoundList, DataView)
            Dim item As Object
            If dv IsNot Nothing Then
                Dim drv = dv.AddNew()
                For i As Integer = 0 To Math.Min(If(values Is Nothing, 0, values.Length), _columns.Count) - 1
                    Dim f = _columns(i).FieldName
                    If f <> "" AndAlso dv.Table.Columns.Contains(f) Then drv(f) = If(values(i), DBNull.Value)
                Next
                drv.EndEdit()
                item = drv
            Else
                item = If(values IsNot Nothing AndAlso values.Length > 0, values(0), Nothing)
                BoundList.Add(item)
            End If
            If Not TypeOf BoundList Is IBindingList Then RebuildBoundRows() : OnViewChanged()
            For Each r In _rows.List
                If Object.Equals(KeyOf(r.DataItem), KeyOf(item)) Then Return r
            Next
            Return Nothing
        End Function

        Friend Sub RemoveBoundItem(row As GridViewRowInfo)
            Dim drv = TryCast(row.DataItem, DataRowView)
            If drv IsNot Nothing Then
                drv.Delete()
            ElseIf BoundList IsNot Nothing AndAlso BoundList.Contains(row.DataItem) Then
                BoundList.Remove(row.DataItem)
            End If
            If BoundList Is Nothing OrElse Not TypeOf BoundList Is IBindingList Then
                _rows.List.Remove(row)
                OnRowsChanged()
            End If
        End Sub

        Friend Sub ClearBound()
            BeginUpdate()
            For Each r In _rows.List.ToList()
                RemoveBoundItem(r)
            Next
            _rows.List.Clear()
            EndUpdate()
        End Sub

#End Region

#Region "View"

        Friend Sub OnColumnsChanged()
            _view = Nothing
            If Grid IsNot Nothing AndAlso Not Suspended Then Grid.OnColumnsChanged()
        End Sub

        Friend Sub OnRowsChanged()
            OnViewChanged()
        End Sub

        Friend Sub OnSummariesChanged()
            OnViewChanged()
        End Sub

        Friend Sub OnSettingsChanged()
            If Grid IsNot Nothing AndAlso Not Suspended Then Grid.OnSettingsChanged()
        End Sub

        Friend Sub OnViewChanged()
            _view = Nothing
            If Grid IsNot Nothing AndAlso Not Suspended Then Grid.OnViewChanged()
        End Sub

        Friend Sub OnCellValueChanged(row As GridViewRowInfo, column As GridViewDataColumn)
            If Grid IsNot Nothing Then Grid.OnCellValueSet(row, column)
        End Sub

        ''' <summary>The column a descriptor or summary name refers to (by FieldName, then by Name).</summary>
        Friend Function FindColumn(name As String) As GridViewDataColumn
            For Each c In _columns
                If String.Equals(c.FieldName, name, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return _columns(name)
        End Function

        Friend Function ValueOf(row As GridViewRowInfo, name As String) As Object
            Dim c = FindColumn(name)
            If c IsNot Nothing Then Return row.GetValue(c)
            Return row.GetValue(New GridViewTextBoxColumn(name, name))
        End Function

        ''' <summary>Orders two cell values: empty first, numbers as numbers, then as text.</summary>
        Friend Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim an = a Is Nothing OrElse TypeOf a Is DBNull
            Dim bn = b Is Nothing OrElse TypeOf b Is DBNull
            If an OrElse bn Then Return If(an, 0, 1) - If(bn, 0, 1)
            If TypeOf a Is Byte() OrElse TypeOf b Is Byte() Then
                Return If(TryCast(a, Byte()) Is Nothing, 0, CType(a, Byte()).Length).CompareTo(If(TryCast(b, Byte()) Is Nothing, 0, CType(b, Byte()).Length))
            End If
            If IsNumber(a) AndAlso IsNumber(b) Then Return Convert.ToDouble(a).CompareTo(Convert.ToDouble(b))
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return CType(a, IComparable).CompareTo(b)
            Return String.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCulture)
        End Function

        Private Shared Function IsNumber(o As Object) As Boolean
            Select Case Type.GetTypeCode(o.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        Private Function PassesFilters(row As GridViewRowInfo) As Boolean
            If Not FilterRowShown Then Return True
            For Each kv In Filters
                Dim f = kv.Value
                If f.Text = "" OrElse f.Op = Localization.RadGridStringId.FilterFunctionNoFilter Then Continue For
                Dim text = kv.Key.FormatValue(row.GetValue(kv.Key))
                If TypeOf kv.Key Is GridViewCheckBoxColumn Then text = GridViewCheckBoxColumn.ToBool(row.GetValue(kv.Key)).ToString()
                Dim ok As Boolean
                Select Case f.Op
                    Case Localization.RadGridStringId.FilterFunctionDoesNotContain : ok = text.IndexOf(f.Text, StringComparison.CurrentCultureIgnoreCase) < 0
                    Case Localization.RadGridStringId.FilterFunctionStartsWith : ok = text.StartsWith(f.Text, StringComparison.CurrentCultureIgnoreCase)
                    Case Localization.RadGridStringId.FilterFunctionEndsWith : ok = text.EndsWith(f.Text, StringComparison.CurrentCultureIgnoreCase)
                    Case Localization.RadGridStringId.FilterFunctionEqualTo : ok = String.Equals(text, f.Text, StringComparison.CurrentCultureIgnoreCase)
                    Case Localization.RadGridStringId.FilterFunctionNotEqualTo : ok = Not String.Equals(text, f.Text, StringComparison.CurrentCultureIgnoreCase)
                    Case Else : ok = text.IndexOf(f.Text, StringComparison.CurrentCultureIgnoreCase) >= 0
                End Select
                If Not ok Then Return False
            Next
            Return True
        End Function

        ''' <summary>The group fields, in order.</summary>
        Friend Function GroupFields() As List(Of SortDescriptor)
            Dim l As New List(Of SortDescriptor)
            If Not EnableGrouping Then Return l
            For Each g In _groups
                For Each s In g.GroupNames
                    l.Add(s)
                Next
            Next
            Return l
        End Function

        ''' <summary>The filtered rows, ordered by the group fields and then the sort descriptors (stable).</summary>
        Friend Function ViewRows() As List(Of GridViewRowInfo)
            If _view IsNot Nothing Then Return _view
            Dim rows = _rows.List.Where(Function(r) r.IsVisible AndAlso PassesFilters(r)).ToList()
            Dim keys As New List(Of SortDescriptor)(GroupFields())
            keys.AddRange(_sorts)
            If keys.Count > 0 Then
                Dim pos As New Dictionary(Of GridViewRowInfo, Integer)
                For i As Integer = 0 To rows.Count - 1
                    pos(rows(i)) = i
                Next
                rows.Sort(Function(x, y)
                              For Each k In keys
                                  Dim c = CompareValues(ValueOf(x, k.PropertyName), ValueOf(y, k.PropertyName))
                                  If c <> 0 Then Return If(k.Direction = ListSortDirection.Descending, -c, c)
                              Next
                              Return pos(x).CompareTo(pos(y))
                          End Function)
            End If
            _view = rows
            Return rows
        End Function

        ''' <summary>The text of a group key for a row.</summary>
        Friend Function GroupKey(row As GridViewRowInfo, fields As List(Of SortDescriptor)) As String
            Dim parts As New List(Of String)
            For Each f In fields
                Dim c = FindColumn(f.PropertyName)
                Dim v = ValueOf(row, f.PropertyName)
                Dim caption = If(c IsNot Nothing AndAlso c.HeaderText <> "", c.HeaderText, f.PropertyName)
                Dim text = If(c IsNot Nothing, c.FormatValue(v), If(v Is Nothing OrElse TypeOf v Is DBNull, "", Convert.ToString(v)))
                parts.Add(caption & ": " & text)
            Next
            Return String.Join(" ; ", parts)
        End Function

        ''' <summary>The rows as shown: summary rows on top, group rows with their rows, summary rows at the bottom.</summary>
        Friend Function DisplayRows() As List(Of GridViewRowInfo)
            Dim list As New List(Of GridViewRowInfo)
            For Each s In _top
                list.Add(New GridViewSummaryRowInfo(Me, s))
            Next
            Dim rows = ViewRows()
            Dim fields = GroupFields()
            If fields.Count = 0 Then
                list.AddRange(rows)
            Else
                Dim groups As New Dictionary(Of String, GridViewGroupRowInfo)
                Dim current As GridViewGroupRowInfo = Nothing
                Dim ordered As New List(Of GridViewGroupRowInfo)
                For Each r In rows
                    Dim k = GroupKey(r, fields)
                    If Not groups.TryGetValue(k, current) Then
                        current = New GridViewGroupRowInfo(Me, k)
                        Dim old As GridViewGroupRowInfo = Nothing
                        If _groupRows.TryGetValue(k, old) Then current.IsExpanded = old.IsExpanded Else current.IsExpanded = AutoExpandGroups
                        groups(k) = current
                        ordered.Add(current)
                    End If
                    current.GroupRows.Add(r)
                Next
                _groupRows = groups
                For Each g In ordered
                    list.Add(g)
                    If g.IsExpanded Then list.AddRange(g.GroupRows)
                Next
            End If
            For Each s In _bottom
                list.Add(New GridViewSummaryRowInfo(Me, s))
            Next
            Return list
        End Function

        ''' <summary>The column a summary item is shown in: its own, or the first visible one.</summary>
        Friend Function SummaryColumn(item As GridViewSummaryItem) As GridViewDataColumn
            Dim c = _columns(item.Name)
            If c Is Nothing Then c = FindColumn(item.Name)
            If c IsNot Nothing AndAlso c.IsVisible Then Return c
            Return _columns.FirstOrDefault(Function(x) x.IsVisible)
        End Function

        ''' <summary>The text of a summary row in one column: its items computed over the view's rows.</summary>
        Friend Function SummaryText(rowItem As GridViewSummaryRowItem, column As GridViewDataColumn) As String
            Dim parts As New List(Of String)
            For Each item In rowItem
                If SummaryColumn(item) IsNot column Then Continue For
                Dim c = FindColumn(item.Name)
                If c Is Nothing Then c = New GridViewTextBoxColumn(item.Name, item.Name)
                parts.Add(item.GetSummaryText(item.Evaluate(ViewRows(), c)))
            Next
            Return String.Join(" ", parts)
        End Function

#End Region

    End Class

    Public Class MasterGridViewTemplate
        Inherits GridViewTemplate

        Public Sub New()
        End Sub

        Private ReadOnly _templates As New Collection(Of GridViewTemplate)
        Public ReadOnly Property Templates As Collection(Of GridViewTemplate)
            Get
                Return _templates
            End Get
        End Property
    End Class

End Namespace
