' Stand-in for Telerik UI for WinForms (Telerik.WinControls.Data): the sort and group descriptors
' a grid's designer adds to its MasterTemplate, and their collections.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Telerik.WinControls.Data

    ''' <summary>Sorts a grid by one field (the column's FieldName or Name).</summary>
    Public Class SortDescriptor
        Public Property PropertyName As String = ""
        Public Property Direction As ListSortDirection = ListSortDirection.Ascending

        Public Sub New()
        End Sub

        Public Sub New(propertyName As String, direction As ListSortDirection)
            Me.PropertyName = propertyName
            Me.Direction = direction
        End Sub
    End Class

    ''' <summary>A list of descriptors that tells its owner when it changes.</summary>
    Public Class DescriptorCollection(Of T)
        Inherits Collection(Of T)

        Public Event CollectionChanged As EventHandler

        Public Sub AddRange(ParamArray newItems As T())
            For Each x In newItems
                Items.Add(x)
            Next
            OnChanged()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub

        Protected Sub OnChanged()
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class SortDescriptorCollection
        Inherits DescriptorCollection(Of SortDescriptor)

        Public Overloads Sub Add(propertyName As String, direction As ListSortDirection)
            Add(New SortDescriptor(propertyName, direction))
        End Sub

        Public Function Contains(propertyName As String) As Boolean
            Return IndexOf(propertyName) >= 0
        End Function

        Public Overloads Function IndexOf(propertyName As String) As Integer
            For i As Integer = 0 To Count - 1
                If String.Equals(Item(i).PropertyName, propertyName, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Public Overloads Function Remove(propertyName As String) As Boolean
            Dim i = IndexOf(propertyName)
            If i < 0 Then Return False
            RemoveAt(i)
            Return True
        End Function
    End Class

    ''' <summary>Groups a grid by the fields in GroupNames (each with its sort direction).</summary>
    Public Class GroupDescriptor
        Private ReadOnly _names As New SortDescriptorCollection()

        Public Sub New()
        End Sub

        Public Sub New(propertyName As String)
            _names.Add(New SortDescriptor(propertyName, ListSortDirection.Ascending))
        End Sub

        Public ReadOnly Property GroupNames As SortDescriptorCollection
            Get
                Return _names
            End Get
        End Property
    End Class

    Public Class GroupDescriptorCollection
        Inherits DescriptorCollection(Of GroupDescriptor)

        Public Overloads Sub Add(propertyName As String, direction As ListSortDirection)
            Dim g As New GroupDescriptor()
            g.GroupNames.Add(propertyName, direction)
            Add(g)
        End Sub
    End Class

End Namespace
