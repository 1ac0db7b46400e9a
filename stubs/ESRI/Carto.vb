' Stand-in for ArcGIS Engine's ESRI.ArcGIS.Carto (ArcObjects): the map (layers, selection by
' attribute and by shape, the active view), feature layers with their selection, the unique value
' renderer. The map belongs to an AxMapControl and is filled from the stand-in map document
' (MapDocument.vb). Written from MiveRa's calls only.
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry

Namespace ESRI.ArcGIS.Carto

    Public Enum esriSelectionResultEnum
        esriSelectionResultNew = 0
        esriSelectionResultAdd = 1
        esriSelectionResultSubtract = 2
        esriSelectionResultAnd = 3
        esriSelectionResultXOR = 4
    End Enum

    Public Enum esriViewDrawPhase
        esriViewNone = 0
        esriViewBackground = 1
        esriViewGeography = 2
        esriViewGeoSelection = 4
        esriViewGraphics = 8
        esriViewGraphicSelection = 16
        esriViewLabels = 32
        esriViewForeground = 64
        esriViewAll = 255
    End Enum

    Public Interface ILayer
        ReadOnly Property Name As String
    End Interface

    Public Interface ISelection : End Interface
    Public Interface IPageLayout : End Interface
    Public Interface IIdentify : End Interface
    Public Interface IFeatureRenderer : End Interface

    Public Interface IMap
        Sub ClearSelection()
        ReadOnly Property FeatureSelection As ISelection
        ReadOnly Property Layer(index As Integer) As ILayer
        ReadOnly Property LayerCount As Integer
        Sub SelectByShape(shape As IGeometry, env As ISelectionEnvironment, justOne As Boolean)
        ReadOnly Property SelectionCount As Integer
        Property SpatialReference As ISpatialReference
    End Interface

    Public Interface IActiveView
        Property Extent As IEnvelope
        ReadOnly Property FullExtent As IEnvelope
        Sub PartialRefresh(phase As esriViewDrawPhase, data As Object, envelope As IEnvelope)
        Sub Refresh()
        Property FocusMap As IMap
        Function HitTestMap(location As IPoint) As IMap
        ReadOnly Property ScreenDisplay As IScreenDisplay
    End Interface

    Public Interface IGraphicsContainer
        Sub DeleteAllElements()
    End Interface

    Public Interface IFeatureLayer : Inherits ILayer
        Property FeatureClass As IFeatureClass
    End Interface

    Public Interface IGeoFeatureLayer : Inherits IFeatureLayer
        Property Renderer As IFeatureRenderer
        Property RendererPropertyPageClassID As UID
    End Interface

    Public Interface IFeatureSelection
        Sub SelectFeatures(filter As IQueryFilter, method As esriSelectionResultEnum, justOne As Boolean)
        Property SelectionSet As ISelectionSet
        Sub Clear()
    End Interface

    Public Interface IDisplayTable
        Function SearchDisplayTable(queryFilter As IQueryFilter, recycling As Boolean) As ICursor
    End Interface

    Public Interface ISelectionEnvironment
        Property CombinationMethod As esriSelectionResultEnum
    End Interface

    Public Class SelectionEnvironment
        Implements ISelectionEnvironment
        Public Property CombinationMethod As esriSelectionResultEnum = esriSelectionResultEnum.esriSelectionResultNew Implements ISelectionEnvironment.CombinationMethod
    End Class

    Public Class SelectionEnvironmentClass : Inherits SelectionEnvironment : End Class

    Public Interface IUniqueValueRenderer
        Sub AddValue(value As String, heading As String, symbol As ISymbol)
        Property ColorScheme As String
        Property DefaultSymbol As ISymbol
        Property Field(index As Integer) As String
        Property FieldCount As Integer
        Property FieldType(index As Integer) As Boolean
        Property Label(v As String) As String
        Property Symbol(v As String) As ISymbol
        Property UseDefaultSymbol As Boolean
        ReadOnly Property Value(index As Integer) As String
        ReadOnly Property ValueCount As Integer
    End Interface

    ''' <summary>One symbol per distinct value of a field; the map control draws features in their value's colour.</summary>
    Public Class UniqueValueRenderer
        Implements IUniqueValueRenderer, IFeatureRenderer
        Private ReadOnly values As New List(Of String)
        Private ReadOnly symbols As New Dictionary(Of String, ISymbol)
        Private ReadOnly labels As New Dictionary(Of String, String)
        Private ReadOnly fieldNames As New List(Of String)
        Private ReadOnly fieldTypes As New Dictionary(Of Integer, Boolean)

        Public Sub AddValue(value As String, heading As String, symbol As ISymbol) Implements IUniqueValueRenderer.AddValue
            If Not values.Contains(value) Then values.Add(value)
            symbols(value) = symbol
            labels(value) = value
        End Sub

        Public Property ColorScheme As String = "" Implements IUniqueValueRenderer.ColorScheme
        Public Property DefaultSymbol As ISymbol Implements IUniqueValueRenderer.DefaultSymbol
        Public Property UseDefaultSymbol As Boolean Implements IUniqueValueRenderer.UseDefaultSymbol

        Public Property Field(index As Integer) As String Implements IUniqueValueRenderer.Field
            Get
                Return If(index < fieldNames.Count, fieldNames(index), "")
            End Get
            Set(v As String)
                Do While fieldNames.Count <= index : fieldNames.Add("") : Loop
                fieldNames(index) = v
            End Set
        End Property

        Public Property FieldCount As Integer Implements IUniqueValueRenderer.FieldCount
            Get
                Return fieldNames.Count
            End Get
            Set(v As Integer)
                Do While fieldNames.Count < v : fieldNames.Add("") : Loop
                If fieldNames.Count > v Then fieldNames.RemoveRange(v, fieldNames.Count - v)
            End Set
        End Property

        Public Property FieldType(index As Integer) As Boolean Implements IUniqueValueRenderer.FieldType
            Get
                Return fieldTypes.ContainsKey(index) AndAlso fieldTypes(index)
            End Get
            Set(v As Boolean)
                fieldTypes(index) = v
            End Set
        End Property

        Public Property Label(v As String) As String Implements IUniqueValueRenderer.Label
            Get
                Return If(labels.ContainsKey(v), labels(v), "")
            End Get
            Set(text As String)
                labels(v) = text
            End Set
        End Property

        Public Property Symbol(v As String) As ISymbol Implements IUniqueValueRenderer.Symbol
            Get
                Return If(symbols.ContainsKey(v), symbols(v), Nothing)
            End Get
            Set(s As ISymbol)
                symbols(v) = s
            End Set
        End Property

        Public ReadOnly Property Value(index As Integer) As String Implements IUniqueValueRenderer.Value
            Get
                Return values(index)
            End Get
        End Property

        Public ReadOnly Property ValueCount As Integer Implements IUniqueValueRenderer.ValueCount
            Get
                Return values.Count
            End Get
        End Property

        ''' <summary>The fill colour for a feature, or Nothing when the renderer gives none.</summary>
        Friend Function ColorOf(f As Feature) As Drawing.Color?
            Dim i = If(fieldNames.Count > 0, f.Cls.FieldList.FindField(fieldNames(0)), -1)
            Dim sym As ISymbol = Nothing
            If i >= 0 Then
                Dim key = Convert.ToString(f.Values(i), Globalization.CultureInfo.InvariantCulture)
                If symbols.ContainsKey(key) Then sym = symbols(key)
            End If
            If sym Is Nothing AndAlso UseDefaultSymbol Then sym = DefaultSymbol
            Dim fill = TryCast(sym, SimpleFillSymbol)
            If fill IsNot Nothing AndAlso TypeOf fill.Color Is RgbColorData Then Return CType(fill.Color, RgbColorData).Value
            Return Nothing
        End Function
    End Class

    ''' <summary>A layer of the map document: its feature class, selection and renderer.</summary>
    Friend Class FeatureLayerData
        Implements IGeoFeatureLayer, IFeatureSelection, IIdentify, IDisplayTable, ITable
        Public Owner As MapData
        Public LayerName As String = ""
        Public Color As Drawing.Color = Drawing.Color.SaddleBrown
        Public Cls As FeatureClassData
        Public Selected As New SelectionSetData

        Public ReadOnly Property Name As String Implements ILayer.Name
            Get
                Return LayerName
            End Get
        End Property

        Public Property FeatureClass As IFeatureClass Implements IFeatureLayer.FeatureClass
            Get
                Return Cls
            End Get
            Set(v As IFeatureClass)
                Cls = CType(v, FeatureClassData)
            End Set
        End Property

        Public Property Renderer As IFeatureRenderer Implements IGeoFeatureLayer.Renderer
        Public Property RendererPropertyPageClassID As UID Implements IGeoFeatureLayer.RendererPropertyPageClassID

        Public Sub SelectFeatures(filter As IQueryFilter, method As esriSelectionResultEnum, justOne As Boolean) Implements IFeatureSelection.SelectFeatures
            Dim found = Cls.Query(filter)
            If justOne AndAlso found.Count > 1 Then found = found.Take(1).ToList()
            Combine(found, method)
        End Sub

        Friend Sub Combine(found As List(Of Feature), method As esriSelectionResultEnum)
            Dim cur = Selected.Items
            Dim result As List(Of Feature)
            Select Case method
                Case esriSelectionResultEnum.esriSelectionResultAdd : result = cur.Union(found).ToList()
                Case esriSelectionResultEnum.esriSelectionResultSubtract : result = cur.Except(found).ToList()
                Case esriSelectionResultEnum.esriSelectionResultAnd : result = cur.Intersect(found).ToList()
                Case esriSelectionResultEnum.esriSelectionResultXOR : result = cur.Except(found).Union(found.Except(cur)).ToList()
                Case Else : result = found
            End Select
            ' keep the feature-class order, as the host's selection set does
            Dim keep As New HashSet(Of Feature)(result)
            cur.Clear()
            cur.AddRange(Cls.Features.Where(Function(f) keep.Contains(f)))
        End Sub

        Public Property SelectionSet As ISelectionSet Implements IFeatureSelection.SelectionSet
            Get
                Return Selected
            End Get
            Set(v As ISelectionSet)
                Selected.Items.Clear()
                If TypeOf v Is SelectionSetData Then Selected.Items.AddRange(CType(v, SelectionSetData).Items)
            End Set
        End Property

        Public Sub Clear() Implements IFeatureSelection.Clear
            Selected.Items.Clear()
        End Sub

        Public Function SearchDisplayTable(queryFilter As IQueryFilter, recycling As Boolean) As ICursor Implements IDisplayTable.SearchDisplayTable
            Return CType(Cls.Search(queryFilter, recycling), ICursor)
        End Function

        Public ReadOnly Property Fields As IFields Implements ITable.Fields
            Get
                Return Cls.FieldList
            End Get
        End Property
    End Class

    ''' <summary>The selected features of all layers, walked with Next (IMap.FeatureSelection).</summary>
    Friend Class FeatureSelectionEnum
        Implements ISelection, IEnumFeature, IEnumFeatureSetup
        Private ReadOnly items As List(Of Feature)
        Private i As Integer

        Public Sub New(list As List(Of Feature))
            items = list
        End Sub

        Public Function [Next]() As IFeature Implements IEnumFeature.Next
            If i >= items.Count Then Return Nothing
            i += 1
            Return items(i - 1)
        End Function

        Public Sub Reset() Implements IEnumFeature.Reset
            i = 0
        End Sub

        Public Property AllFields As Boolean = False Implements IEnumFeatureSetup.AllFields
    End Class

    ''' <summary>The map shown by an AxMapControl: its layers, selection and view.</summary>
    Friend Class MapData
        Implements IMap, IActiveView, IGraphicsContainer
        Public ReadOnly Control As AxMapControl
        Public ReadOnly Layers As New List(Of FeatureLayerData)
        Public UtmZone As Integer, UtmNorth As Boolean = True
        Private m_sr As ISpatialReference

        Public Sub New(owner As AxMapControl)
            Control = owner
        End Sub

        Public Sub ClearSelection() Implements IMap.ClearSelection
            For Each l In Layers
                l.Selected.Items.Clear()
            Next
        End Sub

        Public ReadOnly Property FeatureSelection As ISelection Implements IMap.FeatureSelection
            Get
                Return New FeatureSelectionEnum(Layers.SelectMany(Function(l) l.Selected.Items).ToList())
            End Get
        End Property

        Public ReadOnly Property Layer(index As Integer) As ILayer Implements IMap.Layer
            Get
                If index < 0 OrElse index >= Layers.Count Then Throw New Runtime.InteropServices.COMException("The map has no layer " & index & ".")
                Return Layers(index)
            End Get
        End Property

        Public ReadOnly Property LayerCount As Integer Implements IMap.LayerCount
            Get
                Return Layers.Count
            End Get
        End Property

        ''' <summary>Selects, in every layer, the features the shape touches.</summary>
        Public Sub SelectByShape(shape As IGeometry, env As ISelectionEnvironment, justOne As Boolean) Implements IMap.SelectByShape
            Dim method = If(env Is Nothing, esriSelectionResultEnum.esriSelectionResultNew, env.CombinationMethod)
            Dim filter As New SpatialFilter With {.Geometry = shape, .SpatialRel = esriSpatialRelEnum.esriSpatialRelIntersects}
            Dim taken = False
            For Each l In Layers
                Dim found = If(taken, New List(Of Feature), l.Cls.Query(filter))
                If justOne AndAlso found.Count > 0 Then found = found.Take(1).ToList() : taken = True
                l.Combine(found, method)
            Next
            Control.Invalidate()
        End Sub

        Public ReadOnly Property SelectionCount As Integer Implements IMap.SelectionCount
            Get
                Return Layers.Sum(Function(l) l.Selected.Count)
            End Get
        End Property

        Public Property SpatialReference As ISpatialReference Implements IMap.SpatialReference
            Get
                Return m_sr
            End Get
            Set(v As ISpatialReference)
                m_sr = v
            End Set
        End Property

        Public Property Extent As IEnvelope Implements IActiveView.Extent
            Get
                Return Control.Extent
            End Get
            Set(v As IEnvelope)
                Control.Extent = v
            End Set
        End Property

        Public ReadOnly Property FullExtent As IEnvelope Implements IActiveView.FullExtent
            Get
                Return Control.FullExtent
            End Get
        End Property

        Public Sub PartialRefresh(phase As esriViewDrawPhase, data As Object, envelope As IEnvelope) Implements IActiveView.PartialRefresh
            Control.Invalidate()
        End Sub

        Public Sub Refresh() Implements IActiveView.Refresh
            Control.Invalidate()
        End Sub

        Public Property FocusMap As IMap Implements IActiveView.FocusMap
            Get
                Return Me
            End Get
            Set(v As IMap)
            End Set
        End Property

        Public Function HitTestMap(location As IPoint) As IMap Implements IActiveView.HitTestMap
            Return Me
        End Function

        Public ReadOnly Property ScreenDisplay As IScreenDisplay Implements IActiveView.ScreenDisplay
            Get
                Return Control.Display
            End Get
        End Property

        ''' <summary>The map draws no graphics of its own, so there are none to delete.</summary>
        Public Sub DeleteAllElements() Implements IGraphicsContainer.DeleteAllElements
            Control.Invalidate()
        End Sub
    End Class
End Namespace
