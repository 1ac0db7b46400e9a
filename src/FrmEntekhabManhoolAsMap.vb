' A map form for picking manholes (or valves) and sending them on as a work list. The form loads
' an ArcGIS map document, and the user collects features into GridViewSelectManhool_Tbl in two
' ways: by drawing a polygon on the map, or by typing a PM code. Each feature is kept only if
' Vista_Tag_Tbl has a tag for it, and Get_Vista_Tag passes that tag back through the shared
' Vista_Tag_id field. The save button copies the collected rows into FrmDastourManhoolMap's grid
' and closes the form. Separately, a date-range report is pivoted from View_ValueGrid into
' RadGridView2, and its selected rows can be highlighted and zoomed to on map layer 0.
Imports Telerik.WinControls.Localization
Imports Telerik.WinControls.UI.Localization
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.SystemUI
Imports ESRI
Imports Telerik.WinControls.UI
Imports ESRI.ArcGIS.ADF




Public Class FrmEntekhabManhoolAsMap

    Dim ObjSelectJoinPipe_Manhool As New SelectJoinPipe_Manhool
    Dim Gps_state As Boolean = False
    Public State As String = ""
    Public Scaned_Tag_id As String
    ''' <summary>
    ''' Set by Load_Map from the ActiveX map control. The other map code uses axMapControl1
    ''' directly.
    ''' </summary>
    Dim m_mapControl As IMapControl3 = Nothing
    Private Today_Date As String
    Dim objPersian As New System.Globalization.PersianCalendar()
    ''' <summary>
    ''' Find_Location(Integer, String) clears this flag on every call. Nothing else in this file
    ''' reads it.
    ''' </summary>
    Dim Is_Point_Selected As Boolean = False

    ''' <summary>
    ''' Holds the map last used by the two-argument Find_Location. The other map methods use their
    ''' own parameter or local pMap.
    ''' </summary>
    Dim pMap As IMap

    Public countrow As Integer = 1

    ''' <summary>
    ''' True while polygon-selection mode is armed. check() flips it, and the next map mouse-down
    ''' consumes it.
    ''' </summary>
    Dim Drow_Selection_Rectenge As Boolean = False
    Dim rowSelect As Integer
    Dim m_pHookHelper As IHookHelper
    Dim m_pCursorMove As System.Windows.Forms.Cursor
    Dim m_CommandsEnvironment As New CommandsEnvironmentClass
    ''' <summary>
    ''' Output slot of Get_Vista_Tag. It is reset to empty at the start of each lookup, so callers
    ''' test it right after the call.
    ''' </summary>
    Dim Vista_Tag_id As String = ""


    ''' <summary>
    ''' The grid localization provider is set before any grid data is shown. The map is loaded last,
    ''' so a map failure does not stop the activity list from loading.
    ''' </summary>
    Private Sub FrmEntekhabManhoolAsMap_Load(sender As Object, e As EventArgs) Handles Me.Load

        LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()

        DrpFaaliyat.SelectedIndex = 0

        Show_Faaliyat_List()
        Me.Cursor = Cursors.Default
        Load_Map()


    End Sub

    ''' <summary>
    ''' Binds the activity drop-down. show_info later reads SelectedValue as the Faaliyat_ID used in
    ''' both queries. If loading fails, a message is shown and the drop-down stays unbound.
    ''' </summary>
    Private Sub Show_Faaliyat_List()

        Dim AdoFaaliyatTbl As New ClsFaaliyat_Tbl
        Dim Fill_DataTable As New DataTable
        Try

            Fill_DataTable = AdoFaaliyatTbl.Fun_Faaliyat_Tbl_Select_ALL()
            DrpFaaliyat.DataSource = Fill_DataTable

            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"

        Catch ex As Exception

            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
            Exit Sub

        End Try

    End Sub


    ''' <summary>
    ''' The folder comes from the VB registry settings under Vista_proj_1/MySettings/PathMap, and a
    ''' fixed relative path to the .mxd is appended to it. Any failure (missing setting, file or
    ''' license) ends in a single message box, and the map stays empty.
    ''' </summary>
    Public Sub Load_Map()
        Try
            m_mapControl = DirectCast(axMapControl1.Object, IMapControl3)

            Dim PathMap As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(PathMap & "\Man1GIS-ok\Man1Project.mxd")
            'zoom to actual map extent
            m_mapControl.Extent = m_mapControl.FullExtent

            ' Toolbar items are added before the buddy is set, so every tool added here is hooked
            ' to the map control when SetBuddyControl runs.
            ArcGis_Menu()

            axToolbarControl1.SetBuddyControl(axMapControl1)

        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
            Exit Sub
        End Try
    End Sub

    Public Sub AddSchematicsCommandsToToolbarControl(toolbarControl As IToolbarControl)

    End Sub

    ''' <summary>
    ''' Fills the toolbar with navigation, identify, find, measure, hyperlink and selection tools.
    ''' An index of -1 appends an item at the end, and a True beginGroup flag starts a new group
    ''' before that item.
    ''' </summary>
    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar", _
                      -1, False, _
                      0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, _
                                   esriCommandStyles.esriCommandStyleIconOnly)

        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", -1, -1, False, 0, _
                                 esriCommandStyles.esriCommandStyleIconOnly)

        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", -1, -1, False, 0, _
                                esriCommandStyles.esriCommandStyleIconOnly)
        ' The page menu gets the toolbar's command pool and the map control as its hook.
        Dim pageMenu As IToolbarMenu
        pageMenu = New ToolbarMenu
        pageMenu.CommandPool = axToolbarControl1.CommandPool
        pageMenu.SetHook(axMapControl1)
        pageMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        pageMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        pageMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        pageMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconAndText)
        pageMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)

        axToolbarControl1.AddItem("esriControls.ControlsmapHyperlinkTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.controlsSelectFeaturesTool", 0, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly) '0 is for toolbar
        axToolbarControl1.AddItem("esriControls.controlsClearSelectionCommand", 0, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
    End Sub

    ''' <summary>
    ''' The toolbar is detached while the mode toggles and then re-attached to the map control.
    ''' </summary>
    Private Sub BtnSelection_Click(sender As Object, e As EventArgs) Handles BtnSelection.Click
        axToolbarControl1.SetBuddyControl(Nothing)
        check()
        axToolbarControl1.SetBuddyControl(axMapControl1)
    End Sub

    ''' <summary>
    ''' Two-state toggle. Armed shows a yellow button and a crosshair pointer; disarmed restores the
    ''' WhiteSmoke button and the default cursors. Each call switches to the other state.
    ''' </summary>
    Private Sub check()
        If Drow_Selection_Rectenge = False Then
            Drow_Selection_Rectenge = True
            BtnSelection.BackColor = Color.Yellow
            axMapControl1.MousePointer = esriControlsMousePointer.esriPointerCrosshair

        Else
            Drow_Selection_Rectenge = False
            BtnSelection.BackColor = Color.WhiteSmoke
            Me.Cursor = Cursors.Default
            axMapControl1.MousePointer = esriControlsMousePointer.esriPointerDefault
        End If
    End Sub

    ''' <summary>
    ''' When armed, TrackPolygon lets the user draw a polygon on the map and returns it only when
    ''' the sketch is finished. The selection runs on that polygon, and check() then disarms, so
    ''' each arming gives exactly one polygon selection.
    ''' </summary>
    Private Sub axMapControl1_OnMouseDown(sender As Object, e As IMapControlEvents2_OnMouseDownEvent) Handles axMapControl1.OnMouseDown

        If Drow_Selection_Rectenge = True Then
            SelectFeaturesPolygon(axMapControl1.Map, axMapControl1.TrackPolygon)
            check()
        End If

    End Sub
    ''' <summary>
    ''' Looks up the tag installed for a PM code. Only the first row's first column is used if
    ''' several rows match. With no match, or on any error (including a NULL tag that cannot convert
    ''' to String), Vista_Tag_id stays empty, so callers treat that case as "no tag".
    ''' </summary>
    Public Sub Get_Vista_Tag(PM_Code As String)
        Dim Table As New DataTable
        Dim Cmd As New SqlClient.SqlCommand
        Dim Connect As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Adapter As New SqlClient.SqlDataAdapter
        Vista_Tag_id = ""

        Try

            Connect.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Connect
            Cmd.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"
            Cmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            Adapter.SelectCommand = Cmd
            Adapter.SelectCommand.ExecuteNonQuery()
            Adapter.Fill(Table)

            ' The connection is closed here and again in Finally if it is still open, so each path
            ' leaves it closed.
            If (Connect.State = ConnectionState.Open) Then

                Connect.Close()

            End If

            If Table.Rows.Count > 0 Then
                Vista_Tag_id = Table.Rows(0)(0)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If (Connect.State = ConnectionState.Open) Then


                Connect.Close()

            End If
        End Try
    End Sub


    ''' <summary>
    ''' Replaces the map selection with everything the polygon touches, across all selectable
    ''' layers. It then walks pMap.FeatureSelection and appends a (tag, PM code) row to the grid for
    ''' each feature in the target class that has a tag. The grid is not cleared first, so repeated
    ''' polygons add to the earlier rows.
    ''' </summary>
    Private Sub SelectFeaturesPolygon(ByVal pMap As ESRI.ArcGIS.Carto.IMap, ByVal pPolygon As IPolygon)


        pMap.ClearSelection()
        TextBox1.Text = ""


        Dim selectionEnv As ISelectionEnvironment
        selectionEnv = New SelectionEnvironment()

        selectionEnv = DirectCast(selectionEnv, ISelectionEnvironment)

        ' esriSelectionResultNew makes the polygon replace any earlier selection rather than add
        ' to it.
        selectionEnv.CombinationMethod = ESRI.ArcGIS.Carto.esriSelectionResultEnum.esriSelectionResultNew

        pMap.SelectByShape(DirectCast(pPolygon, IGeometry), selectionEnv, False)


        Dim SelectFeature As IFeature
        Dim pEnumFeature As IEnumFeature
        pEnumFeature = DirectCast(pMap.FeatureSelection, IEnumFeature)

        Dim pEnumfeaturesetup As IEnumFeatureSetup
        pEnumfeaturesetup = DirectCast(pEnumFeature, IEnumFeatureSetup)
        ' AllFields = True makes the enumerated features carry every attribute, which is needed
        ' for the PM_Code read below.
        pEnumfeaturesetup.AllFields = True
        Dim MyS As New Settings
        Dim NoeSystem As String = ""
        ' Picks the class alias to accept from Settings.TypeSystem. For example, TypeSystem 0
        ' keeps only features whose class alias is ManhooltN2PM; 1 or any other value keeps only
        ' Valve features.
        Select Case MyS.TypeSystem
            Case 0
                NoeSystem = "ManhooltN2PM"
            Case 1
                NoeSystem = "Valve"
            Case Else
                NoeSystem = "Valve"
        End Select
        Dim Fields(1) As String

        Fields(0) = "text1"
        Fields(1) = "text2"
        ' The loop runs SelectionCount times and calls Next once per pass, so it visits each
        ' selected feature once, whatever its layer.
        For i As Integer = 0 To pMap.SelectionCount - 1 Step 1
            SelectFeature = pEnumFeature.Next

            If SelectFeature.Class.AliasName = NoeSystem Then
                Get_Vista_Tag(SelectFeature.Value(SelectFeature.Fields.FindField("PM_Code")))
                ' Features without a tag are dropped silently. Label7 is updated after each added
                ' row to show the grid's row count.
                If Vista_Tag_id <> "" Then

                    Fields = {Vista_Tag_id, SelectFeature.Value(SelectFeature.Fields.FindField("PM_Code")).ToString}

                    GridViewSelectManhool_Tbl.Rows.Add(Fields)
                    Label7.Text = GridViewSelectManhool_Tbl.Rows.Count.ToString

                End If
            End If


        Next


    End Sub

    ''' <summary>
    ''' Public click-or-drag selection at screen point X, Y; nothing in this file calls it. In a
    ''' page layout it first focuses the data frame under the point, so the screen-to-map conversion
    ''' uses that frame's transformation.
    ''' </summary>
    Public Sub OnMouseDown(X As Integer, Y As Integer)
        m_pHookHelper = New HookHelperClass()
        m_pHookHelper.Hook = axMapControl1.Object
        Dim pPoint As IPoint
        pPoint = m_pHookHelper.ActiveView.ScreenDisplay.DisplayTransformation.ToMapPoint(X, Y)

        Dim pGeometry As IGeometry
        Dim pView As IActiveView
        Dim pRubberEnv As IRubberBand
        Dim pArea As IArea
        Dim pMap As IMap
        Dim Pi As IPoint = New PointClass()
        Pi.X = CDbl(X)
        Pi.Y = CDbl(Y)

        If TypeOf m_pHookHelper.ActiveView Is IPageLayout Then


            'Use the IMap that is "under" the current location.
            pMap = m_pHookHelper.ActiveView.HitTestMap(Pi)

            If pMap Is Nothing Then Return
            'Set the data frame that has extent changed as the FocusMap
            If pMap IsNot m_pHookHelper.FocusMap Then
                m_pHookHelper.ActiveView.FocusMap = pMap
            End If
            pPoint = DirectCast(pMap, IActiveView).ScreenDisplay.DisplayTransformation.ToMapPoint(X, Y)
        Else
            pMap = m_pHookHelper.FocusMap
        End If

        pView = DirectCast(pMap, IActiveView)
        pRubberEnv = New RubberEnvelope()
        ' TrackNew lets the user drag a rubber-band rectangle. A plain click gives an empty or
        ' zero-area geometry, which is handled below.
        pGeometry = pRubberEnv.TrackNew(pView.ScreenDisplay, Nothing)
        pArea = DirectCast(pGeometry, IArea)

        ' A click is turned into a 5 by 5 device-unit rectangle, which TransformRect converts into
        ' pEnv and which is then centred on the clicked map point. This lets a single click still
        ' hit small point features.
        If pGeometry.IsEmpty OrElse pArea.Area = 0 Then
            Dim pEnv As IEnvelope = New Envelope()
            Dim rec As tagRECT
            rec.bottom = 0
            rec.left = 0
            rec.right = 5
            rec.top = 5
            Dim pDT As IDisplayTransformation = pView.ScreenDisplay.DisplayTransformation
            pDT.TransformRect(pEnv, rec, 4)
            pEnv.CenterAt(pPoint)
            pGeometry = pEnv
        End If

        ' The geometry gets the map's spatial reference so SelectByShape compares it in the same
        ' coordinate system as the layers.
        pGeometry.SpatialReference = pMap.SpatialReference
        pMap.SelectByShape(pGeometry, Nothing, False)
        ' Only the selection draw phase is refreshed, which is enough to show the new highlight.
        pView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, pView.Extent)

    End Sub

    ''' <summary>
    ''' Single quotes in the code are doubled so the code can sit inside a SQL string literal. For
    ''' example, the code O'1 becomes PM_Code = 'O''1'.
    ''' </summary>
    Private Sub GridViewSelectManhool_Tbl_CellDoubleClick(sender As Object, e As GridViewCellEventArgs) Handles GridViewSelectManhool_Tbl.CellDoubleClick

        Find_Location(0, "PM_Code = '" & Convert.ToString(GridViewSelectManhool_Tbl.CurrentRow.Cells("CodePM").Value).Replace("'", "''") & "'")

    End Sub

    ''' <summary>
    ''' Clears the map selection and any graphics, selects the features of one layer that match a
    ''' where clause, and zooms to them. It exits quietly if that layer is not a feature layer. A
    ''' bad clause or a layer index out of range ends in the catch's message.
    ''' </summary>
    Public Sub Find_Location(LayerNumber As Integer, condition_txt As String)
        Try
            pMap = axMapControl1.Map
            pMap.ClearSelection()
            Dim GraphicsContainer As IGraphicsContainer
            GraphicsContainer = DirectCast(pMap, IGraphicsContainer)
            GraphicsContainer.DeleteAllElements()

            Is_Point_Selected = False

            Dim activeView As IActiveView
            activeView = DirectCast(pMap, IActiveView)

            If Not TypeOf pMap.Layer(LayerNumber) Is IFeatureLayer Then
                Exit Sub
            End If

            Dim featureLayer As IFeatureLayer
            featureLayer = DirectCast(pMap.Layer(LayerNumber), IFeatureLayer)


            Dim featureSelection As IFeatureSelection
            featureSelection = DirectCast(featureLayer, IFeatureSelection)
            Dim queryFilter As IQueryFilter
            queryFilter = New QueryFilter()
            queryFilter.WhereClause = condition_txt

            ' The full-view refresh before selecting clears the old highlight; the selection-phase
            ' refresh afterwards draws the new one.
            activeView.PartialRefresh(esriViewDrawPhase.esriViewAll, Nothing, Nothing)
            featureSelection.SelectFeatures(queryFilter, esriSelectionResultEnum.esriSelectionResultNew, False)
            activeView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
            Dim pCmd As ICommand
            Dim idnt As New UID
            ' ControlsZoomToSelectedCommand is hooked to the map control and run directly, so the
            ' view fits the new selection.
            pCmd = New ControlsZoomToSelectedCommand
            pCmd.OnCreate(Me.axMapControl1.Object)
            pCmd.OnClick()

        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Manual add by PM code. A row is added only when a tag exists. The text box is cleared only
    ''' on success, so a wrong code stays in it for correction.
    ''' </summary>
    Private Sub BtnAmaliyateManhool_TblInsert_Click(sender As Object, e As EventArgs) Handles BtnAmaliyateManhool_TblInsert.Click
        Dim Fields(1) As String

        Fields(0) = "text1"
        Fields(1) = "text2"
        Dim Table As New DataTable
        Get_Vista_Tag(TxtPMCode.Text)
        If Vista_Tag_id <> "" Then

            Fields = {Vista_Tag_id, TxtPMCode.Text}

            GridViewSelectManhool_Tbl.Rows.Add(Fields)
            Label7.Text = GridViewSelectManhool_Tbl.Rows.Count.ToString
            TxtPMCode.Text = ""
        Else
            MsgBox("برای منهول مورد نظر تگی نصب نشده است", MsgBoxStyle.Critical, "یافت نشد")
        End If

    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If GridViewSelectManhool_Tbl.CurrentRow IsNot Nothing Then
            GridViewSelectManhool_Tbl.CurrentRow.Delete()
        End If
    End Sub

    ''' <summary>
    ''' Copies every collected row (tag, PM code, plus an empty third cell) into
    ''' FrmDastourManhoolMap's grid, then closes this form. With an empty grid, nothing is copied
    ''' and the form stays open.
    ''' </summary>
    Private Sub BtnAmaliyateManhoolSabt_Click(sender As Object, e As EventArgs) Handles BtnAmaliyateManhoolSabt.Click

        Dim Fields_AmaliyateManhool As String()
        Fields_AmaliyateManhool = New String(2) {}
        Fields_AmaliyateManhool(0) = "text1"
        Fields_AmaliyateManhool(1) = "text2"
        Fields_AmaliyateManhool(2) = "text3"

        If GridViewSelectManhool_Tbl.Rows.Count > 0 Then
            For i As Integer = 0 To GridViewSelectManhool_Tbl.Rows.Count - 1
                Fields_AmaliyateManhool = {GridViewSelectManhool_Tbl.Rows(i).Cells(0).Value.ToString, GridViewSelectManhool_Tbl.Rows(i).Cells(1).Value.ToString, ""}
                FrmDastourManhoolMap.GridViewAmaliyateManhool_Tbl.Rows.Add(Fields_AmaliyateManhool)
            Next
            Me.Close()

        End If
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        Dim Count As Integer = 0

        ' Both masked dates must have exactly 10 characters, the length of the yyyy/mm/dd form
        ' that the slicing below expects.
        If MaskedTextBox1.Text.Length <> 10 Then

            MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox1.Focus()

            Exit Sub
        End If

        If MaskedTextBox2.Text.Length <> 10 Then
            MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox2.Focus()

            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor
        ' Removes the separators. Left 4 takes the year, the last 2 of the first 7 take the month,
        ' and Right 2 takes the day, so "AAAA/BB/CC" becomes "AAAABBCC". Equal-length digit
        ' strings then compare in date order as text.
        Dim Date1 As String = Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox1.Text, 2)
        Dim Date2 As String = Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox2.Text, 2)
        show_info(Date1, Date2)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a PIVOT report for one activity and date range. Each archive row becomes one grid
    ''' row, with one column per field name from Create_Fields, filled by MIN(Value). The WHERE
    ''' clause slices Tarikhe_Sodour on the server in the same way as BtnShow, so both sides compare
    ''' yyyymmdd text.
    ''' </summary>
    Private Sub show_info(ByVal date1 As String, ByVal date2 As String)
        Dim Table As New DataTable
        Dim Cmd As New SqlClient.SqlCommand
        Dim Connect As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Adapter As New SqlClient.SqlDataAdapter
        Try
            Dim Fields As String
            Dim Faaliyat_id As Integer

            Faaliyat_id = DrpFaaliyat.SelectedValue
            Connect.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Connect
            ' The timeout is raised to five minutes because the pivot over the joined view can run
            ' long.
            Cmd.CommandTimeout = 5 * 60

            ' The field list is built into the SQL text itself, because PIVOT column names cannot
            ' be passed as parameters. If it comes back empty, the query is invalid and ends in
            ' the catch's message.
            Fields = Create_Fields(Faaliyat_id)


            ' When FrmBazres shows "ALL Area", no area filter is added. Otherwise the second
            ' branch also filters by FrmBazres.Current_Navahi_ID.
            If FrmBazres.Current_Navahi_title = "ALL Area" Then
                Cmd.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع'  , Name_Peyman as 'نام مجری' ," &
                          Fields & " FROM (SELECT dbo.View_ValueGrid.Value, dbo.View_ValueGrid.Archive_ID, dbo.View_ValueGrid.Field, dbo.View_ValueGrid.Faaliyate_Title, dbo.View_ValueGrid.PM_Code, dbo.View_ValueGrid.Tarikhe_Sodour, dbo.View_ValueGrid.Faaliyat_ID, dbo.View_ValueGrid.Saate_Ejra_Start, dbo.View_ValueGrid.Tarikhe_Ejra_Start, dbo.View_ValueGrid.ID_Sort, dbo.View_ValueGrid.Manategh_ID, dbo.View_ValueGrid.Navahi_ID, dbo.View_ValueGrid.Mantaghe_Title, dbo.View_ValueGrid.Nahiye_Title, dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman " & _
         "         FROM dbo.View_ValueGrid INNER JOIN dbo.Archive_Tbl ON dbo.View_ValueGrid.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN " & _
         " dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID " & _
         " WHERE (left(View_ValueGrid.Tarikhe_Sodour,4)+right(left(View_ValueGrid.Tarikhe_Sodour,7),2)+right(View_ValueGrid.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(View_ValueGrid.Tarikhe_Sodour,4)+right(left(View_ValueGrid.Tarikhe_Sodour,7),2)+right(View_ValueGrid.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and View_ValueGrid.Faaliyat_ID=@Faaliyat_ID   ) as sq      " & _
                "PIVOT (" & _
                "        MIN(Value)" & _
                "        FOR Field IN (" + Fields + ")" & _
                "           ) as p   order by ID_Sort"

                Cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                Cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id

            Else

                Cmd.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع'  , Name_Peyman as 'نام مجری' ," &
                    Fields & " FROM (SELECT dbo.View_ValueGrid.Value, dbo.View_ValueGrid.Archive_ID, dbo.View_ValueGrid.Field, dbo.View_ValueGrid.Faaliyate_Title, dbo.View_ValueGrid.PM_Code, dbo.View_ValueGrid.Tarikhe_Sodour, dbo.View_ValueGrid.Faaliyat_ID, dbo.View_ValueGrid.Saate_Ejra_Start, dbo.View_ValueGrid.Tarikhe_Ejra_Start, dbo.View_ValueGrid.ID_Sort, dbo.View_ValueGrid.Manategh_ID, dbo.View_ValueGrid.Navahi_ID, dbo.View_ValueGrid.Mantaghe_Title, dbo.View_ValueGrid.Nahiye_Title, dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman " & _
                    "         FROM dbo.View_ValueGrid INNER JOIN dbo.Archive_Tbl ON dbo.View_ValueGrid.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN " & _
                    " dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID " & _
                    " WHERE (left(View_ValueGrid.Tarikhe_Sodour,4)+right(left(View_ValueGrid.Tarikhe_Sodour,7),2)+right(View_ValueGrid.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(View_ValueGrid.Tarikhe_Sodour,4)+right(left(View_ValueGrid.Tarikhe_Sodour,7),2)+right(View_ValueGrid.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and View_ValueGrid.Faaliyat_ID=@Faaliyat_ID and View_ValueGrid.Navahi_ID=@Navahi_ID  ) as sq      " & _
                    "PIVOT (" & _
                    "        MIN(Value)" & _
                    "        FOR Field IN (" + Fields + ")" & _
                    "           ) as p   order by ID_Sort"

                Cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                Cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
                Cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID

            End If

            Adapter.SelectCommand = Cmd
            Adapter.SelectCommand.ExecuteNonQuery()
            Adapter.Fill(Table)

            ' An empty result shows an empty grid. The summary row below
            ' is rebuilt either way.
            RadGridView2.DataSource = Table


            Dim rsi As New GridViewSummaryRowItem
            ' Summary rows are cleared before one is inserted, so pressing Show repeatedly keeps a
            ' single count row.
            RadGridView2.MasterTemplate.SummaryRowsTop.Clear()

            rsi.Insert(0, New GridViewSummaryItem("کد آرشیو", "تعداد : {0} ", _
                                                Telerik.WinControls.UI.GridAggregateFunction.Count))

            RadGridView2.MasterTemplate.SummaryRowsTop.Insert(0, rsi)


        Catch ex As Exception
            MsgBox(ex.Message)

        Finally

            If (Connect.State = ConnectionState.Open) Then
                Connect.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Builds the PIVOT column list from the fields that StoredProcedure13 returns for the
    ''' activity. Each name is bracketed, and any ] is doubled, so rows A and B]x give "[A],
    ''' [B]]x]". With no rows, or after an error, the function returns Nothing.
    ''' </summary>
    Private Function Create_Fields(ByVal Faaliyat_id As Integer) As String
        Dim Table As New DataTable
        Dim Cmd As New SqlClient.SqlCommand
        Dim Connect As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Adapter As New SqlClient.SqlDataAdapter

        Try

            Connect.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Connect
            Cmd.CommandText = "StoredProcedure13"

            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            Adapter.SelectCommand = Cmd
            Adapter.SelectCommand.ExecuteNonQuery()
            Adapter.Fill(Table)

            Dim Fields As String
            For i As Integer = 0 To Table.Rows.Count - 1

                ' Fields starts as Nothing, and VB compares Nothing equal to "", so the first name
                ' goes in without a leading comma.
                If Fields = "" Then
                    Fields = "[" + Table.Rows(i)("Field").ToString.Replace("]", "]]") + "]"

                Else
                    Fields = Fields + ", " + "[" + Table.Rows(i)("Field").ToString.Replace("]", "]]") + "]"

                End If
            Next

            Return Fields

        Catch ex As Exception

            MsgBox(ex.Message)

        Finally

            If (Connect.State = ConnectionState.Open) Then
                Connect.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Joins the PM codes (third column) of the selected report rows into an OR clause, shows how
    ''' many rows were selected, and selects and zooms to them on layer 0. With no selected rows the
    ''' map is left unchanged and the count shows 0.
    ''' </summary>
    Private Sub multiselection()
        Dim Count As Integer = 0

        Dim condition_txt = ""
        For i As Integer = 0 To RadGridView2.Rows.Count - 1

            If RadGridView2.Rows(i).IsSelected = True Then
                Count = Count + 1


                If condition_txt = "" Then
                    condition_txt = condition_txt + "PM_code = '" & RadGridView2.Rows(i).Cells(2).Value.ToString.Replace("'", "''") & "'"
                Else
                    condition_txt = condition_txt + " or " + "PM_code = '" & RadGridView2.Rows(i).Cells(2).Value.ToString.Replace("'", "''") & "'"

                End If

            End If
        Next

        CountSelection.Text = Count.ToString

        If Not condition_txt = "" Then
            Find_Location(condition_txt)
        End If
    End Sub


    ''' <summary>
    ''' Same select-and-zoom steps as the two-argument overload, but fixed to layer 0. It uses a
    ''' local map variable and leaves Is_Point_Selected untouched.
    ''' </summary>
    Public Sub Find_Location(QueryTxt As String)
        Try
            Dim pMap As IMap = axMapControl1.Map
            pMap.ClearSelection()
            Dim GraphicsContainer As IGraphicsContainer
            GraphicsContainer = DirectCast(pMap, IGraphicsContainer)
            GraphicsContainer.DeleteAllElements()


            Dim activeView As IActiveView
            activeView = DirectCast(pMap, IActiveView)

            If Not TypeOf pMap.Layer(0) Is IFeatureLayer Then
                Exit Sub
            End If

            Dim featureLayer As IFeatureLayer
            featureLayer = DirectCast(pMap.Layer(0), IFeatureLayer)


            Dim featureSelection As IFeatureSelection
            featureSelection = DirectCast(featureLayer, IFeatureSelection)
            Dim queryFilter As IQueryFilter
            queryFilter = New QueryFilter()
            queryFilter.WhereClause = QueryTxt

            activeView.PartialRefresh(esriViewDrawPhase.esriViewAll, Nothing, Nothing)
            featureSelection.SelectFeatures(queryFilter, esriSelectionResultEnum.esriSelectionResultNew, False)
            activeView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
            Dim pCmd As ICommand
            Dim idnt As New UID
            pCmd = New ControlsZoomToSelectedCommand
            pCmd.OnCreate(Me.axMapControl1.Object)
            pCmd.OnClick()
        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
            Exit Sub
        End Try

    End Sub

    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        multiselection()

    End Sub
End Class
