' Lets the user pick one feature of a configured class on an ArcGIS map and passes its PM_Code
' back to FrmGozaresh_1. On load, a map document is opened from a folder kept in the VB registry
' settings, and the toolbar is bound to axMapControl1. BtnSelection toggles a flag. While the flag
' is set, each click on the map queries layer 0 around the clicked point. If the first hit belongs
' to the class chosen by Settings.TypeSystem, its PM_Code is stored and the dialog result becomes
' OK. Other members select by polygon or rubber band, or recolour layer 0 with one colour per
' OBJECTID.
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Display

Public Class FrmEntekhabManhool

    ''' <summary>
    ''' Holds the PM_Code of the most recently accepted feature; it is written by the click handler
    ''' and by SelectFeaturesPolygon, and copied at once to FrmGozaresh_1.PM_Manhool.
    ''' </summary>
    Private ObjSelect_Manhool As String = ""
    Private Gps_state As Boolean = False
    Public State As String = ""
    Private m_mapControl As IMapControl3 = Nothing
    Private Is_Point_Selected As Boolean = False
    Private pMap As IMap

    Public countrow As Integer = 1
    Public Scaned_Tag_id As String

    ''' <summary>
    ''' Selection-mode flag flipped by check. axMapControl1_OnMouseDown only queries features while
    ''' it is True.
    ''' </summary>
    Dim Drow_Selection_Rectenge As Boolean = False

    Dim rowSelect As Integer
    ''' <summary>
    ''' Recreated on every call to the public OnMouseDown, so it always hooks the current
    ''' axMapControl1 object.
    ''' </summary>
    Private m_pHookHelper As IHookHelper

    Private m_pCursorMove As System.Windows.Forms.Cursor
    ''' <summary>
    ''' The map is loaded on Load rather than in the constructor, so the hosted map and toolbar
    ''' controls already exist when Load_Map touches them.
    ''' </summary>
    Private Sub FrmEntekhabManhool_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.Default

        Call Load_Map()


    End Sub

    ''' <summary>
    ''' The map document path is the registry value PathMap plus a fixed subfolder and file name;
    ''' with no stored value the path starts from an empty folder. Any exception, including a
    ''' missing file, is caught and reported with a message box, leaving the map empty.
    ''' </summary>
    Public Sub Load_Map()
        Try
            m_mapControl = DirectCast(axMapControl1.Object, IMapControl3)
            Dim Vpath As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")

            m_mapControl.LoadMxFile(Vpath & "\Man1GIS-ok\Man1Project.mxd")

            ' Zooms to the full extent so every layer is visible on first display.
            m_mapControl.Extent = m_mapControl.FullExtent

            Call ArcGis_Menu()
            ' Binding the toolbar after ArcGis_Menu makes every added tool act on axMapControl1.
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch excp As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try


    End Sub


    ''' <summary>
    ''' Appends schematic editing commands at the end of the given toolbar, since index -1 means
    ''' append. The True beginGroup argument on some items starts a new visual group before that
    ''' item.
    ''' </summary>
    Sub AddSchematicsCommandsToToolbarControl(ByVal toolbarControl As IToolbarControl)

        ' create diagram tool
        toolbarControl.AddItem("esriControls.ControlsSchematicCreateDiagramCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' save diagram as tool
        toolbarControl.AddItem("esriControls.ControlsSchematicSaveDiagramCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' update diagram with features tool
        toolbarControl.AddItem("esriControls.ControlsSchematicUpdateDiagramCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' layout properties dialog tool
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutPropertiesCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' shrink label tool
        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseLabelSizeCommand", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseLabelSizeCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreLabelSizeCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' shrink symbol tool
        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseSymbolSizeCommand", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseSymbolSizeCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreSymbolSizeCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' tools for selecting and moving elements
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectElementTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicMoveElementTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' tools for setting root node and end node.
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectRootTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectEndTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)


        ' Remove link points tool
        toolbarControl.AddItem("esriControls.ControlsSchematicRemoveLinkPointsCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' Square links tool
        toolbarControl.AddItem("esriControls.ControlsSchematicSquareLinksCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' run layout tool
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutExecuteCommand", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutToolControl", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' Undo tool
        toolbarControl.AddItem("esriControls.ControlsSchematicUndoCommand", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' Redo tool
        toolbarControl.AddItem("esriControls.ControlsSchematicRedoCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

    End Sub

    ''' <summary>
    ''' Fills axToolbarControl1 with the standard navigation toolbar followed by identify, find and
    ''' measure tools. The last two items are inserted at index 0, so the clear-selection command
    ''' ends up first and the select-features tool second.
    ''' </summary>
    Private Sub ArcGis_Menu()

        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar", -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' The popup menu shares the toolbar's command pool, so its page-zoom commands reuse the
        ' same command instances as the toolbar.
        Dim popupMenu As IToolbarMenu = New ToolbarMenuClass()
        popupMenu.CommandPool = axToolbarControl1.CommandPool

        ' Link to commands with no visible UI
        popupMenu.SetHook(axMapControl1)

        popupMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand")
        popupMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand")
        popupMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand")
        popupMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconAndText)
        popupMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand")
        axToolbarControl1.AddItem("esriControls.ControlsmapHyperlinkTool", -1, -1, True, 0, 1)
        axToolbarControl1.AddItem("esriControls.ControlsSelectFeaturesTool", 0, -1, False, 0, 1)
        axToolbarControl1.AddItem("esriControls.controlsClearSelectionCommand", 0, -1, False, 0, 1)

    End Sub

    ''' <summary>
    ''' The toolbar is detached from the map while the selection mode is switched and is reattached
    ''' afterwards, so the map is bound to the toolbar again once the click completes.
    ''' </summary>
    Private Sub BtnSelection_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelection.Click
        axToolbarControl1.SetBuddyControl(Nothing)

        Call check()

        axToolbarControl1.SetBuddyControl(Me.axMapControl1)


    End Sub
    ''' <summary>
    ''' Toggles selection mode. Turning it on highlights the button yellow and shows the identify
    ''' pointer. Turning it off restores the WhiteSmoke colour and the default pointers. Two clicks
    ''' return the form to its starting state.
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


    '********************** on Mouse down function  *******************************
    Private Sub axMapControl1_OnMouseDown(sender As Object, e As ESRI.ArcGIS.Controls.IMapControlEvents2_OnMouseDownEvent) Handles axMapControl1.OnMouseDown
        ' Clicks are ignored unless selection mode is on, so normal toolbar navigation still works
        ' on the map.
        If Drow_Selection_Rectenge = True Then


            Dim pFeatureLayer As ESRI.ArcGIS.Carto.IFeatureLayer
            Dim newLayer As ESRI.ArcGIS.Carto.ILayer
            ' Only layer 0 is searched, and it must be a feature layer. The assignment to
            ' IFeatureLayer relies on an implicit cast that throws otherwise.
            newLayer = axMapControl1.Layer(0)
            pFeatureLayer = newLayer
            Dim pFeatureCursor As ESRI.ArcGIS.Geodatabase.IFeatureCursor
            Dim pFeature As ESRI.ArcGIS.Geodatabase.IFeature
            Dim pFeatureClass As ESRI.ArcGIS.Geodatabase.IFeatureClass

            ' Queries the features around the clicked point with a spatial filter.
            Dim pPoint As IPoint
            Dim pGeom As IGeometry
            Dim pActiveView As IActiveView
            pActiveView = axMapControl1.ActiveView


            ' The point's coordinates are then set from the event's map coordinates e.mapX and
            ' e.mapY, which are already in map units.
            pPoint = pActiveView.ScreenDisplay.DisplayTransformation.ToMapPoint(e.x, e.y)
            pPoint.X = e.mapX
            pPoint.Y = e.mapY
            Dim pIdentify As IIdentify = newLayer
            Dim pTopOpt As ITopologicalOperator = pPoint
            ' The search radius scales with the current zoom. For example, a visible extent 2000
            ' map units wide gives a buffer of 2000 / 200 = 10 units around the click.
            pGeom = pTopOpt.Buffer(axMapControl1.Extent.Width / (200))

            Dim pSpatialFilter As ISpatialFilter
            pSpatialFilter = New SpatialFilter
            pSpatialFilter.Geometry = pGeom
            pSpatialFilter.GeometryField = "Shape"
            ' Any feature whose Shape field touches the buffer matches. The first one returned by
            ' the cursor is the only candidate examined.
            pSpatialFilter.SpatialRel = esriSpatialRelEnum.esriSpatialRelIntersects

            'the results from a map layer
            pFeatureClass = pFeatureLayer.FeatureClass
            pFeatureCursor = pFeatureClass.Search(pSpatialFilter, True)


            Dim dt As DataTable = New DataTable()

            pFeature = pFeatureCursor.NextFeature

            Dim objset As Settings = New Settings
            Dim FtClass_Name As String = ""
            ' TypeSystem 0 targets the class alias ManhooltN2PM. Every other value, including 1,
            ' targets Valve.
            If objset.TypeSystem = 0 Then
                FtClass_Name = "ManhooltN2PM"
            ElseIf objset.TypeSystem = 1 Then
                FtClass_Name = "Valve"
            Else
                FtClass_Name = "Valve"
            End If

            Try

                If pFeature IsNot Nothing Then

                    ' A hit from another class is ignored silently, so selection mode stays active
                    ' and the user can click again.
                    If pFeature.Class.AliasName = FtClass_Name Then
                        ObjSelect_Manhool = pFeature.Value(pFeature.Fields.FindField("PM_Code"))
                        FrmGozaresh_1.PM_Manhool = ObjSelect_Manhool
                        ' Setting DialogResult to OK on a form opened with ShowDialog closes it
                        ' and reports OK to the caller.
                        DialogResult = System.Windows.Forms.DialogResult.OK
                    End If
                Else
                    ' Reached only when nothing lies inside the buffer; the label turns yellow to
                    ' flag the empty click.
                    Label1.BackColor = System.Drawing.Color.Yellow
                    Label1.Text = "another point selected"

                End If

            Catch ex As Exception
                ' Errors such as a missing PM_Code field are shown in a message box instead of
                ' escaping the map event.
                MsgBox(ex.Message)
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Replaces the map's selection with features inside the polygon and walks them in order. Each
    ''' feature of the configured class overwrites ObjSelect_Manhool, so the last match wins. The
    ''' form closes afterwards even when nothing matched.
    ''' </summary>
    Private Sub SelectFeaturesPolygon(ByVal pMap As IMap, ByVal pPolygon As IPolygon)
        pMap.ClearSelection()
        TextBox1.Text = ""

        Dim pSelectionEnvironment As ISelectionEnvironment
        pSelectionEnvironment = New SelectionEnvironment
        ' The New combination method makes the polygon selection replace any earlier one instead
        ' of adding to it.
        pSelectionEnvironment.CombinationMethod = esriSelectionResultEnum.esriSelectionResultNew

        ' Cast polygon to IGeometry because we are passing the polygon as a shape.
        pMap.SelectByShape(pPolygon, pSelectionEnvironment, False)

        Dim pEnumFeature As IEnumFeature
        pEnumFeature = pMap.FeatureSelection
        Dim pEnumFeatureSetup As IEnumFeatureSetup
        pEnumFeatureSetup = pEnumFeature
        ' Requests all fields on the enumerated features so that PM_Code can be read from them.
        pEnumFeatureSetup.AllFields = True


        Dim flds11 As String() = New String(2) {"text1", "text2", "text3"}

        Dim feat As IFeature
        Dim dt As DataTable = New DataTable()


        Dim objset As Settings = New Settings
        Dim FtClass_Name As String = ""
        If objset.TypeSystem = 0 Then
            FtClass_Name = "ManhooltN2PM"
        ElseIf objset.TypeSystem = 1 Then
            FtClass_Name = "Valve"
        Else
            FtClass_Name = "Valve"
        End If

        ' The loop runs SelectionCount times and calls Next once per pass, so the enumeration must
        ' yield exactly that many features.
        For i As Integer = 0 To pMap.SelectionCount - 1
            feat = pEnumFeature.Next
            If feat.Class.AliasName = FtClass_Name Then
                ObjSelect_Manhool = feat.Value(feat.Fields.FindField("PM_Code"))
                FrmGozaresh_1.PM_Manhool = ObjSelect_Manhool
                DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Next
        Me.Close()

    End Sub
    ''' <summary>
    ''' Selects features with a dragged rectangle in screen coordinates X and Y. On a page layout,
    ''' the map under the point is found and given focus first, and the point is converted with that
    ''' map's transformation.
    ''' </summary>
    Public Sub OnMouseDown(ByVal X As Integer, ByVal Y As Integer)
        m_pHookHelper = New HookHelper
        m_pHookHelper.Hook = axMapControl1.Object

        Dim pMap As IMap
        Dim pActiveView As IActiveView
        Dim pMapPoint As IPoint
        Dim pGeometry As IGeometry
        Dim pRubberBand As IRubberBand
        Dim pHitGeoArea As IArea
        Dim pPoint As IPoint

        ' Convert screen coordinates to Map coordinates
        pMapPoint = m_pHookHelper.ActiveView.ScreenDisplay.DisplayTransformation.ToMapPoint(X, Y)

        pPoint = New ESRI.ArcGIS.Geometry.Point
        pPoint.X = X
        pPoint.Y = Y

        ' Identify the map to be selected by
        If TypeOf m_pHookHelper.ActiveView Is IPageLayout Then
            ' HitTestMap receives the raw screen X and Y placed in a point. If no map lies under
            ' the cursor, the method exits without selecting anything.
            pMap = m_pHookHelper.ActiveView.HitTestMap(pPoint)
            If pMap Is Nothing Then Exit Sub
            If Not pMap Is m_pHookHelper.FocusMap Then
                m_pHookHelper.ActiveView.FocusMap = pMap
            End If

            ' Convert to the coordinates of the selected Map
            pMapPoint = CType(pMap, IActiveView).ScreenDisplay.DisplayTransformation.ToMapPoint(X, Y)

        Else
            ' Focus Map is the map to be selected by
            pMap = m_pHookHelper.FocusMap
        End If

        pActiveView = pMap

        ' Track a rubber band rectangle and create a corresponding envelope geometry
        pRubberBand = New RubberEnvelope
        ' TrackNew blocks while the user drags and returns the rectangle as an envelope.
        pGeometry = pRubberBand.TrackNew(pActiveView.ScreenDisplay, Nothing)

        pHitGeoArea = pGeometry
        ' A plain click yields an empty or zero-area envelope. In that case a small envelope,
        ' built from a 5 by 5 pixel screen rectangle converted by TransformRect, is centred on the
        ' clicked map point, so a click still selects features under it.
        If pGeometry.IsEmpty = True OrElse pHitGeoArea.Area = 0 Then

            ' Use point to select within tolerance
            Dim pEnvelope As IEnvelope
            pEnvelope = New Envelope

            Dim rectRD As tagRECT
            rectRD.bottom = 0
            rectRD.left = 0
            rectRD.right = 5
            rectRD.top = 5
            With pActiveView.ScreenDisplay.DisplayTransformation
                .TransformRect(pEnvelope, rectRD, 4)
            End With
            pEnvelope.CenterAt(pMapPoint)
            pGeometry = pEnvelope
        End If


        ' Intersect the geometry with spatial reference of pMap
        pGeometry.SpatialReference = pMap.SpatialReference

        ' Select features by SelectByShape on IGeoSelection

        pMap.SelectByShape(pGeometry, Nothing, False)

        ' refresh display

        pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, pActiveView.Extent)

    End Sub
    ''' <summary>
    ''' Recolours layer 0 by its OBJECTID values. Because each OBJECTID is distinct, every feature
    ''' gets its own class.
    ''' </summary>
    Private Sub BtnAmaliyateLooleSabt_Click(sender As System.Object, e As System.EventArgs) Handles BtnAmaliyateLooleSabt.Click

        Dim pFLayer As ILayer
        pFLayer = axMapControl1.Layer(0)


        DefineUniqueValueRenderer(pFLayer, "OBJECTID")



    End Sub

#Region "Unique Value Renderer code"
    ''' <summary>
    ''' Builds a unique-value renderer on fieldName for the given layer. It scans every feature of
    ''' the display table and adds one solid fill symbol per new value. It then sizes a seeded
    ''' random colour ramp to the number of values and gives each value the next ramp colour. The
    ''' fixed seed of 43 makes repeated runs produce the same colours for the same set of values.
    ''' </summary>
    Public Function DefineUniqueValueRenderer(ByVal pGeoFeatureLayer As IGeoFeatureLayer, ByVal fieldName As String)
        ''Create a color ramp to be called upon when creating the default renderer
        Dim pRanColor As IRandomColorRamp
        pRanColor = New RandomColorRamp
        ' Colours are drawn only from saturation 20–40, value 85–100 and hue 76–188.
        pRanColor.MinSaturation = 20
        pRanColor.MaxSaturation = 40
        pRanColor.MinValue = 85
        pRanColor.MaxValue = 100
        pRanColor.StartHue = 76
        pRanColor.EndHue = 188
        pRanColor.UseSeed = True
        pRanColor.Seed = 43

        ''Create the unique value renderer
        Dim pUniqueValRend As IUniqueValueRenderer
        pUniqueValRend = New UniqueValueRenderer
        Dim SimpleFillSymbol As ISimpleFillSymbol
        SimpleFillSymbol = New SimpleFillSymbol
        SimpleFillSymbol.Style = esriSimpleFillStyle.esriSFSSolid
        SimpleFillSymbol.Outline.Width = 0.4

        pUniqueValRend.FieldCount = 1
        pUniqueValRend.Field(0) = fieldName
        pUniqueValRend.DefaultSymbol = CType(SimpleFillSymbol, ISymbol)

        ' Features whose value has no class fall back to the default solid symbol.
        pUniqueValRend.UseDefaultSymbol = True

        Dim pTable As IDisplayTable = CType(pGeoFeatureLayer, IDisplayTable)
        Dim pFCursor As IFeatureCursor = CType(pTable.SearchDisplayTable(Nothing, False), IFeatureCursor)
        Dim pFeature As IFeature = pFCursor.NextFeature
        Dim pFields As IFields = pFCursor.Fields
        ' i is the column index of fieldName; it is reused both for reading values and later for
        ' the field type check.
        Dim i As Integer = pFields.FindField(fieldName)


        Do Until pFeature Is Nothing

            Dim pFillSym As ISimpleFillSymbol
            pFillSym = New SimpleFillSymbol
            pFillSym.Style = esriSimpleFillStyle.esriSFSSolid
            pFillSym.Outline.Width = 0.4

            ''Add the uniquevalues to the renderer
            Dim pVal As String
            pVal = CStr(pFeature.Value(i))
            Dim bFound As Boolean = False

            ' Duplicate check by linear scan over the values added so far. For example, values
            ' "1","2","1" produce two classes, with the third feature matching u = 0.
            For u As Integer = 0 To pUniqueValRend.ValueCount - 1
                If pUniqueValRend.Value(u) = pVal Then
                    bFound = True
                    Exit For
                End If
            Next u

            'if this val has not been added, add to renderer.
            If bFound = False Then
                pUniqueValRend.AddValue(pVal, fieldName, pFillSym)
                pUniqueValRend.Label(pVal) = pVal
                pUniqueValRend.Symbol(pVal) = pFillSym
            End If
            pFeature = pFCursor.NextFeature
        Loop


        ''This is where the default renderer gets assigned
        pRanColor.Size = pUniqueValRend.ValueCount
        Dim bOk As Boolean
        pRanColor.CreateRamp(bOk)
        Dim pEnumColors As IEnumColors = pRanColor.Colors
        pEnumColors.Reset()

        For j As Integer = 0 To pUniqueValRend.ValueCount - 1
            Dim sVal As String
            sVal = pUniqueValRend.Value(j)
            ' Values converted to an empty string keep the symbol they were created with and do
            ' not consume a ramp colour.
            If sVal <> "" Then
                Dim psfsym As ISimpleFillSymbol
                psfsym = CType(pUniqueValRend.Symbol(sVal), ISimpleFillSymbol)
                psfsym.Color = pEnumColors.Next()
                pUniqueValRend.Symbol(sVal) = psfsym
            End If
        Next
        pUniqueValRend.ColorScheme = "Custom"


        ''Manually assigning the field type because checking the table doesn't always
        ''returns the correct field type (when working with Shapefiles).
        Dim pGeoDataTable As ITable
        pGeoDataTable = CType(pTable, ITable)
        Dim bIsStringField As Boolean
        bIsStringField = (pGeoDataTable.Fields.Field(i).Type = esriFieldType.esriFieldTypeString)
        ' Records whether the renderer field is a string so values are compared as text or as
        ' numbers.
        pUniqueValRend.FieldType(0) = bIsStringField


        pGeoFeatureLayer.Renderer = CType(pUniqueValRend, IFeatureRenderer)

        Dim pID As New UID
        pID.Value = "{683C994E-A17B-11D1-8816-080009EC732A}"
        ' Links the renderer to a property page by its class ID, so layer properties open that
        ' page for this renderer.
        pGeoFeatureLayer.RendererPropertyPageClassID = pID

    End Function
#End Region
End Class
