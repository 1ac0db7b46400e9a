' When the form loads, it empties the VideoMetri table of an Access database and then opens a map
' document in the map control. Both files sit in a subfolder of a base path that is read from the
' stored application settings under the key PathMap. Load_Map then sets up the buddy toolbar
' through ArcGis_Menu: navigation, identify, find, measure, hyperlink and selection tools. The
' delete has to succeed first, because any exception it raises leaves the Load handler before the
' map is loaded.
Imports DirectShowLib.DES
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Controls
Imports System.Data.OleDb
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Geometry

Public Class frmMapGrade

    Dim Gps_state As Boolean = False
    Public State As String = ""
    Public Scaned_Tag_id As String
    ''' <summary>
    ''' Stays Nothing until Load_Map takes the interface from the ActiveX map control.
    ''' </summary>
    Private m_mapControl As IMapControl3 = Nothing
    Dim Today_Date As String
    Dim objPersian As New System.Globalization.PersianCalendar()
    Dim Is_Point_Selected As Boolean = False
    Dim pMap As IMap
    Dim Drow_Selection_Rectenge As Boolean = False
    Dim m_pHookHelper As IHookHelper
    Dim m_pCursorMove As System.Windows.Forms.Cursor
    Dim PortName As Integer
    Dim BR As String = "4800"
    Dim dbit As String = "8"
    Dim stopBit As Integer = 1
    Public g_pFeedManager As IRealTimeFeedManager
    Dim pGpsDisplay As IGpsDisplayProperties

    ''' <summary>
    ''' Runs deleteAccess, then a test open of the database, then Load_Map. Only Load_Map traps its
    ''' own errors, so a failure in either earlier step stops the map from loading.
    ''' </summary>
    Private Sub frmMapGrade_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.Default

        Dim ShapePath As String
        ' deleteAccess and Load_Map read this same setting, so all three steps resolve files under
        ' one base folder.
        ShapePath = GetSetting("Vista_proj_1", "MySettings", "PathMap")

#Region "Delete Access Table"
        Call deleteAccess()

#End Region

        Dim Sqldt As New DataTable
        Dim SqlCon As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
        Dim SqlCmd As New SqlClient.SqlCommand
        Dim sqlda As New SqlClient.SqlDataAdapter

        Dim Pco_2 As New SelectJoinPipe_Manhool
        Dim oledbcon As New OleDbConnection
        Dim oledbcmd As New OleDbCommand
        Dim oledbDa As New OleDbDataAdapter
        Dim sqldt1 As New DataTable

        ' Uses the Jet 4.0 provider on the .mdb file. Opening and closing straight away makes a
        ' missing or locked file raise its exception here, before Load_Map.
        oledbcon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ShapePath & "\Man1GIS-ok - videometri\VideoMetri.mdb"
        oledbcmd.Connection = oledbcon
        oledbcon.Open()
        oledbcon.Close()
        oledbcon.Dispose()

        Dim sqldt_sites As New DataTable

        Call Load_Map()

    End Sub

#Region "Delete Access Table"
    ''' <summary>
    ''' Removes every row from VideoMetri. The Finally block closes and disposes the objects whether
    ''' or not the delete succeeds, and any exception still reaches the caller.
    ''' </summary>
    Sub deleteAccess()
        Dim Pco_2 As New SelectJoinPipe_Manhool
        Dim oledbcon As New OleDbConnection
        Dim oledbcmd As New OleDbCommand
        Dim oledbDa As New OleDbDataAdapter
        Dim sqldt1 As New DataTable
        Dim ShapePath As String
        ShapePath = GetSetting("Vista_proj_1", "MySettings", "PathMap")
        oledbcon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ShapePath & "\Man1GIS-ok - videometri\VideoMetri.mdb"
        oledbcmd.Connection = oledbcon
        ' Jet SQL accepts the asterisk in a DELETE statement.
        oledbcmd.CommandText = "Delete * FROM VideoMetri"
        oledbcon.Open()
        Try
            oledbcmd.ExecuteNonQuery()
        Finally
            oledbcon.Close()
            sqldt1.Dispose()
            oledbDa.Dispose()
            oledbcmd.Dispose()
            oledbcon.Dispose()
        End Try
    End Sub
#End Region

#Region "Load Map"
    ''' <summary>
    ''' Loads the map document, shows all of it, and wires the toolbar. Any exception in these steps
    ''' shows a single message box and leaves the form open with whatever loaded before the failure.
    ''' </summary>
    Public Sub Load_Map()

        Try
            'لود کردن نقشه
            m_mapControl = axMapControl1.Object
            Dim MyPath As String = GetSetting("Vista_proj_1", "MySettings", "PathMap")
            m_mapControl.LoadMxFile(MyPath & "\Man1GIS-ok - videometri\Man1Project.mxd")
            ' Setting Extent to FullExtent zooms to the combined extent of all layers in the
            ' loaded document.
            m_mapControl.Extent = m_mapControl.FullExtent
            Call ArcGis_Menu()
            ' Binding the buddy makes every toolbar command act on this map control.
            Me.axToolbarControl1.SetBuddyControl(Me.axMapControl1)

        Catch es As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub

    ''' <summary>
    ''' The arguments -1, -1, True mean the default subtype, append at the end, and begin a new
    ''' group. Each True call therefore draws a separator before that item.
    ''' </summary>
    Public Sub AddSchematicsCommandsToToolbarControl(ByVal toolbarControl As IToolbarControl)
        ' Add schematic engine commands to the toolbar.
        toolbarControl.AddItem("esriControls.ControlsSchematicCreateDiagramCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicSaveDiagramCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicUpdateDiagramCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutPropertiesCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseLabelSizeCommand", -1, -1, True)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseLabelSizeCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreLabelSizeCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseSymbolSizeCommand", -1, -1, True)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseSymbolSizeCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreSymbolSizeCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectElementTool", -1, -1, True)
        toolbarControl.AddItem("esriControls.ControlsSchematicMoveElementTool")
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectRootTool")
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectEndTool")
        toolbarControl.AddItem("esriControls.ControlsSchematicRemoveLinkPointsCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicSquareLinksCommand")
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutExecuteCommand", -1, -1, True)
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutToolControl")
        toolbarControl.AddItem("esriControls.ControlsSchematicUndoCommand", -1, -1, True)
        toolbarControl.AddItem("esriControls.ControlsSchematicRedoCommand")
    End Sub
#End Region

    ''' <summary>
    ''' Adds navigation and query tools to axToolbarControl1. Items without an index are appended in
    ''' call order.
    ''' </summary>
    Private Sub ArcGis_Menu()
        'منو های نوار ابزار نقشه
        'ابزار های دید و خروج و هدایت
        Me.axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar")
        'ابزار متن
        Me.axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True)

        Me.axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand")

        'ابزار فاصله
        Me.axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool")

        ' The menu shares the toolbar's command pool, so a command listed in both uses one
        ' instance. Its hook is the map control, so the page zoom commands act on it.
        Dim pToolbarMenu As IToolbarMenu
        pToolbarMenu = New ToolbarMenu
        pToolbarMenu.CommandPool = Me.axToolbarControl1.CommandPool
        pToolbarMenu.SetHook(Me.axMapControl1)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconOnly)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconOnly)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconOnly)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconOnly)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconOnly)

        Me.axToolbarControl1.AddItem("esriControls.ControlsmapHyperlinkTool", -1, -1, True)
        'انتخاب
        Me.axToolbarControl1.AddItem("esriControls.controlsSelectFeaturesTool", 0, -1, False)
        Me.axToolbarControl1.AddItem("esriControls.controlsClearSelectionCommand", 0, -1, False)

    End Sub

End Class
