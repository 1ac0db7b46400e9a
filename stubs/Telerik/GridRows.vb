' Stand-in for Telerik UI for WinForms (Telerik.WinControls.UI): the grid's rows and cells
' (GridViewRowInfo, GridViewDataRowInfo, the header and summary row infos, cells with Value and
' Style), the summary items (GridViewSummaryItem, GridViewSummaryRowItem) and their collections.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Telerik.WinControls.UI

    Public Enum GridAggregateFunction
        None = 0
        Count = 1
        Sum = 2
        Avg = 3
        Min = 4
        Max = 5
        First = 6
        Last = 7
    End Enum

    ''' <summary>Per-cell look set by the program (Cells(i).Style.BackColor ...).</summary>
    Public Class GridViewCellStyle
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property CustomizeFill As Boolean
        Public Property DrawFill As Boolean = True
        Public Property GradientStyle As GradientStyles = GradientStyles.Solid
    End Class

    ''' <summary>One cell: the value of a row in a column. Bound rows read and write their data item.</summary>
    Public Class GridViewCellInfo
        Private ReadOnly _row As GridViewRowInfo
        Private ReadOnly _column As GridViewDataColumn

        Friend Sub New(row As GridViewRowInfo, column As GridViewDataColumn)
            _row = row
            _column = column
        End Sub

        Public ReadOnly Property RowInfo As GridViewRowInfo
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property ColumnInfo As GridViewDataColumn
            Get
                Return _column
            End Get
        End Property

        Public Property Value As Object
            Get
                Return _row.GetValue(_column)
            End Get
            Set(value As Object)
                _row.SetValue(_column, value)
            End Set
        End Property

        Public ReadOnly Property Style As GridViewCellStyle
            Get
                Return _row.StyleOf(_column)
            End Get
        End Property

        Public ReadOnly Property IsSelected As Boolean
            Get
                Return _row.IsSelected
            End Get
        End Property
    End Class

    Public Class GridViewCellInfoCollection
        Implements IEnumerable(Of GridViewCellInfo)

        Private ReadOnly _row As GridViewRowInfo

        Friend Sub New(row As GridViewRowInfo)
            _row = row
        End Sub

        Private ReadOnly Property Columns As GridViewColumnCollection
            Get
                Return _row.ViewTemplate.Columns
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As GridViewCellInfo
            Get
                Return New GridViewCellInfo(_row, Columns(index))
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As GridViewCellInfo
            Get
                Dim c = Columns(name)
                If c Is Nothing Then Return Nothing
                Return New GridViewCellInfo(_row, c)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Columns.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of GridViewCellInfo) Implements IEnumerable(Of GridViewCellInfo).GetEnumerator
            Dim list As New List(Of GridViewCellInfo)
            For Each c In Columns
                list.Add(New GridViewCellInfo(_row, c))
            Next
            Return list.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>A row of the grid. Data rows hold their data item (DataRowView, object) or their own values.</summary>
    Public Class GridViewRowInfo
        Private ReadOnly _template As GridViewTemplate
        Private ReadOnly _cells As GridViewCellInfoCollection
        Private ReadOnly _values As New Dictionary(Of GridViewDataColumn, Object)
        Private _styles As Dictionary(Of GridViewDataColumn, GridViewCellStyle)
        Private _height As Integer = -1
        Friend _selected As Boolean
        Friend ReadOnly DataItem As Object

        Friend Sub New(template As GridViewTemplate, dataItem As Object)
            _template = template
            Me.DataItem = dataItem
            _cells = New GridViewCellInfoCollection(Me)
        End Sub

        Public ReadOnly Property ViewTemplate As GridViewTemplate
            Get
                Return _template
            End Get
        End Property

        Public ReadOnly Property Cells As GridViewCellInfoCollection
            Get
                Return _cells
            End Get
        End Property

        Public ReadOnly Property DataBoundItem As Object
            Get
                Return DataItem
            End Get
        End Property

        ''' <summary>The row's index in the template's Rows (-1 for header and summary rows).</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return _template.Rows.IndexOf(Me)
            End Get
        End Property

        Public Property Height As Integer
            Get
                Return If(_height < 0, 24, _height)
            End Get
            Set(value As Integer)
                If value <> _height Then
                    _height = value
                    If _template.Grid IsNot Nothing Then _template.Grid.OnRowHeightChanged(Me)
                End If
            End Set
        End Property

        Friend ReadOnly Property HasHeight As Boolean
            Get
                Return _height >= 0
            End Get
        End Property

        Public Property IsSelected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                If value <> _selected Then
                    _selected = value
                    If _template.Grid IsNot Nothing Then _template.Grid.OnRowSelectionSet(Me)
                End If
            End Set
        End Property

        Public Property IsCurrent As Boolean
            Get
                Return _template.Grid IsNot Nothing AndAlso _template.Grid.CurrentRow Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso _template.Grid IsNot Nothing Then _template.Grid.CurrentRow = Me
            End Set
        End Property

        Public Property IsVisible As Boolean = True

        ''' <summary>Removes the row from the grid (and its data item from the data source).</summary>
        Public Sub Delete()
            _template.Rows.Remove(Me)
        End Sub

        Friend Overridable Function GetValue(column As GridViewDataColumn) As Object
            Dim v As Object = Nothing
            If _values.TryGetValue(column, v) Then Return v
            If DataItem IsNot Nothing AndAlso column.FieldName <> "" Then
                Dim drv = TryCast(DataItem, DataRowView)
                If drv IsNot Nothing Then
                    Dim tbl = drv.Row.Table
                    Dim ci = tbl.Columns.IndexOf(column.FieldName)
                    If ci >= 0 Then
                        If drv.Row.RowState = DataRowState.Detached OrElse drv.Row.RowState = DataRowState.Deleted Then Return Nothing
                        Return drv.Row(ci)
                    End If
                    Return Nothing
                End If
                Dim dr = TryCast(DataItem, DataRow)
                If dr IsNot Nothing Then
                    If dr.Table.Columns.Contains(column.FieldName) Then Return dr(column.FieldName)
                    Return Nothing
                End If
                Dim p = TypeDescriptor.GetProperties(DataItem).Find(column.FieldName, True)
                If p IsNot Nothing Then Return p.GetValue(DataItem)
            End If
            Return Nothing
        End Function

        Friend Overridable Sub SetValue(column As GridViewDataColumn, value As Object)
            If DataItem IsNot Nothing AndAlso column.FieldName <> "" Then
                Dim drv = TryCast(DataItem, DataRowView)
                Dim dr As DataRow = If(drv IsNot Nothing, drv.Row, TryCast(DataItem, DataRow))
                If dr IsNot Nothing AndAlso dr.Table.Columns.Contains(column.FieldName) Then
                    Dim dc = dr.Table.Columns(column.FieldName)
                    If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso dc.DataType IsNot GetType(String)) Then
                        dr(dc) = DBNull.Value
                    ElseIf dc.DataType Is GetType(Boolean) AndAlso Not TypeOf value Is Boolean Then
                        dr(dc) = GridViewCheckBoxColumn.ToBool(value)
                    Else
                        dr(dc) = value
                    End If
                    _template.OnCellValueChanged(Me, column)
                    Return
                End If
                If dr Is Nothing Then
                    Dim p = TypeDescriptor.GetProperties(DataItem).Find(column.FieldName, True)
                    If p IsNot Nothing AndAlso Not p.IsReadOnly Then
                        p.SetValue(DataItem, value)
                        _template.OnCellValueChanged(Me, column)
                        Return
                    End If
                End If
            End If
            _values(column) = value
            _template.OnCellValueChanged(Me, column)
        End Sub

        Friend Sub SetValueSilently(column As GridViewDataColumn, value As Object)
            _values(column) = value
        End Sub

        Friend Function StyleOf(column As GridViewDataColumn) As GridViewCellStyle
            If _styles Is Nothing Then _styles = New Dictionary(Of GridViewDataColumn, GridViewCellStyle)
            Dim s As GridViewCellStyle = Nothing
            If Not _styles.TryGetValue(column, s) Then
                s = New GridViewCellStyle()
                _styles(column) = s
            End If
            Return s
        End Function

        Friend Function HasStyle(column As GridViewDataColumn) As GridViewCellStyle
            If _styles Is Nothing Then Return Nothing
            Dim s As GridViewCellStyle = Nothing
            _styles.TryGetValue(column, s)
            Return s
        End Function
    End Class

    Public Class GridViewDataRowInfo
        Inherits GridViewRowInfo
        Public Sub New(viewTemplate As GridViewTemplate)
            MyBase.New(viewTemplate, Nothing)
        End Sub
        Friend Sub New(viewTemplate As GridViewTemplate, dataItem As Object)
            MyBase.New(viewTemplate, dataItem)
        End Sub
    End Class

    ''' <summary>The column header row (given to CellClick on a header and to PrintCellFormatting).</summary>
    Public Class GridViewTableHeaderRowInfo
        Inherits GridViewRowInfo
        Friend Sub New(viewTemplate As GridViewTemplate)
            MyBase.New(viewTemplate, Nothing)
        End Sub
        Friend Overrides Function GetValue(column As GridViewDataColumn) As Object
            Return column.HeaderText
        End Function
        Friend Overrides Sub SetValue(column As GridViewDataColumn, value As Object)
            column.HeaderText = Convert.ToString(value)
        End Sub
    End Class

    ''' <summary>A summary row: its cells hold the texts of the summary items computed over the rows.</summary>
    Public Class GridViewSummaryRowInfo
        Inherits GridViewRowInfo
        Private ReadOnly _item As GridViewSummaryRowItem
        Friend Sub New(viewTemplate As GridViewTemplate, item As GridViewSummaryRowItem)
            MyBase.New(viewTemplate, Nothing)
            _item = item
        End Sub
        Public ReadOnly Property SummaryRowItem As GridViewSummaryRowItem
            Get
                Return _item
            End Get
        End Property
        Friend Overrides Function GetValue(column As GridViewDataColumn) As Object
            Return ViewTemplate.SummaryText(_item, column)
        End Function
        Friend Overrides Sub SetValue(column As GridViewDataColumn, value As Object)
        End Sub
    End Class

    ''' <summary>A group header row: the group's key and its rows.</summary>
    Public Class GridViewGroupRowInfo
        Inherits GridViewRowInfo
        Friend ReadOnly Key As String
        Friend ReadOnly GroupRows As New List(Of GridViewRowInfo)
        Friend Sub New(viewTemplate As GridViewTemplate, key As String)
            MyBase.New(viewTemplate, Nothing)
            Me.Key = key
        End Sub
        Public Property IsExpanded As Boolean = True
        Public ReadOnly Property HeaderText As String
            Get
                Return Key & " (" & GroupRows.Count & ")"
            End Get
        End Property
        Friend Overrides Function GetValue(column As GridViewDataColumn) As Object
            Return Nothing
        End Function
        Friend Overrides Sub SetValue(column As GridViewDataColumn, value As Object)
        End Sub
    End Class

    ''' <summary>The rows of a template in data-source order. Add makes an unbound row from values.</summary>
    Public Class GridViewRowCollection
        Implements IEnumerable(Of GridViewRowInfo)

        Private ReadOnly _owner As GridViewTemplate
        Friend ReadOnly List As New List(Of GridViewRowInfo)

        Friend Sub New(owner As GridViewTemplate)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As GridViewRowInfo
            Get
                Return List(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function IndexOf(row As GridViewRowInfo) As Integer
            Return List.IndexOf(row)
        End Function

        Public Function Contains(row As GridViewRowInfo) As Boolean
            Return List.Contains(row)
        End Function

        ''' <summary>Adds a row whose cells take the values in column order.</summary>
        Public Function Add(ParamArray values As Object()) As GridViewRowInfo
            Dim row As GridViewRowInfo
            If _owner.BoundList IsNot Nothing Then
                row = _owner.AddBoundRow(values)
            Else
                row = New GridViewDataRowInfo(_owner)
                If values IsNot Nothing Then
                    For i As Integer = 0 To Math.Min(values.Length, _owner.Columns.Count) - 1
                        row.SetValueSilently(_owner.Columns(i), values(i))
                    Next
                End If
                List.Add(row)
                _owner.OnRowsChanged()
            End If
            Return row
        End Function

        Public Sub Remove(row As GridViewRowInfo)
            If row Is Nothing OrElse Not List.Contains(row) Then Return
            If row.DataItem IsNot Nothing Then
                _owner.RemoveBoundItem(row)
            Else
                List.Remove(row)
                _owner.OnRowsChanged()
            End If
        End Sub

        Public Sub RemoveAt(index As Integer)
            Remove(List(index))
        End Sub

        Public Sub Clear()
            If _owner.BoundList IsNot Nothing Then
                _owner.ClearBound()
            Else
                List.Clear()
                _owner.OnRowsChanged()
            End If
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of GridViewRowInfo) Implements IEnumerable(Of GridViewRowInfo).GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>A read-only list of rows (SelectedRows, ChildRows).</summary>
    Public Class GridViewRowInfoList
        Inherits ReadOnlyCollection(Of GridViewRowInfo)
        Friend Sub New(rows As IList(Of GridViewRowInfo))
            MyBase.New(rows)
        End Sub
    End Class

    ''' <summary>One summary cell: aggregate of a column (Name), shown with FormatString ("{0}").</summary>
    Public Class GridViewSummaryItem
        Public Property Name As String = ""
        Public Property FormatString As String = "{0}"
        Public Property Aggregate As GridAggregateFunction = GridAggregateFunction.None

        Public Sub New()
        End Sub

        Public Sub New(name As String, formatString As String, aggregate As GridAggregateFunction)
            Me.Name = name
            Me.FormatString = formatString
            Me.Aggregate = aggregate
        End Sub

        ''' <summary>The aggregate over the given rows of the named column.</summary>
        Public Overridable Function Evaluate(rows As IEnumerable(Of GridViewRowInfo), column As GridViewDataColumn) As Object
            Dim list = rows.ToList()
            Select Case Aggregate
                Case GridAggregateFunction.Count
                    Return list.Count
                Case GridAggregateFunction.First
                    Return If(list.Count > 0, list(0).GetValue(column), Nothing)
                Case GridAggregateFunction.Last
                    Return If(list.Count > 0, list(list.Count - 1).GetValue(column), Nothing)
            End Select
            Dim nums As New List(Of Decimal)
            For Each r In list
                Dim v = r.GetValue(column)
                If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                Dim d As Decimal
                If Decimal.TryParse(Convert.ToString(v), d) Then nums.Add(d)
            Next
            If nums.Count = 0 Then Return Nothing
            Select Case Aggregate
                Case GridAggregateFunction.Sum : Return nums.Sum()
                Case GridAggregateFunction.Avg : Return nums.Average()
                Case GridAggregateFunction.Min : Return nums.Min()
                Case GridAggregateFunction.Max : Return nums.Max()
            End Select
            Return Nothing
        End Function

        Public Function GetSummaryText(value As Object) As String
            Try
                Return String.Format(If(FormatString = "", "{0}", FormatString), value)
            Catch
                Return Convert.ToString(value)
            End Try
        End Function
    End Class

    ''' <summary>One summary row: its summary items.</summary>
    Public Class GridViewSummaryRowItem
        Inherits Collection(Of GridViewSummaryItem)

        Public Sub New()
        End Sub

        Public Sub New(items As GridViewSummaryItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Public Sub AddRange(ParamArray items As GridViewSummaryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class GridViewSummaryRowItemCollection
        Inherits Collection(Of GridViewSummaryRowItem)

        Private ReadOnly _owner As GridViewTemplate

        Friend Sub New(owner As GridViewTemplate)
            _owner = owner
        End Sub

        Public Sub AddRange(ParamArray newItems As GridViewSummaryRowItem())
            For Each i In newItems
                Items.Add(i)
            Next
            _owner.OnSummariesChanged()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridViewSummaryRowItem)
            MyBase.InsertItem(index, item)
            _owner.OnSummariesChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _owner.OnSummariesChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As GridViewSummaryRowItem)
            MyBase.SetItem(index, item)
            _owner.OnSummariesChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.OnSummariesChanged()
        End Sub
    End Class

End Namespace
