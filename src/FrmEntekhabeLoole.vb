' Lets the user collect pipe rows in a Telerik grid and pass them to FrmAmaliyateLooleSabt, using
' an ArcGIS map control. On load, the map document is read from a folder kept in the application's
' registry settings and the toolbar is built. Rows reach the grid in two ways: by drawing a
' polygon on the map after arming BtnSelection, or by typing two PM codes. Both paths look the
' pipe up through the shared SelectJoinPipe_Manhool object and add the same four columns:
' OBJECTID, start PM code, end PM code, L_ID. Double-clicking a row zooms the map to that feature
' in layer 0.
Imports Telerik.WinControls.UI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.ADF
Imports ESRI.ArcGIS.SystemUI


Public Class FrmEntekhabeLoole
    ''' <summary>
    ''' One query object shared by every lookup on the form. Its input properties are set just
    ''' before each Fun_ call, so a value from an earlier lookup stays until it is overwritten.
    ''' </summary>
    Dim ObjSelectJoinPipe_Manhool As New SelectJoinPipe_Manhool


    Private Sub FrmEntekhabeLoole_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.Default
        Load_Map()

    End Sub


    Dim Gps_state As Boolean = False
    Public State As String = ""
    Public Scaned_Tag_id As String

#Region "بارگذاری نقشه"
    Dim m_mapControl As ESRI.ArcGIS.Controls.IMapControl3 = Nothing
    Dim Today_Date As String
    Dim objPersian As Globalization.PersianCalendar = New System.Globalization.PersianCalendar

    ''' <summary>
    ''' Reset to False by Find_Location whenever the map selection and graphics are cleared.
    ''' </summary>
    Dim Is_Point_Selected As Boolean = False
    ''' <summary>
    ''' Filled by Find_Location. SelectFeaturesPolygon and OnMouseDown use their own pMap parameter
    ''' or local instead of this field.
    ''' </summary>
    Dim pMap As IMap


    Public Sub Load_Map()
        Try
            m_mapControl = DirectCast(axMapControl1.Object, ESRI.ArcGIS.Controls.IMapControl3)
            ' GetSetting reads the per-user VB settings store. A fixed subfolder and .mxd name are
            ' appended to the stored folder, and any failure while loading falls into the Catch
            ' below.
            Dim MxdPath As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(MxdPath + "\Man1GIS-ok - Vaziyat_Make\Man1Project.mxd")
            ' Starts at full extent so the whole map document is visible rather than the extent
            ' saved in the .mxd.
            m_mapControl.Extent = m_mapControl.FullExtent
            ArcGis_Menu()
            ' The buddy is set only after all items are added, so every toolbar command and tool
            ' is hooked to this map control.
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub
    Public Sub AddSchematicsCommandsToToolbarControl(ByVal toolbarControl As IToolbarControl)

    End Sub

    Private Sub ArcGis_Menu()


        ' Index -1 appends the standard navigation toolbar after any items already on the toolbar.
        Me.axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar", -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ''Add the Identify tool to the toolbar.
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", , , True)
        'Add the Find command to the toolbar.
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", , , , , esriCommandStyles.esriCommandStyleIconOnly)
        'Add the Measure tool to the toolbar.
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", , , , , esriCommandStyles.esriCommandStyleIconOnly)


        'Add the Page Zoom Tools menu to the toolbar.
        Dim toolbarMenu As IToolbarMenu = New ToolbarMenuClass()
        ' The popup menu uses the toolbar's command pool, so its commands come from the same pool
        ' as the toolbar's.
        toolbarMenu.CommandPool = axToolbarControl1.CommandPool

        'Create a popup menu on the toolbar.
        toolbarMenu.SetHook(axMapControl1)

        'Add items set to LargeICon, ItemText and GrouRef to the popup.
        toolbarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", , , , esriCommandStyles.esriCommandStyleIconAndText)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", , , , esriCommandStyles.esriCommandStyleIconAndText)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", , , , esriCommandStyles.esriCommandStyleIconAndText)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", , , True, esriCommandStyles.esriCommandStyleIconAndText)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", , , , esriCommandStyles.esriCommandStyleIconAndText)

        ''Add the Hyperlink tool to the toolbar.
        axToolbarControl1.AddItem("esriControls.ControlsmapHyperlinkTool", , , True)

        'Add the Select Feature tool to the toolbar.
        axToolbarControl1.AddItem("esriControls.ControlsSelectFeaturesTool", 0, -1)
        ' Subtype 0 and index -1 place the clear-selection command at the end, next to the select
        ' tool.
        axToolbarControl1.AddItem("esriControls.controlsClearSelectionCommand", 0, -1)


    End Sub

    ''' <summary>
    ''' True while BtnSelection is armed, meaning the next mouse-down on the map tracks a selection
    ''' polygon instead of acting as a normal map click.
    ''' </summary>
    Dim Drow_Selection_Rectenge As Boolean

    Private Sub BtnSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelection.Click
        ' The toggle runs while the toolbar is unhooked from the map, and the toolbar is hooked
        ' back right after.
        axToolbarControl1.SetBuddyControl(Nothing)
        check()
        axToolbarControl1.SetBuddyControl(axMapControl1)
    End Sub

    ''' <summary>
    ''' Flips the armed state. Arming paints the button yellow and shows a crosshair; disarming
    ''' restores WhiteSmoke and the default pointers. Calling it twice returns to the starting
    ''' state.
    ''' </summary>
    Private Sub check()
        If Drow_Selection_Rectenge = False Then
            Drow_Selection_Rectenge = True
            BtnSelection.BackColor = Color.Yellow
            axMapControl1.MousePointer = esriControlsMousePointer.esriPointerCrosshair

        Else
            Drow_Selection_Rectenge = False
            BtnSelection.BackColor = Color.WhiteSmoke
            Cursor = Cursors.Default
            axMapControl1.MousePointer = esriControlsMousePointer.esriPointerDefault

        End If

    End Sub

    ''' <summary>
    ''' TrackPolygon returns only once the user finishes the polygon. check() then disarms the flag,
    ''' so one press of BtnSelection gives exactly one polygon selection.
    ''' </summary>
    Private Sub axMapControl1_OnMouseDown(ByVal sender As Object, ByVal e As ESRI.ArcGIS.Controls.IMapControlEvents2_OnMouseDownEvent) Handles axMapControl1.OnMouseDown
        If Drow_Selection_Rectenge = True Then
            SelectFeaturesPolygon(axMapControl1.Map, axMapControl1.TrackPolygon())
            check()
            Exit Sub
        End If

    End Sub


