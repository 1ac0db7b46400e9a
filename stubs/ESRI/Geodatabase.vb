' Stand-in for ArcGIS Engine's ESRI.ArcGIS.Geodatabase (ArcObjects): feature classes read from the
' stand-in map document (see MapDocument.vb), features with field values and a shape, fields, query
' and spatial filters, feature cursors and selection sets. Written from MiveRa's calls only.
Imports ESRI.ArcGIS.Geometry

Namespace ESRI.ArcGIS.Geodatabase

    Public Enum esriSpatialRelEnum
        esriSpatialRelUndefined = 0
        esriSpatialRelIntersects = 1
        esriSpatialRelContains = 8
    End Enum

    Public Enum esriFieldType
        esriFieldTypeSmallInteger = 0
        esriFieldTypeInteger = 1
        esriFieldTypeSingle = 2
        esriFieldTypeDouble = 3
        esriFieldTypeString = 4
        esriFieldTypeOID = 6
        esriFieldTypeGeometry = 7
    End Enum

    Public Interface IField
        ReadOnly Property Name As String
        ReadOnly Property Type As esriFieldType
    End Interface

    Public Interface IFields
        Function FindField(name As String) As Integer
        ReadOnly Property Field(index As Integer) As IField
        ReadOnly Property FieldCount As Integer
    End Interface

    Public Interface IObjectClass
        ReadOnly Property AliasName As String
    End Interface

    Public Interface IQueryFilter
        Property WhereClause As String
    End Interface

    Public Interface ISpatialFilter : Inherits IQueryFilter
        Property Geometry As IGeometry
        Property GeometryField As String
        Property SpatialRel As esriSpatialRelEnum
    End Interface

    Public Interface ICursor : End Interface

    Public Interface IFeature
        ReadOnly Property [Class] As IObjectClass
        ReadOnly Property Fields As IFields
        ReadOnly Property OID As Integer
        Property Value(index As Integer) As Object
        ReadOnly Property Shape As IGeometry
    End Interface

    Public Interface IFeatureCursor
        ReadOnly Property Fields As IFields
        Function NextFeature() As IFeature
    End Interface

    Public Interface IFeatureClass : Inherits IObjectClass
        Function Search(filter As IQueryFilter, recycling As Boolean) As IFeatureCursor
        ReadOnly Property Fields As IFields
    End Interface

    Public Interface ITable
        ReadOnly Property Fields As IFields
    End Interface

    Public Interface IEnumFeature
        Function [Next]() As IFeature
        Sub Reset()
    End Interface

    Public Interface IEnumFeatureSetup
        Property AllFields As Boolean
    End Interface

    Public Interface ISelectionSet
        ReadOnly Property Count As Integer
    End Interface

    Public Class QueryFilter
        Implements IQueryFilter
        Public Property WhereClause As String = "" Implements IQueryFilter.WhereClause
    End Class

    Public Class QueryFilterClass : Inherits QueryFilter : End Class

    Public Class SpatialFilter
        Implements ISpatialFilter
        Public Property WhereClause As String = "" Implements IQueryFilter.WhereClause
        Public Property Geometry As IGeometry Implements ISpatialFilter.Geometry
        Public Property GeometryField As String = "Shape" Implements ISpatialFilter.GeometryField
        Public Property SpatialRel As esriSpatialRelEnum = esriSpatialRelEnum.esriSpatialRelIntersects Implements ISpatialFilter.SpatialRel
    End Class

    Public Class SpatialFilterClass : Inherits SpatialFilter : End Class

    Friend Class FieldDef
        Implements IField
        Public Sub New(n As String, t As esriFieldType)
            Name = n : Type = t
        End Sub
        Public ReadOnly Property Name As String Implements IField.Name
        Public ReadOnly Property Type As esriFieldType Implements IField.Type
    End Class

    Friend Class FieldList
        Implements IFields
        Public ReadOnly Items As New List(Of FieldDef)

        Public Function FindField(name As String) As Integer Implements IFields.FindField
            Return Items.FindIndex(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public ReadOnly Property Field(index As Integer) As IField Implements IFields.Field
            Get
                Return Items(index)
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer Implements IFields.FieldCount
            Get
                Return Items.Count
            End Get
        End Property
    End Class

    ''' <summary>A table of features of one kind (point or line) as the map document holds it.</summary>
    Friend Class FeatureClassData
        Implements IFeatureClass, ITable
        Public Name As String = "", ShapeKind As String = "point", AutoOid As Boolean
        Public ReadOnly FieldList As New FieldList
        Public ReadOnly Features As New List(Of Feature)
        Private m_alias As String = ""

        Public Property AliasName As String Implements IObjectClass.AliasName
            Get
                Return If(m_alias = "", Name, m_alias)
            End Get
            Set(v As String)
                m_alias = v
            End Set
        End Property

        Public ReadOnly Property Fields As IFields Implements IFeatureClass.Fields, ITable.Fields
            Get
                Return FieldList
            End Get
        End Property

        ''' <summary>The features the filter keeps, in OBJECTID order (no filter: all).</summary>
        Public Function Query(filter As IQueryFilter) As List(Of Feature)
            If filter Is Nothing Then Return Features.ToList()
            Dim wc As New WhereClause(filter.WhereClause)
            Dim sf = TryCast(filter, ISpatialFilter)
            Dim r As New List(Of Feature)
            For Each f In Features
                If sf IsNot Nothing AndAlso sf.Geometry IsNot Nothing Then
                    Dim hit = If(sf.SpatialRel = esriSpatialRelEnum.esriSpatialRelContains, GeoMath.Contains(sf.Geometry, f.ShapeGeometry), GeoMath.Intersects(sf.Geometry, f.ShapeGeometry))
                    If Not hit Then Continue For
                End If
                If wc.Matches(f) Then r.Add(f)
            Next
            Return r
        End Function

        Public Function Search(filter As IQueryFilter, recycling As Boolean) As IFeatureCursor Implements IFeatureClass.Search
            Return New FeatureCursor(Query(filter), FieldList)
        End Function
    End Class

    Friend Class Feature
        Implements IFeature
        Public Cls As FeatureClassData
        Public Values As Object()
        Public ShapeGeometry As GeometryBase

        Public ReadOnly Property [Class] As IObjectClass Implements IFeature.Class
            Get
                Return Cls
            End Get
        End Property

        Public ReadOnly Property Fields As IFields Implements IFeature.Fields
            Get
                Return Cls.FieldList
            End Get
        End Property

        Public ReadOnly Property OID As Integer Implements IFeature.OID
            Get
                Return CInt(Values(Cls.FieldList.FindField("OBJECTID")))
            End Get
        End Property

        Public Property Value(index As Integer) As Object Implements IFeature.Value
            Get
                If index < 0 OrElse index >= Values.Length Then Throw New Runtime.InteropServices.COMException("Field index " & index & " is out of range.")
                Return Values(index)
            End Get
            Set(v As Object)
                Values(index) = v
            End Set
        End Property

        Public ReadOnly Property Shape As IGeometry Implements IFeature.Shape
            Get
                Return ShapeGeometry
            End Get
        End Property
    End Class

    Friend Class FeatureCursor
        Implements IFeatureCursor, ICursor
        Private ReadOnly items As List(Of Feature)
        Private ReadOnly flds As IFields
        Private i As Integer

        Public Sub New(list As List(Of Feature), f As IFields)
            items = list : flds = f
        End Sub

        Public ReadOnly Property Fields As IFields Implements IFeatureCursor.Fields
            Get
                Return flds
            End Get
        End Property

        ''' <summary>The next feature, Nothing at the end.</summary>
        Public Function NextFeature() As IFeature Implements IFeatureCursor.NextFeature
            If i >= items.Count Then Return Nothing
            i += 1
            Return items(i - 1)
        End Function
    End Class

    Friend Class SelectionSetData
        Implements ISelectionSet
        Public ReadOnly Items As New List(Of Feature)
        Public ReadOnly Property Count As Integer Implements ISelectionSet.Count
            Get
                Return Items.Count
            End Get
        End Property
    End Class
End Namespace
