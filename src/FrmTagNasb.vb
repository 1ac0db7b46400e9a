' Lists the PM codes stored in the SQL Server table TagNasb in a grid, loads a map document into
' an ArcGIS map control, and highlights the chosen grid rows on the map. On load it sets grid
' localization, loads the map and its toolbar, then fills the grid, selects every row and adds a
' count summary row. The show-all button copies the codes of the selected rows into an Access
' table in the map folder with a flag of 1. It then calls Find_Location, which selects the
' matching features in the map's first layer and zooms to them. Both the map file and the Access
' file are found through the same registry setting.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports Telerik.WinControls.Localization
Imports System.Data
Imports System.Data.SqlClient
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Display
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI.Localization
Public Class FrmTagNasb
    Dim m_mapControl As IMapControl3 = Nothing

    Private Sub FrmTagNasb_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Set before show_info binds the grid, so the grid's built-in text comes from PersianRGLP.
        LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP
        Load_Map_and_Show_Location()
        ' The wait cursor covers only the database load, not the map load above it.
        Me.Cursor = Cursors.WaitCursor
        show_info()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub show_info()
        Dim DT As New DataTable
        Dim Conection1 As New SqlConnection(ClsConnectionString.MyConnection)
        Dim command1 As New SqlCommand
        Try
            Conection1.Open()
            command1.CommandType = CommandType.Text
            command1.Connection = Conection1
            ' The column alias must match the column name used by the summary item below, or the
            ' count will not find its column.
            command1.CommandText = "SELECT Code_PM as 'کد pm' FROM TagNasb"
            Dim adapter_load As New SqlDataAdapter(command1)
            adapter_load.Fill(DT)
            Dim result As Integer = DT.Rows.Count
            ' On an empty result the grid keeps its previous DataSource, but the summary row is
            ' still rebuilt.
            If result > 0 Then
                RadGridView2.DataSource = DT
                ' Every row starts selected, so pressing the show-all button right after load
                ' flags every code.
                For i As Integer = 0 To RadGridView2.Rows.Count - 1
                    RadGridView2.Rows(i).IsSelected = True
                Next i
            End If
            'Show Sum Row
            Dim summaryRowItem As New GridViewSummaryRowItem()
            ' Clearing first keeps repeated calls from stacking extra summary rows.
            RadGridView2.MasterTemplate.SummaryRowsTop.Clear()
            summaryRowItem.Insert(0, New GridViewSummaryItem("کد pm", "تعداد : {0} ", GridAggregateFunction.Count))
            RadGridView2.MasterTemplate.SummaryRowsTop.Insert(0, summaryRowItem)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The Finally block closes the connection after both success and failure.
            If Conection1.State = ConnectionState.Open Then _
            Conection1.Close()
        End Try
    End Sub
    Sub Load_Map_and_Show_Location()

        Try
            m_mapControl = CType(axMapControl1.Object, IMapControl3)
            Dim EsriStr As String
            ' The same key is read in multiselection, so the map and the Access file resolve to
            ' the same Man1GIS-ok folder.
            EsriStr = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(EsriStr & "\Man1GIS-ok\Man1Project.mxd")
            ' Starts the view at the full extent of all layers.
            m_mapControl.Extent = m_mapControl.FullExtent
            'Build ArcMap Toolbar and Menu
            ArcGis_Menu()
            ' Binds the toolbar's tools to the map control so they act on the loaded map.
            axToolbarControl1.SetBuddyControl(axMapControl1)

        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub

    Private Sub ArcGis_Menu()
        ' An index of -1 appends each item at the end of the toolbar.
        Me.axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar", -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        Me.axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        Me.axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        Me.axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        'Toolbar Selection Back and Forword

        Dim toolbarMenu As IToolbarMenu
        toolbarMenu = New ToolbarMenu
        ' Sharing the toolbar's command pool lets the menu reuse the command instances the toolbar
        ' already created.
        toolbarMenu.CommandPool = axToolbarControl1.CommandPool
        toolbarMenu.SetHook(axMapControl1)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        ' True starts a new group, which puts a separator before the back and forward items.
        toolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconAndText)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
    End Sub
    Public Sub Find_Location(ByVal QueryTxt As String)
        Try
            Dim pmap As IMap
            pmap = axMapControl1.Map
            ' Old selections and graphics are cleared first, so each call shows only the new
            ' result.
            pmap.ClearSelection()
            Dim pGraphicsContainer As IGraphicsContainer
            pGraphicsContainer = CType(pmap, IGraphicsContainer)
            pGraphicsContainer.DeleteAllElements()

            Dim pactiveview As IActiveView
            pactiveview = CType(pmap, IActiveView)

            ' Only the first layer is queried; if it is not a feature layer, the method returns
            ' with the map already cleared.
            If Not TypeOf pmap.Layer(0) Is IFeatureLayer Then
                Exit Sub
            End If

            Dim pFeatLayer As IFeatureLayer
            pFeatLayer = CType(pmap.Layer(0), IFeatureLayer)
            Dim pFeatSel As IFeatureSelection
            pFeatSel = CType(pFeatLayer, IFeatureSelection)

            Dim queryFilter As IQueryFilter
            queryFilter = New QueryFilterClass
            ' The text is used as-is as the attribute where clause; multiselection passes
            ' SelectedFlag = 1, so the layer must expose that field.
            queryFilter.WhereClause = QueryTxt
            ' This refresh erases the old selection, and the one after SelectFeatures draws the
            ' new one.
            pactiveview.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
            ' esriSelectionResultNew replaces any prior selection, and False selects all matches,
            ' not just one.
            pFeatSel.SelectFeatures(queryFilter, esriSelectionResultEnum.esriSelectionResultNew, False)
            pactiveview.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)


            Dim m_Cmd As ICommand
            Dim command_uid As UID
            command_uid = New UIDClass

            m_Cmd = New ControlsZoomToSelectedCommandClass
            ' OnCreate hooks the command to the map control; OnClick then zooms to the features
            ' just selected.
            m_Cmd.OnCreate(axMapControl1.Object)
            m_Cmd.OnClick()

        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try
    End Sub
    Private Sub multiselection()
        Dim i As Integer = 0
        Dim QueryTxt As String = ""
        Dim oleCnt As New System.Data.OleDb.OleDbConnection
        Dim oleCmd As New System.Data.OleDb.OleDbCommand
        Dim oleAdp As New System.Data.OleDb.OleDbDataAdapter
        Dim DT As New DataTable
        Dim EsriStr As String
        'remove selection features
        EsriStr = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
        ' Uses the Jet 4.0 provider on an .mdb file stored beside the map document.
        oleCnt.ConnectionString() = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EsriStr & "\Man1GIS-ok\SelectFeture.mdb"
        oleCmd.Connection = oleCnt
        ' Emptying the table first means only the current selection carries the flag.
        oleCmd.CommandText = "Delete * from SelectedFeture"
        oleAdp.SelectCommand = oleCmd
        Try
        oleCnt.Open()
        oleCmd.ExecuteNonQuery()
        oleCnt.Close()
        DT.Dispose()
        oleAdp.Dispose()
        oleCmd.Dispose()
        oleCnt.Dispose()
        'End remove selection features
        oleCnt.ConnectionString() = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EsriStr & "\Man1GIS-ok\SelectFeture.mdb"
        oleCmd.Connection = oleCnt
        oleCnt.Open()
        ' Each selected row becomes one row in the table; unselected rows are left out.
        For k As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(k).IsSelected = True Then
                i = i + 1
                ' OleDb binds the ? placeholder by position, so the name given to the parameter
                ' does not affect binding.
                oleCmd.CommandText = "INSERT INTO SelectedFeture (PMCode,SelectedFlag)VALUES(?,1)"
                oleCmd.Parameters.Clear()
                ' Cells(0) is the PM code column, the only column the query returns.
                oleCmd.Parameters.AddWithValue("@PMCode", RadGridView2.Rows(k).Cells(0).Value.ToString)
                oleAdp.SelectCommand = oleCmd
                oleCmd.ExecuteNonQuery()
            End If
        Next
        oleCnt.Close()
        DT.Dispose()
        oleAdp.Dispose()
        oleCmd.Dispose()
        oleCnt.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' On any database error the map query is skipped.
            Exit Sub
        Finally
            If oleCnt.State = ConnectionState.Open Then _
            oleCnt.Close()
        End Try
        ' The map query is always the fixed flag test, so the condition that follows is always
        ' true.
        QueryTxt = "SelectedFlag = 1"
        If QueryTxt <> "" Then
            Find_Location(QueryTxt)

        End If
        If QueryTxt <> "" Then
            Find_Location(QueryTxt)

        End If

    End Sub

    ''' <summary>
    ''' Writes the selected codes to the Access table and then shows them on the map.
    ''' </summary>
    Private Sub BtnShowAllPoint_Click(sender As Object, e As EventArgs) Handles BtnShowAllPoint.Click
        multiselection()
    End Sub
End Class