#End Region

    Public countrow As Integer = 1
    Dim rowSelect As Integer
    Dim m_pHookHelper As IHookHelper
    Dim m_pCursorMove As System.Windows.Forms.Cursor
    Dim m_CommandsEnvironment As New CommandsEnvironmentClass

    ''' <summary>
    ''' Replaces the map selection with the features the polygon selects across all layers. Every
    ''' selected feature whose class alias is "Pipe" is looked up by its L_ID field, and a grid row
    ''' is appended when the lookup returns data. The grid is never cleared here, so the same pipe
    ''' selected twice is added twice.
    ''' </summary>
    Private Sub SelectFeaturesPolygon(ByVal pMap As IMap, ByVal pPolygon As IPolygon)
        ' clear the current selection
        pMap.ClearSelection()

        TextBox1.Text = ""
        ' Selecting feature from the selected Polygon
        Dim featureSelection As ISelectionEnvironment
        featureSelection = New SelectionEnvironmentClass
        featureSelection.CombinationMethod = ESRI.ArcGIS.Carto.esriSelectionResultEnum.esriSelectionResultNew
        pMap.SelectByShape(pPolygon, featureSelection, False)

        Dim myenumFeature As IEnumFeature
        Dim myEnumFeatureSetup As IEnumFeatureSetup

        Dim items() As String = {"text1", "text2", "text3"} 'own the items of the row.
        myenumFeature = pMap.FeatureSelection
        myEnumFeatureSetup = myenumFeature
        ' Asks the enumeration to fetch all fields, so later feature.Value reads can reach L_ID
        ' and OBJECTID.
        myEnumFeatureSetup.AllFields = True

        Dim feature As IFeature
        Dim maxfield As New DataTable
        ' SelectionCount covers every layer, and the loop pulls exactly that many features from
        ' the same enumeration with Next.
        For i As Integer = 0 To pMap.SelectionCount - 1


            feature = myenumFeature.Next
            If (feature.Class.AliasName = "Pipe") Then

                ' The lookup's OBJECTID property is filled from the feature's L_ID field, not from
                ' its OBJECTID field.
                ObjSelectJoinPipe_Manhool.OBJECTID = feature.Value(feature.Fields.FindField("L_ID"))
                maxfield = ObjSelectJoinPipe_Manhool.Fun_JoinPipe_Manhool_Select_By_OBJECTID() 'انجام عملیات انتخاب لوله با توجه به شناسه لوله
                If maxfield.Rows.Count > 0 Then
                    ' Only the first returned row is used. For example, a feature with OBJECTID 12
                    ' and L_ID 40 becomes the row 12, start code, end code, 40.
                    items = New String() {feature.Value(feature.Fields.FindField("OBJECTID")).ToString, maxfield.Rows(0).Item("PMcode_Ebteda").ToString.ToString, maxfield.Rows(0).Item("PMCode_Enteha").ToString.ToString, feature.Value(feature.Fields.FindField("L_ID")).ToString}
                    GridViewSelectPipe_Tbl.Rows.Add(items)

                End If

            End If


        Next

    End Sub

    ''' <summary>
    ''' Selects features with a dragged rectangle. The screen point is turned into map coordinates;
    ''' in a page layout, the map under the click becomes the focus map and the point is converted
    ''' with that map's own transformation.
    ''' </summary>
    Public Sub OnMouseDown(ByVal X As Integer, ByVal Y As Integer)
        ' Select the features inside a tracked rectangle by setting the selection on the map

        m_pHookHelper = New HookHelperClass
        m_pHookHelper.Hook = axMapControl1.Object
        Dim pPoint As IPoint = m_pHookHelper.ActiveView.ScreenDisplay.DisplayTransformation.ToMapPoint(X, Y)

        Dim pActiveView As IActiveView

        Dim pMap As IMap = Nothing
        Dim pGeometry As IGeometry = Nothing
        Dim pRubberBand As IRubberBand = Nothing

        Dim pClickedPoint As IPoint = New PointClass

        Dim pArea As IArea
        pClickedPoint.X = X : pClickedPoint.Y = Y
        'Monitor to see if the view is a PageLayout or not 
        'Treat the active view as data view or source data
        If TypeOf m_pHookHelper.ActiveView Is ESRI.ArcGIS.Carto.IPageLayout Then
            pMap = m_pHookHelper.ActiveView.HitTestMap(pClickedPoint)
            If pMap Is Nothing Then Exit Sub

            If pMap IsNot m_pHookHelper.FocusMap Then
                m_pHookHelper.ActiveView.FocusMap = pMap
            End If
            pPoint = DirectCast(pMap, IActiveView).ScreenDisplay.DisplayTransformation.ToMapPoint(X, Y)
        Else
            pMap = m_pHookHelper.FocusMap
        End If
        pActiveView = DirectCast(pMap, IActiveView)

        ' determine the selection envelope by tracking a rectangle
        pRubberBand = New RubberEnvelope
        pGeometry = pRubberBand.TrackNew(pActiveView.ScreenDisplay, Nothing)
        pArea = DirectCast(pGeometry, IArea)

        ' A click without a drag gives an empty or zero-area envelope. In that case a 5 by 5 pixel
        ' box is converted to map units at the current scale and centered on the clicked point, so
        ' a single click still selects what lies under it.
        If pGeometry.IsEmpty OrElse pArea.Area = 0 Then
            ' create a new Envelope if the TrackNew returns an empty geometry
            Dim pEnv As IEnvelope = New EnvelopeClass

            'Set the x and y of each envelope corner
            'Transform a rectangle's size from pixels to map units
            Dim rect As tagRECT
            rect.bottom = 0 : rect.left = 0 : rect.right = 5 : rect.top = 5
            Dim pDisp As IDisplayTransformation = pActiveView.ScreenDisplay.DisplayTransformation

            pDisp.TransformRect(pEnv, rect, esriDisplayTransformationEnum.esriTransformToMap)
            pEnv.CenterAt(pPoint)

            pGeometry = pEnv
        End If

        Dim pDataSpatialRef As ISpatialReference

        pDataSpatialRef = pMap.SpatialReference
        ' Gives the tracked geometry the map's spatial reference so SelectByShape compares it in
        ' the map's coordinate system.
        pGeometry.SpatialReference = pDataSpatialRef

        ' Passing Nothing makes the map use its default selection environment rather than the
        ' esriSelectionResultNew setting used in SelectFeaturesPolygon.
        pMap.SelectByShape(pGeometry, Nothing, False)

        'Refresh the display
        pActiveView.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeoSelection, Nothing, pActiveView.Extent)

    End Sub


    Private Sub GridViewSelectPipe_Tbl_CellDoubleClick(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles GridViewSelectPipe_Tbl.CellDoubleClick
        ' Builds a where clause such as "OBJECTID = 12" from the current row. It always searches
        ' layer 0, so that layer must hold the features whose OBJECTID the grid shows.
        Find_Location(0, "OBJECTID = " & GridViewSelectPipe_Tbl.CurrentRow.Cells("OBJECTID").Value.ToString)
    End Sub


    ''' <summary>
    ''' Clears the selection and all graphics, then selects the features in the given layer that
    ''' match condition_txt and zooms to them. It leaves early if that layer is not a feature layer,
    ''' and any exception ends in a message box.
    ''' </summary>
    Public Sub Find_Location(ByVal LayerNumber As Integer, ByVal condition_txt As String)
        Try


            pMap = Me.axMapControl1.Map
            pMap.ClearSelection()

            Dim pGraphicsContainer As IGraphicsContainer = TryCast(pMap, IGraphicsContainer)
            pGraphicsContainer.DeleteAllElements()
            Is_Point_Selected = False
            Dim pActiveView As IActiveView = TryCast(pMap, IActiveView)


            If Not (TypeOf pMap.Layer(LayerNumber) Is IFeatureLayer) Then Exit Sub
            Dim pFeatureLayer As IFeatureLayer = TryCast(pMap.Layer(LayerNumber), IFeatureLayer)
            Dim pFeatureSelection As IFeatureSelection = TryCast(pFeatureLayer, IFeatureSelection)
            Dim pQueryFilter As IQueryFilter = New QueryFilter
            pQueryFilter.WhereClause = condition_txt

            ' The refresh before the selection redraws the area of the old selection; the one
            ' after draws the new one.
            pActiveView.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
            pFeatureSelection.SelectFeatures(pQueryFilter, esriSelectionResultEnum.esriSelectionResultNew, False)
            pActiveView.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)

            Dim pUID As New UID
            ' The stock zoom-to-selected command is created against this map control and run
            ' directly, so the view fits whatever SelectFeatures just chose.
            Dim pCmd As ICommand = New ControlsZoomToSelectedCommand
            pCmd.OnCreate(Me.axMapControl1.Object)
            pCmd.OnClick()

        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try

    End Sub
 
    ''' <summary>
    ''' Looks up a pipe by the typed start and end PM codes and adds the first match as a grid row.
    ''' The text boxes are cleared only on success; no match shows a critical message box and keeps
    ''' the typed codes.
    ''' </summary>
    Private Sub BtnAmaliyateLoole_TblInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAmaliyateLoole_TblInsert.Click
        Dim maxfield As DataTable

        Dim items() As String = {"text1", "text2", "text3"} 'own the items of the row.
        maxfield = New DataTable
        ObjSelectJoinPipe_Manhool.PMcode_Ebteda = TxtPMCodeEbteda.Text
        ObjSelectJoinPipe_Manhool.PMCode_Enteha = TxtPMCodeEnteha.Text
        maxfield = ObjSelectJoinPipe_Manhool.Fun_JoinPipe_Manhool_Select_By_CodePM()
        If maxfield.Rows.Count > 0 Then
            ' Uses the same column order as SelectFeaturesPolygon, but here OBJECTID and L_ID both
            ' come from the lookup table instead of the map feature.
            items = New String() {maxfield.Rows(0).Item("OBJECTID").ToString, maxfield.Rows(0).Item("PMcode_Ebteda").ToString, maxfield.Rows(0).Item("PMCode_Enteha").ToString, maxfield.Rows(0).Item("L_ID").ToString}
            GridViewSelectPipe_Tbl.Rows.Add(items)
            TxtPMCodeEbteda.Text = ""
            TxtPMCodeEnteha.Text = ""
        Else
            MsgBox("لوله با کد های منهول معرفی شده یافت نشد", MsgBoxStyle.Critical, "یافت نشد")
        End If


    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        ' Deletes only when the current row is a data row, so the call does nothing when no row is
        ' current or when the current row is a non-data row such as the new-row line.
        If Not (TypeOf GridViewSelectPipe_Tbl.CurrentRow Is GridViewDataRowInfo) Then Exit Sub
        GridViewSelectPipe_Tbl.CurrentRow.Delete()
    End Sub

    ''' <summary>
    ''' Copies the grid's rows, four cells each turned into text, into GridViewAmaliyateLoole_Tbl on
    ''' FrmAmaliyateLooleSabt, then closes this form.
    ''' </summary>
    Private Sub BtnAmaliyateLooleSabt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAmaliyateLooleSabt.Click
        Dim items() As String = {"text1", "text2", "text3"} 'own the items of the row.
        If GridViewSelectPipe_Tbl.Rows.Count > 0 Then

            For i As Integer = 0 To GridViewSelectPipe_Tbl.Rows.Count - 1
                items = New String() {GridViewSelectPipe_Tbl.Rows(i).Cells(0).Value.ToString, GridViewSelectPipe_Tbl.Rows(i).Cells(1).Value.ToString, GridViewSelectPipe_Tbl.Rows(i).Cells(2).Value.ToString, GridViewSelectPipe_Tbl.Rows(i).Cells(3).Value.ToString}
                FrmAmaliyateLooleSabt.GridViewAmaliyateLoole_Tbl.Rows.Add(items)
                Me.Close()
            Next

        End If

    End Sub

End Class
