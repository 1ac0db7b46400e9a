' Stand-in for Telerik UI for WinForms: RadDropDownList (items, data binding, selection) on top of a
' System.Windows.Forms.ComboBox, with RadListDataItem and PositionChangedEventArgs.
Imports System.ComponentModel
Imports Telerik.WinControls

Namespace Telerik.WinControls.UI.Data
    Public Class PositionChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Position As Integer
        Public Sub New(position As Integer)
            Me.Position = position
        End Sub
    End Class

    Public Delegate Sub PositionChangedEventHandler(sender As Object, e As PositionChangedEventArgs)
End Namespace

Namespace Telerik.WinControls.UI

    ''' <summary>One entry of a drop-down list: its text, value and (when bound) the row it came from.</summary>
    Public Class RadListDataItem
        Inherits VisualElement

        Private _value As Object
        Private _hasValue As Boolean
        Friend Owner As RadDropDownList

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public Sub New(text As String, value As Object)
            Me.Text = text
            Me.Value = value
        End Sub

        Public Property DataBoundItem As Object
        Public Property TextWrap As Boolean
        Public Property Text As String = ""
        Public Property Image As Image

        ''' <summary>The ValueMember field of the bound row; else the value set; else the text.</summary>
        Public Property Value As Object
            Get
                If DataBoundItem IsNot Nothing Then
                    Dim vm = If(Owner Is Nothing, "", Owner.ValueMember)
                    If String.IsNullOrEmpty(vm) Then Return DataBoundItem
                    Return RadDropDownList.FieldOf(DataBoundItem, vm)
                End If
                If _hasValue Then Return _value
                Return Text
            End Get
            Set(value As Object)
                _value = value
                _hasValue = True
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedItem Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedItem = Me
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.Items.IndexOf(Me))
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class RadListDataItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RadListDataItem)

        Private ReadOnly _owner As RadDropDownList

        Friend Sub New(owner As RadDropDownList)
            _owner = owner
        End Sub

        Public Overloads Sub Add(text As String)
            Add(New RadListDataItem(text))
        End Sub

        Public Sub AddRange(items As IEnumerable(Of RadListDataItem))
            For Each it In items
                Add(it)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RadListDataItem)
            If Not _owner.Rebuilding AndAlso _owner.DataSource IsNot Nothing Then
                Throw New InvalidOperationException("Items can not be added while the list is bound to a DataSource.")
            End If
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.ItemsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _owner.ItemsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each it In Me
                it.Owner = Nothing
            Next
            MyBase.ClearItems()
            _owner.ItemsChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As RadListDataItem)
            item.Owner = _owner
            MyBase.SetItem(index, item)
            _owner.ItemsChanged()
        End Sub
    End Class

    ''' <summary>The element tree child the designers reach with GetChildAt(0).</summary>
    Public Class RadDropDownListElement
        Inherits VisualElement
        Private ReadOnly _owner As RadDropDownList
        Friend Sub New(owner As RadDropDownList)
            _owner = owner
        End Sub

        Public Property DropDownStyle As RadDropDownStyle
            Get
                Return _owner.DropDownStyle
            End Get
            Set(value As RadDropDownStyle)
                _owner.DropDownStyle = value
            End Set
        End Property
    End Class

    ''' <summary>A drop-down list: own list of RadListDataItem shown in a ComboBox; a DataSource
    ''' (DataTable, DataView, IList) fills the items, DisplayMember gives their text and ValueMember
    ''' their value.</summary>
    Public Class RadDropDownList
        Inherits RadControl

        Private ReadOnly _combo As New ComboBox()
        Private ReadOnly _items As RadListDataItemCollection
        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""
        Private _selectedIndex As Integer = -1
        Private _style As RadDropDownStyle = RadDropDownStyle.DropDown
        Private _sync As Integer
        Friend Rebuilding As Boolean

        Public Event SelectedIndexChanged As Telerik.WinControls.UI.Data.PositionChangedEventHandler

        Public Sub New()
            _items = New RadListDataItemCollection(Me)
            RootElement.Children.Add(New RadDropDownListElement(Me))
            _combo.Dock = DockStyle.Fill
            _combo.DropDownStyle = ComboBoxStyle.DropDown
            _combo.IntegralHeight = False
            Controls.Add(_combo)
            Height = _combo.PreferredHeight
            AddHandler _combo.SelectedIndexChanged, AddressOf Combo_SelectedIndexChanged
            AddHandler _combo.TextChanged, Sub() If _sync = 0 Then OnTextChanged(EventArgs.Empty)
            AddHandler _combo.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler _combo.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler _combo.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler _combo.Click, Sub(s, e) OnClick(e)
            AddHandler _combo.Enter, Sub(s, e) OnEnter(e)
            AddHandler _combo.Leave, Sub(s, e) OnLeave(e)
        End Sub

        Friend Shared Function FieldOf(row As Object, member As String) As Object
            If row Is Nothing Then Return Nothing
            If String.IsNullOrEmpty(member) Then Return row
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then Return drv(member)
            Dim dr = TryCast(row, DataRow)
            If dr IsNot Nothing Then Return dr(member)
            Dim pd = TypeDescriptor.GetProperties(row).Find(member, True)
            If pd IsNot Nothing Then Return pd.GetValue(row)
            Return row
        End Function

        Friend ReadOnly Property ComboBox As ComboBox
            Get
                Return _combo
            End Get
        End Property

        Public ReadOnly Property Items As RadListDataItemCollection
            Get
                Return _items
            End Get
        End Property

        Public Property DropDownStyle As RadDropDownStyle
            Get
                Return _style
            End Get
            Set(value As RadDropDownStyle)
                _style = value
                _combo.DropDownStyle = If(value = RadDropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
                SyncCombo()
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Rebind()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "")
                If _dataSource IsNot Nothing Then RefreshTexts()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "")
            End Set
        End Property

        Private Function BoundRows() As IEnumerable
            Dim ds = _dataSource
            If TypeOf ds Is DataSet Then
                Dim set1 = CType(ds, DataSet)
                If set1.Tables.Count = 0 Then Return New Object() {}
                ds = set1.Tables(0)
            End If
            If TypeOf ds Is IListSource Then Return CType(ds, IListSource).GetList()
            If TypeOf ds Is IEnumerable AndAlso Not TypeOf ds Is String Then Return CType(ds, IEnumerable)
            Return New Object() {}
        End Function

        ''' <summary>Refills the items from a new DataSource; the first item is selected (as a
        ''' currency manager does) and SelectedIndexChanged tells the new item.</summary>
        Private Sub Rebind()
            Dim old = _selectedIndex
            Rebuilding = True
            Try
                _items.Clear()
                If _dataSource IsNot Nothing Then
                    For Each row In BoundRows()
                        Dim d = FieldOf(row, _displayMember)
                        Dim it As New RadListDataItem(If(d Is Nothing OrElse IsDBNull(d), "", d.ToString()))
                        it.DataBoundItem = row
                        _items.Add(it)
                    Next
                End If
            Finally
                Rebuilding = False
            End Try
            _selectedIndex = If(_items.Count > 0, 0, -1)
            SyncCombo()
            If _selectedIndex <> -1 OrElse old <> -1 Then RaiseSelected()
        End Sub

        ''' <summary>A new DisplayMember gives the bound items their new text; the selection stays
        ''' and no event is raised (the values follow ValueMember as they are read).</summary>
        Private Sub RefreshTexts()
            For Each it In _items
                If it.DataBoundItem Is Nothing Then Continue For
                Dim d = FieldOf(it.DataBoundItem, _displayMember)
                it.Text = If(d Is Nothing OrElse IsDBNull(d), "", d.ToString())
            Next
            SyncCombo()
        End Sub

        Friend Sub ItemsChanged()
            If Rebuilding Then Return
            If _selectedIndex >= _items.Count Then _selectedIndex = -1
            SyncCombo()
        End Sub

        Private Sub SyncCombo()
            _sync += 1
            Try
                _combo.BeginUpdate()
                _combo.Items.Clear()
                For Each it In _items
                    _combo.Items.Add(it.Text)
                Next
                _combo.EndUpdate()
                If _selectedIndex >= 0 AndAlso _selectedIndex < _combo.Items.Count Then
                    _combo.SelectedIndex = _selectedIndex
                Else
                    _combo.SelectedIndex = -1
                    If _style = RadDropDownStyle.DropDownList Then _combo.Text = ""
                End If
            Finally
                _sync -= 1
            End Try
        End Sub

        Private Sub Combo_SelectedIndexChanged(sender As Object, e As EventArgs)
            If _sync > 0 Then Return
            If _combo.SelectedIndex = -1 Then Return
            If _combo.SelectedIndex <> _selectedIndex Then
                _selectedIndex = _combo.SelectedIndex
                RaiseSelected()
            End If
        End Sub

        Private Sub RaiseSelected()
            RaiseEvent SelectedIndexChanged(Me, New Telerik.WinControls.UI.Data.PositionChangedEventArgs(_selectedIndex))
            OnTextChanged(EventArgs.Empty)
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return _selectedIndex
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= _items.Count Then value = -1
                If value = _selectedIndex Then Return
                _selectedIndex = value
                _sync += 1
                Try
                    _combo.SelectedIndex = value
                    If value = -1 AndAlso _style = RadDropDownStyle.DropDownList Then _combo.Text = ""
                Finally
                    _sync -= 1
                End Try
                RaiseSelected()
            End Set
        End Property

        Public Property SelectedItem As RadListDataItem
            Get
                If _selectedIndex < 0 OrElse _selectedIndex >= _items.Count Then Return Nothing
                Return _items(_selectedIndex)
            End Get
            Set(value As RadListDataItem)
                SelectedIndex = If(value Is Nothing, -1, _items.IndexOf(value))
            End Set
        End Property

        Public Property SelectedValue As Object
            Get
                Dim it = SelectedItem
                Return If(it Is Nothing, Nothing, it.Value)
            End Get
            Set(value As Object)
                For i = 0 To _items.Count - 1
                    If Object.Equals(_items(i).Value, value) OrElse (value IsNot Nothing AndAlso _items(i).Value IsNot Nothing AndAlso _items(i).Value.ToString() = value.ToString()) Then
                        SelectedIndex = i
                        Return
                    End If
                Next
                SelectedIndex = -1
            End Set
        End Property

        ''' <summary>The selected item's text (or what was typed); setting it selects the item of that text.</summary>
        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                If _combo Is Nothing Then Return MyBase.Text
                If _style = RadDropDownStyle.DropDownList Then
                    Dim it = SelectedItem
                    Return If(it Is Nothing, "", it.Text)
                End If
                Return _combo.Text
            End Get
            Set(value As String)
                If _combo Is Nothing Then
                    MyBase.Text = value
                    Return
                End If
                Dim i = FindStringExact(value)
                If i >= 0 Then
                    SelectedIndex = i
                ElseIf _style = RadDropDownStyle.DropDown Then
                    _sync += 1
                    Try
                        _combo.SelectedIndex = -1
                        _combo.Text = value
                    Finally
                        _sync -= 1
                    End Try
                    _selectedIndex = -1
                    OnTextChanged(EventArgs.Empty)
                End If
            End Set
        End Property

        Private Function FindStringExact(s As String) As Integer
            For i = 0 To _items.Count - 1
                If _items(i).Text = s Then Return i
            Next
            Return -1
        End Function

        Public Function FindString(s As String) As Integer
            Return FindString(s, -1)
        End Function

        Public Function FindString(s As String, startIndex As Integer) As Integer
            If s Is Nothing Then Return -1
            For k = 1 To _items.Count
                Dim i = (startIndex + k) Mod _items.Count
                If _items(i).Text.StartsWith(s, StringComparison.CurrentCultureIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            _combo.Enabled = Enabled
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            Height = _combo.PreferredHeight
        End Sub

        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            If _combo IsNot Nothing Then height = _combo.PreferredHeight
            MyBase.SetBoundsCore(x, y, width, height, specified)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            _combo.Focus()
        End Sub
    End Class

End Namespace
