' Lets the user pick one pipe on a map and hands that pipe's ID and its start and end manhole
' codes back to FrmGozareshLoole. On load the form opens a map document from the configured path
' and fills the toolbar. BtnSelection turns a pick mode on and off. While the mode is on, a click
' searches the first layer near the clicked point and looks up the pipe's manholes through
' ObjSelectJoinPipe_Manhool. If the lookup finds a row, the form closes with DialogResult OK. The
' other methods offer polygon or rubber-band selection and a unique-value colouring of a layer.
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Display
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Data

Imports System.Data.OleDb
Public Class FrmEntekhabLooleGozaresh
    ''' <summary>
    ''' Shared lookup object: its OBJECTID property is set to the pipe's L_ID value before each
    ''' Fun_JoinPipe_Manhool_Select_By_OBJECTID call.
    ''' </summary>
    Dim ObjSelectJoinPipe_Manhool As New SelectJoinPipe_Manhool
    Dim Gps_state As Boolean = False
    Public State As String = ""
    Public Scaned_Tag_id As String
    Dim m_mapControl As IMapControl3 = Nothing
    Dim Is_Point_Selected As Boolean = False
    Dim pMap As IMap
    Public countrow As Integer = 1
    ''' <summary>
    ''' Pick-mode flag flipped by check(); axMapControl1_OnMouseDown does nothing while it is False.
    ''' </summary>
    Private Drow_Selection_Rectenge As Boolean = False
    Private rowSelect As Integer

    ''' <summary>
    ''' Replaced with a new HookHelper on every OnMouseDown call, so it holds no state between
    ''' calls.
    ''' </summary>
    Private m_pHookHelper As IHookHelper
    Private m_pCursorMove As System.Windows.Forms.Cursor

    Private Sub FrmEntekhabLooleGozaresh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.Default
        Load_Map()
    End Sub
    Public Sub Load_Map()
        Try

            ' The map control must be cast before LoadMxFile; if the cast or any later step fails,
            ' the catch shows one generic message and the map stays empty.
            m_mapControl = DirectCast(axMapControl1.Object, IMapControl3)
            ' Reads the base folder from the VB application settings store; if the setting is
            ' missing, the empty default makes the path start with a backslash and the load fails
            ' into the catch.
            Dim PathMap As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")

            m_mapControl.LoadMxFile(PathMap & "\Man1GIS-ok - videometri\Man1Project.mxd")
            ' Zooms to the full extent so the whole network is visible after loading.
            m_mapControl.Extent = m_mapControl.FullExtent

            ' Toolbar items are added before the toolbar is buddied to the map control on the next
            ' line.
            ArcGis_Menu()

            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try

    End Sub
    ''' <summary>
    ''' Adds the schematic diagram commands in order; items passed True as the fourth argument start
    ''' a new visual group, and those groups show icon only.
    ''' </summary>
    Public Sub AddSchematicsCommandsToToolbarControl(ByVal toolbarControl As IToolbarControl)
        Dim commandStyles As esriCommandStyles = esriCommandStyles.esriCommandStyleIconOnly

        toolbarControl.AddItem("esriControls.ControlsSchematicCreateDiagramCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicSaveDiagramCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicUpdateDiagramCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutPropertiesCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseLabelSizeCommand", -1, -1, True, 0, commandStyles)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseLabelSizeCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreLabelSizeCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseSymbolSizeCommand", -1, -1, True, 0, commandStyles)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseSymbolSizeCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreSymbolSizeCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectElementTool", -1, -1, True, 0, commandStyles)
        toolbarControl.AddItem("esriControls.ControlsSchematicMoveElementTool")
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectRootTool")
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectEndTool")
        toolbarControl.AddItem("esriControls.ControlsSchematicRemoveLinkPointsCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicSquareLinksCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutExecuteCommand", -1, -1, True, 0, commandStyles)
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutToolControl")
        toolbarControl.AddItem("esriControls.ControlsSchematicUndoCommand", -1, -1, True, 0, commandStyles)
        toolbarControl.AddItem("esriControls.ControlsSchematicRedoCommand")
    End Sub
    ''' <summary>
    ''' Adds map navigation, identify, find and measure tools to the toolbar, then builds a
    ''' page-zoom menu that shares the toolbar's command pool and is hooked to the map control.
    ''' </summary>
    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar")
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand")
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool")
        Dim pToolBarMenu As IToolbarMenu = New ToolbarMenu

        pToolBarMenu.CommandPool = axToolbarControl1.CommandPool
        pToolBarMenu.SetHook(axMapControl1)
        pToolBarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        pToolBarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        pToolBarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        ' True here starts a group, which puts the two last-extent commands apart from the three
        ' zoom commands.
        pToolBarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconAndText)
        pToolBarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand")
        axToolbarControl1.AddItem("esriControls.ControlsmapHyperlinkTool", -1, -1, True)
        axToolbarControl1.AddItem("esriControls.ControlsSelectFeaturesTool", 0, -1, False)
        axToolbarControl1.AddItem("esriControls.controlsClearSelectionCommand", 0)
    End Sub
    Private Sub BtnSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelection.Click
        ' The toolbar is detached from the map while pick mode is toggled and attached again
        ' afterwards, so its tools target axMapControl1 once more.
        axToolbarControl1.SetBuddyControl(Nothing)
        check()
        axToolbarControl1.SetBuddyControl(axMapControl1)
    End Sub
    ''' <summary>
    ''' Toggles pick mode: yellow button and identify pointer mean on; WhiteSmoke button and default
    ''' pointers mean off.
    ''' </summary>
    Private Sub check()
        If Drow_Selection_Rectenge = False Then
            Drow_Selection_Rectenge = True
            BtnSelection.BackColor = Color.Yellow
            axMapControl1.MousePointer = esriControlsMousePointer.esriPointerIdentify
        Else
            Drow_Selection_Rectenge = False
            BtnSelection.BackColor = Color.WhiteSmoke
            Me.Cursor = Cursors.Default
            axMapControl1.MousePointer = esriControlsMousePointer.esriPointerDefault
        End If

    End Sub
    Private Sub axMapControl1_OnMouseDown(ByVal sender As Object, ByVal e As IMapControlEvents2_OnMouseDownEvent) Handles axMapControl1.OnMouseDown
        If Drow_Selection_Rectenge = True Then
            ' Always searches layer 0, so the first layer of the loaded document must be a feature
            ' layer or the cast throws outside the Try below.
            Dim pLayer = axMapControl1.Layer(0)
            Dim flayer3 As IFeatureLayer = DirectCast(pLayer, IFeatureLayer)
            Dim document As IActiveView = axMapControl1.ActiveView
            Dim pPolygon As IPoint
            ' The point object comes from the screen conversion, but its coordinates are then
            ' overwritten with the event's own map coordinates.
            pPolygon = document.ScreenDisplay.DisplayTransformation.ToMapPoint(e.x, e.y)
            pPolygon.X = e.mapX
            pPolygon.Y = e.mapY
            Dim pIdent As IIdentify = pLayer
            Dim ptc As ITopologicalOperator = pPolygon
            ' The search radius scales with the zoom: for a visible extent 1000 map units wide,
            ' the click is buffered by 5 units, so a pipe need not be hit exactly.
            Dim plgy As IGeometry = ptc.Buffer(axMapControl1.Extent.Width / 200)

            Dim sp_filter As ISpatialFilter = New SpatialFilter
            sp_filter.Geometry = plgy
            sp_filter.GeometryField = "Shape"
            sp_filter.SpatialRel = esriSpatialRelEnum.esriSpatialRelIntersects
            ' Recycling cursor; only the first intersecting feature is read, so where several
            ' pipes overlap the buffer, whichever the cursor returns first wins.
            Dim fCursor As IFeatureCursor = flayer3.FeatureClass.Search(sp_filter, True)
            Dim dtb As New DataTable

            Dim rfeature As IFeature = fCursor.NextFeature()

            Try
                If (rfeature IsNot Nothing) Then

                    ' Features from classes whose alias is not Pipe are ignored silently, and the
                    ' form stays open.
                    If rfeature.Class.AliasName = "Pipe" Then


                        ' The lookup key is the feature's L_ID attribute as a string, not its
                        ' geodatabase object ID.
                        ObjSelectJoinPipe_Manhool.OBJECTID = rfeature.Value(rfeature.Fields.FindField("L_ID")).ToString()


                        dtb = ObjSelectJoinPipe_Manhool.Fun_JoinPipe_Manhool_Select_By_OBJECTID()
                        ' If no join row exists for the pipe, nothing is returned and the form
                        ' stays open for another click.
                        If dtb.Rows.Count > 0 Then
                            FrmGozareshLoole.PMEbteda = dtb.Rows(0).Item("PMcode_Ebteda").ToString
                            FrmGozareshLoole.PMEnteha = dtb.Rows(0).Item("PMCode_Enteha").ToString
                            FrmGozareshLoole.IDloole = rfeature.Value(rfeature.Fields.FindField("L_ID")).ToString

                            ' Setting DialogResult before Close lets the caller of ShowDialog see
                            ' OK and read the values just stored on FrmGozareshLoole.
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        End If
                    End If


                Else
                    ' Nothing intersected the buffer, so the label is highlighted and the user can
                    ' click again.
                    Label1.BackColor = Color.Yellow
                    Label1.Text = "another point selected"


                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Selects by polygon across all selectable layers, then takes the first selected Pipe feature
    ''' that has a join row.
    ''' </summary>
    Private Sub SelectFeaturesPolygon(ByVal pMap As IMap, ByVal pPolygon As IPolygon)


        pMap.ClearSelection()
        ' The text box is cleared before selecting, so no earlier text stays shown.
        TextBox1.Text = ""

        Dim pSelectionEnvironment As ISelectionEnvironment = New SelectionEnvironment
        pSelectionEnvironment.CombinationMethod = esriSelectionResultEnum.esriSelectionResultNew
        pMap.SelectByShape(pPolygon, pSelectionEnvironment, False)

        ' Reset Featureselection, because the cursor does not overtake the state of the current selection
        Dim pEnumFeature As IEnumFeature = pMap.FeatureSelection
        Dim pEnumFeatureSetup As IEnumFeatureSetup = pEnumFeature

        ' Requests all fields for the enumerated features so that L_ID can be read from them.
        pEnumFeatureSetup.AllFields = True

        Dim Fieldarray() As String = {"text1", "text2", "text3"}

        Dim dtb As New DataTable
        Dim i As Integer
        ' Loops SelectionCount times, calling Next once per pass, so the count and the enumeration
        ' must describe the same selection.
        For i = 0 To pMap.SelectionCount - 1
            Dim RFeature As IFeature = pEnumFeature.Next

            If RFeature.Class.AliasName = "Pipe" Then
                ObjSelectJoinPipe_Manhool.OBJECTID = RFeature.Value(RFeature.Fields.FindField("L_ID"))
                dtb = ObjSelectJoinPipe_Manhool.Fun_JoinPipe_Manhool_Select_By_OBJECTID()
                If dtb.Rows.Count > 0 Then
                    FrmGozareshLoole.PMEbteda = dtb.Rows(0).Item("PMcode_Ebteda").ToString
                    FrmGozareshLoole.PMEnteha = dtb.Rows(0).Item("PMCode_Enteha").ToString
                    FrmGozareshLoole.IDloole = RFeature.Value(RFeature.Fields.FindField("L_ID")).ToString

                    ' Exit For keeps the first match, so later selected pipes cannot overwrite the
                    ' values already stored.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If
            End If
        Next
        ' The form closes in every case; DialogResult is OK only if a matching pipe was found.
        Me.Close()


    End Sub
    ''' <summary>
    ''' Lets the user drag a rubber-band box and selects features inside it; a plain click becomes a
    ''' small box around the point.
    ''' </summary>
    Public Sub OnMouseDown(ByVal X As Integer, ByVal Y As Integer)

        m_pHookHelper = New HookHelper
        m_pHookHelper.Hook = axMapControl1.Object


        Dim pPoint As IPoint = m_pHookHelper.ActiveView.ScreenDisplay.DisplayTransformation.ToMapPoint(X, Y)
        Dim pGeometry As IGeometry, pMap As IMap
        ' A copy of the clicked point is used for the hit test, because pPoint may be recomputed
        ' in another map's display below.
        Dim pPoint2 As IPoint = New ESRI.ArcGIS.Geometry.Point
        pPoint2.X = pPoint.X
        pPoint2.Y = pPoint.Y
        Dim pRubberBand As IRubberBand
        If (TypeOf m_pHookHelper.ActiveView Is IPageLayout) Then
            ' In layout view
            pMap = m_pHookHelper.ActiveView.HitTestMap(pPoint2)
            ' In layout view a click outside every map frame ends the method without selecting
            ' anything.
            If pMap Is Nothing Then Exit Sub
            If pMap IsNot m_pHookHelper.FocusMap Then
                m_pHookHelper.ActiveView.FocusMap = pMap
            End If
            ' The point is converted again with the hit map's own display transformation, since
            ' layout and map coordinates differ.
            pPoint = CType(pMap, IActiveView).ScreenDisplay.DisplayTransformation.ToMapPoint(X, Y)
        Else
            ' In Data View, FocusMap is the same as ActiveView.FocusMap
            pMap = m_pHookHelper.FocusMap
        End If

        Dim pActiveView As IActiveView = pMap
        pRubberBand = New RubberEnvelope
        pGeometry = pRubberBand.TrackNew(pActiveView.ScreenDisplay, Nothing)
        Dim pArea As IArea = pGeometry

        ' An empty or zero-area drag means a simple click, so a box 5 device units wide and high
        ' is converted to map units and centred on the point.
        If pGeometry.IsEmpty OrElse pArea.Area = 0 Then
            Dim pEnv As IEnvelope = New EnvelopeClass
            Dim rect As tagRECT
            rect.bottom = 0
            rect.left = 0
            rect.right = 5
            rect.top = 5

            Dim pDisTrans As IDisplayTransformation
            pDisTrans = pActiveView.ScreenDisplay.DisplayTransformation
            pDisTrans.TransformRect(pEnv, rect, 4)
            pEnv.CenterAt(pPoint)
            pGeometry = pEnv
        End If

        ' The geometry gets the map's spatial reference so that SelectByShape compares it in the
        ' same coordinate system as the layers.
        pGeometry.SpatialReference = pMap.SpatialReference
        ' Passing Nothing uses the map's current selection environment.
        pMap.SelectByShape(pGeometry, Nothing, False)
        ' Redraws only the selection phase over the visible extent, not the whole map.
        pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, pActiveView.Extent)
    End Sub

    Private Sub BtnAmaliyateLooleSabt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAmaliyateLooleSabt.Click
        Dim pLayer As ILayer = axMapControl1.Layer(0)
        ' Colours layer 0 by OBJECTID, so each distinct OBJECTID value gets its own fill symbol.
        DefineUniqueValueRenderer(pLayer, "OBJECTID")
    End Sub
    Public Function DefineUniqueValueRenderer(ByVal pGeoFeatureLayer As IGeoFeatureLayer, ByVal fieldName As String) As Object
        ' Define a RandomColorRamp to set the symbols of each value.
        Dim pRandColorRamp As IRandomColorRamp = New RandomColorRamp
        ' The fixed seed makes the ramp give the same colours on each run for the same number of
        ' values.
        pRandColorRamp.MinSaturation = 20
        pRandColorRamp.MaxSaturation = 40
        pRandColorRamp.MinValue = 85
        pRandColorRamp.MaxValue = 100
        pRandColorRamp.StartHue = 76
        pRandColorRamp.EndHue = 188
        pRandColorRamp.UseSeed = True
        pRandColorRamp.Seed = 43

        ' Set symbol for default symbol.
        Dim pUniqueValueRenderer As IUniqueValueRenderer = New UniqueValueRenderer
        Dim pFillSymbol As ISimpleFillSymbol = New SimpleFillSymbol
        pFillSymbol.Style = esriSimpleFillStyle.esriSFSSolid
        ' The default symbol is drawn for any feature whose value is not among those added below.
        pFillSymbol.Outline.Width = 0.4

        ' Initialize uniquevaluerenderer.
        pUniqueValueRenderer.FieldCount = 1
        pUniqueValueRenderer.Field(0) = fieldName
        pUniqueValueRenderer.DefaultSymbol = pFillSymbol
        pUniqueValueRenderer.UseDefaultSymbol = True

        ' Add a new unique value for each different fieldvalue.
        Dim pDisplayTable As IDisplayTable
        pDisplayTable = pGeoFeatureLayer
        Dim pCursor As IFeatureCursor = pDisplayTable.SearchDisplayTable(Nothing, False)
        Dim pFeature As IFeature
        pFeature = pCursor.NextFeature
        Dim fieldIndex As Integer
        fieldIndex = pCursor.Fields.FindField(fieldName)
        Dim fieldValue As String

        ' Reads every feature in the display table and adds each new value once; for values 1, 2,
        ' 2, 3 the renderer ends with three values.
        Do Until pFeature Is Nothing
            Dim pSimpleFillSymbol As ISimpleFillSymbol = New SimpleFillSymbol
            pSimpleFillSymbol.Style = esriSimpleFillStyle.esriSFSSolid
            pSimpleFillSymbol.Outline.Width = 0.4
            fieldValue = pFeature.Value(fieldIndex)
            'check if unique value already has been added
            Dim lookupIndex As Integer
            Dim found As Boolean
            found = False
            ' A linear search through the values already added, so the total work grows with
            ' features times distinct values.
            For lookupIndex = 0 To pUniqueValueRenderer.ValueCount - 1
                If pUniqueValueRenderer.Value(lookupIndex) = fieldValue Then
                    'found value
                    found = True
                    Exit For
                End If
            Next lookupIndex

            If found = False Then
                'add new value
                pUniqueValueRenderer.AddValue(fieldValue, fieldName, pSimpleFillSymbol)
                pUniqueValueRenderer.Label(fieldValue) = fieldValue
                pUniqueValueRenderer.Symbol(fieldValue) = pSimpleFillSymbol
            End If
            pFeature = pCursor.NextFeature

        Loop
        ' Assign colors to symbols.
        pRandColorRamp.Size = pUniqueValueRenderer.ValueCount
        Dim higherRGBColor As Boolean
        pRandColorRamp.CreateRamp(higherRGBColor)

        Dim pColors As IEnumColors = pRandColorRamp.Colors
        pColors.Reset()
        ' Set the randomly generated color on each symbol.
        Dim i As Integer
        ' Colours are given out in the order the values were added; an empty-string value keeps
        ' its uncoloured symbol and takes no colour from the ramp.
        For i = 0 To pUniqueValueRenderer.ValueCount - 1
            Dim value As String = pUniqueValueRenderer.Value(i)
            If value <> "" Then
                Dim pSimpleFillSymbol As ISimpleFillSymbol = pUniqueValueRenderer.Symbol(value)
                pSimpleFillSymbol.Color = pColors.Next
                pUniqueValueRenderer.Symbol(value) = pSimpleFillSymbol
            End If
        Next i
        pUniqueValueRenderer.ColorScheme = "Custom"

        ' Set the type of field in the Unique Value Renderer
        Dim pTable As ITable = pDisplayTable
        Dim isNumber As Boolean = (pTable.Fields.Field(fieldIndex).Type = esriFieldType.esriFieldTypeString)
        pUniqueValueRenderer.FieldType(0) = isNumber

        ' Assigning the renderer to the layer changes its symbols; the map shows them only at its
        ' next redraw.
        pGeoFeatureLayer.Renderer = pUniqueValueRenderer

        Dim muid As UID = New UIDClass
        muid.Value = "{683C994E-A17B-11D1-8816-080009EC732A}"
        pGeoFeatureLayer.RendererPropertyPageClassID = muid

    End Function
End Class
