' Connects a GPS receiver to an ArcGIS map control on this form and converts positions to UTM.
' Button1 builds the real-time feed manager from the serial settings. The start buttons and
' Button3 create it on demand, so they can be pressed first. Positions read by Button3 go into two
' text boxes. BtnConvert and Button5 read those boxes back. Note that TxtLat1 receives the
' longitude and TxtLon the latitude. Button7 writes one fixed row to an Access table.
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Display

Public Class FrmGps_1
    Dim PortName As Integer
    Dim BR As String = "4800"
    Dim dbit As String = "8"
    Dim stopBit As Integer = 1
    Private m_mapControl As IMapControl3 = Nothing

    Public g_pFeedManager As IRealTimeFeedManager
    Private pGpsDisplay As IGpsDisplayProperties

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each click replaces the feed manager. The start buttons and Button3 use it and connect
        ' first when Connection was not clicked.
        g_pFeedManager = New RealTimeFeedManager

        ' The feed manager is cast to its GPS display properties so that AutoPan keeps the map
        ' panning to follow the current position.
        g_pFeedManager.RealTimeFeed = g_pFeedManager.GpsFeed
        pGpsDisplay = g_pFeedManager

        pGpsDisplay.AutoPan = True

        ' Val reads leading digits only. "3" gives port 3, while "" or "COM3" gives 0.
        g_pFeedManager.GpsFeed.Connection.CommPort = Val(TextBox1.Text)
        ' BR and dbit are strings and are converted implicitly to the connection's numeric
        ' properties.
        g_pFeedManager.GpsFeed.Connection.BaudRate = BR
        g_pFeedManager.GpsFeed.Connection.DataBits = dbit '8
        g_pFeedManager.GpsFeed.Connection.StopBits = esriGpsStopBits.esriGpsStopBits1
        g_pFeedManager.GpsFeed.Connection.Parity = esriGpsParity.esriGpsParityNone


        g_pFeedManager.RealTimeFeed = g_pFeedManager.GpsFeed
    End Sub

    Public Sub Load_Map()
        Try
            m_mapControl = axMapControl1.Object
            ' Reads the map folder from the per-user VB application settings. For example, a value
            ' of C:\Data loads C:\Data\Man1GIS-ok\Man1Project.mxd. If the setting is unset, the
            ' path is relative to the drive root.
            Dim Path As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(Path + "\Man1GIS-ok\Man1Project.mxd")
            ' Zooms to the whole document. The buddy call then lets the toolbar's tools act on
            ' this map control.
            m_mapControl.Extent = m_mapControl.FullExtent
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            ' Any failure, including a missing file, only shows a message, and the form opens with
            ' an empty map.
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub
    Private Sub ArcGis_Menu()
        ' An index of -1 appends each item. The True flag starts a new group, which is drawn with
        ' a separator before it.
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar")
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", , -1, False)
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", , -1, False)
        Dim menu As IToolbarMenu = New ToolbarMenu()
        ' The menu shares the toolbar's command pool and is hooked to the map control, so its page
        ' commands run against the same map.
        menu.CommandPool = axToolbarControl1.CommandPool
        menu.SetHook(axMapControl1)
        menu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False)
        menu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False)
        menu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False)
        menu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True)
        menu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False)
        axToolbarControl1.AddItem("esriControls.ControlsmapHyperlinkTool", -1, -1, True)
    End Sub

    Private Sub FrmGps_1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_Map()
    End Sub

    ''' <summary>
    ''' Button2 and Button6 both start the feed. If Connection was never clicked, the feed uses the
    ''' current TextBox1 port and the default serial settings.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, Button6.Click
        If g_pFeedManager Is Nothing Then Button1_Click(sender, e)
        ' Gives the feed the map's active view, so the position it reads is drawn on this map.
        g_pFeedManager.Map = axMapControl1.ActiveView
        g_pFeedManager.RealTimeFeed.Start()

    End Sub

    Private Sub axMapControl1_OnMouseDown(ByVal sender As Object, ByVal e As ESRI.ArcGIS.Controls.IMapControlEvents2_OnMouseDownEvent) Handles axMapControl1.OnMouseDown
        ' Shows the map-unit coordinates next to the pixel coordinates inside the control.
        Label2.Text = "mapX = " & e.mapX & ",  mapY = " & e.mapY & "         e.x = " & _
                                                    e.x & "  , e.y =" & e.y

    End Sub

    Private Sub axMapControl1_OnMouseMove(ByVal sender As Object, ByVal e As ESRI.ArcGIS.Controls.IMapControlEvents2_OnMouseMoveEvent) Handles axMapControl1.OnMouseMove

        Label2.Text = "mapX = " & e.mapX & ",  mapY = " & e.mapY & "         e.x = " & _
                                                    e.x & "  , e.y =" & e.y
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If g_pFeedManager Is Nothing Then Button1_Click(sender, e)
        ' The longitude is written to TxtLat1 and the latitude to TxtLon. This is the order that
        ' BtnConvert and Button5 expect when they read the boxes back.
        Label3.Text = "x: " & g_pFeedManager.RealTimeFeed.CurrentPosition.latitude.ToString() & ", y:" & g_pFeedManager.RealTimeFeed.CurrentPosition.longitude.ToString()

        TxtLat1.Text = g_pFeedManager.RealTimeFeed.CurrentPosition.longitude.ToString
        TxtLon.Text = g_pFeedManager.RealTimeFeed.CurrentPosition.latitude.ToString()
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

#Region "BtnConvert"

    Private Sub BtnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lat, lon As Double
        ' The text is converted implicitly to Double, so non-numeric input raises an
        ' InvalidCastException.
        CONVERTd(TxtLat1.Text, TxtLon.Text, lat, lon)
    End Sub

    ''' <summary>
    ''' Projects a geographic point into UTM and returns the result through the two ByRef arguments.
    ''' Both are zeroed first.
    ''' </summary>
    Public Function CONVERTd(ByVal Lon As Double, ByVal Lat As Double, _
                          ByRef UTM_X As Double, ByRef UTM_Y As Double)
        UTM_X = 0#
        UTM_Y = 0#

        Dim pGeo As IGeographicCoordinateSystem
        Dim pPro As IProjectedCoordinateSystem
        Dim PUTM As IGeometry

        Dim pPointRaw As IPoint
        pPointRaw = New ESRI.ArcGIS.Geometry.Point
        pPointRaw.PutCoords(Lon, Lat)

        Dim pSpatialEnv As ISpatialReferenceFactory2
        pSpatialEnv = New SpatialReferenceEnvironment
        pGeo = pSpatialEnv.CreateGeographicCoordinateSystem(4269) 'GCS - North American 1983
        pPro = pSpatialEnv.CreateProjectedCoordinateSystem(26917) 'UTM Zone 17N (NAD 1983)

        PUTM = pPointRaw
        ' The point must carry its geographic reference before Project, because Project converts
        ' from the geometry's current spatial reference.
        PUTM.SpatialReference = pGeo
        PUTM.Project(pPro)

        ' Project changes the geometry in place, so the same object is read back as a point.
        pPointRaw = PUTM
        UTM_X = pPointRaw.X
        UTM_Y = pPointRaw.Y
    End Function

#End Region

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim lat As String = TxtLon.Text
        Dim lon As String = TxtLat1.Text

        ' Parses each text value as a coordinate of the stated kind. The UTM object then works out
        ' the easting, northing, zone and hemisphere.
        Dim latCoord As New GPS.Coordinate(lat, GPS.CoordinateType.Latitude)
        Dim lngCoord As New GPS.Coordinate(lon, GPS.CoordinateType.Longitude)

        Dim utmCoord As New GPS.UTM(latCoord, lngCoord)

        TxtResult.Text = "utm y : " & utmCoord.Northing.ToString & vbCrLf
        TxtResult.Text &= "utm x : " & utmCoord.Easting.ToString & vbCrLf
        TxtResult.Text &= "utm Z : " & utmCoord.Zone.ToString & vbCrLf
        ' Adds N for the northern hemisphere and S otherwise.
        TxtResult.Text &= If(utmCoord.UTMLatitudeHemisphere = GPS.UTMLat.North, "N", "S")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim connection As System.Data.OleDb.OleDbConnection
        connection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=F:\0_Vista Project\Vista 1394_05_13\Vista 1394_05_01\Vista 1394_04_30 firefight code\FireFight Ver3 Client\bin\Debug\Man4GIS-Ok\VideoMetri.mdb;")
        connection.Open()

        Dim _commandstring As String
        Dim _command As System.Data.OleDb.OleDbCommand

        Dim _fid As String = "5392"

        Dim Manhool1 As String = "ABC001"
        Dim Manhool2 As String = "RDGDG"
        Dim NameFile As String = "D:\AboutUs.png"

        ' Produces: insert into VideoMetri (FID,Manhool1,Manhool2,NameFile)
        ' values(5392,'ABC001','RDGDG','D:\AboutUs.png'). FID goes unquoted as a number, and the
        ' other three values are quoted as text.
        _commandstring = "insert into VideoMetri (FID,Manhool1,Manhool2,NameFile) " & _
                                                "values(" & _fid & "," & "'" & Manhool1 & "'" + "," + "'" + Manhool2 + "'" & "," & "'" & NameFile & "')"

        _command = New System.Data.OleDb.OleDbCommand(_commandstring, connection)
        _command.ExecuteNonQuery()

    End Sub
End Class
