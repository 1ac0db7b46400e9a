' Shows one archive record. On load, it opens a map document, then selects and zooms to the
' feature whose PM_code matches PM_Code. It then queries the database for the files tied to
' Archive_ID and lays them out as a strip of thumbnails. Both public fields must be set before the
' form loads, because Load reads them. The map document and image files are found through paths
' read from saved application settings, and clicking any thumbnail loads its file into the large
' preview box.
Imports System.IO
Imports Camera_NET
Imports System.Data.SqlClient
Imports System.Exception
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.SystemUI


Public Class FrmShow_Selected_Archive_Info_bazres

    Public PM_Code As String
    ''' <summary>
    ''' Must parse as a GUID, or the Guid constructor throws and show_image only shows the error
    ''' message.
    ''' </summary>
    Public Archive_ID As String
    Dim m_mapControl As IMapControl3 = Nothing
    ''' <summary>
    ''' Horizontal offset for the next thumbnail. It is reset to 0 before layout, so the initial 10
    ''' never places anything.
    ''' </summary>
    Dim indpic As Int32 = 10

    Private Sub FrmShow_Selected_Archive_Info_bazres_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' The map loads before the images, and map errors are caught inside that call, so a map
        ' failure does not stop the thumbnails from loading.
        Load_Map_and_Show_Location()
        show_image()
    End Sub

    Private Sub show_image()
        Dim DT As New DataTable
        Dim Conn As New SqlConnection(ClsConnectionString.MyConnection())
        Dim Comm As New SqlCommand
        Dim Da As New SqlDataAdapter
        Dim Archv_IDguid As Boolean = False

        Dim Archive_IDguid As Guid
        Try
            Archive_IDguid = New Guid(Archive_ID)

            Conn.Open()
            Comm.CommandType = CommandType.Text
            Comm.Connection = Conn
            ' The GUID is passed as a typed UniqueIdentifier parameter rather than built into the
            ' SQL text.
            Comm.CommandText = "SELECT * FROM File_Sampashi_Shostesho_TBL WHERE Archive_ID=@Archive_ID"
            Comm.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_IDguid
            Da.SelectCommand = Comm
            Da.SelectCommand.ExecuteNonQuery()
            Da.Fill(DT)
            ' With no matching rows nothing is drawn, and the preview stays empty.
            If DT.Rows.Count > 0 Then
                Show_All_Image_From_Temp(DT)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds one clickable 200x150 PictureBox per row in Panel1 and then fills the preview box.
    ''' </summary>
    Private Sub Show_All_Image_From_Temp(ByVal DT As DataTable)
        Dim file_NameStr As String = Nothing
        Dim TempPicture As New PictureBox
        Dim ImagePath = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
        Try
            indpic = 0
            ' Each thumbnail takes 200 pixels plus a 5 pixel gap, so items sit at x = 0, 205, 410,
            ' and so on.
            For i = 0 To DT.Rows.Count - 1
                Dim item As New PictureBox
                ' The file name is the row's ID plus .JPG. It is also stored as the control's Name
                ' so pic_Click can open the same file again.
                file_NameStr = DT.Rows(i).Item("File_Sampashi_Shostesho_ID").ToString & ".JPG"
                item.Name = file_NameStr
                item.Size = New Size(200, 150)
                item.Location = New System.Drawing.Point(indpic, 0)
                ' A missing or unreadable file throws, which leaves the loop, skips the remaining
                ' thumbnails and skips the preview.
                item.Image = Image.FromStream(New System.IO.FileStream(ImagePath & "\Files\" & file_NameStr, System.IO.FileMode.Open, System.IO.FileAccess.Read))
                TempPicture.Image = TempPicture.Image

                item.SizeMode = PictureBoxSizeMode.StretchImage
                item.BorderStyle = BorderStyle.FixedSingle
                Panel1.Controls.Add(item)
                indpic = indpic + 200 + 5

                AddHandler item.Click, AddressOf pic_Click
            Next

            ' file_NameStr still holds the last row's name, so the preview starts on the last
            ' thumbnail.
            Dim strm As New System.IO.FileStream(ImagePath & "\Files\" & file_NameStr, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            PictureBox1.BackgroundImage = System.Drawing.Image.FromStream(strm)
            strm.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared Click handler for every thumbnail. It rebuilds the path from the sender's Name and
    ''' shows that file as the preview background.
    ''' </summary>
    Private Sub pic_Click(sender As Object, e As EventArgs)
        Dim image As PictureBox = sender
        Try
            Dim ImagePath = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
            Dim strm As New System.IO.FileStream(ImagePath & "\Files\" & image.Name.ToString, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            PictureBox1.BackgroundImage = System.Drawing.Image.FromStream(strm)
            strm.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Find_Location and the toolbar setup run only after the document has loaded. Any failure in
    ''' this chain shows one fixed error message.
    ''' </summary>
    Public Sub Load_Map_and_Show_Location()
        Try
            m_mapControl = axMapControl1.Object
            Dim Path = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(Path & "\Man1GIS-ok\Man1Project.mxd")
            ' Starts from the full extent, before Find_Location zooms in to the selection.
            m_mapControl.Extent = m_mapControl.FullExtent
            Find_Location()
            ArcGis_Menu()
            ' Buddying the toolbar makes its navigation, identify, find and measure tools act on
            ' this map control.
            axToolbarControl1.SetBuddyControl(axMapControl1)

        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub

    ''' <summary>
    ''' The page zoom menu shares the toolbar's command pool and is hooked to the map control.
    ''' </summary>
    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar", -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        Dim AxToolbarControloMenu As IToolbarMenu
        AxToolbarControloMenu = New ToolbarMenuClass
        AxToolbarControloMenu.CommandPool = axToolbarControl1.CommandPool
        AxToolbarControloMenu.SetHook(axMapControl1)
        AxToolbarControloMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        AxToolbarControloMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        AxToolbarControloMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        AxToolbarControloMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconAndText)
        AxToolbarControloMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
    End Sub

    Public Sub Find_Location()
        Try
            Dim pMxView As IMapControl3

            pMxView = axMapControl1.Object
            ' Reloads the control's current document so each search starts from its saved state.
            pMxView.LoadMxFile(pMxView.DocumentFilename)

            Dim pActiveView As ESRI.ArcGIS.Carto.IActiveView
            Dim pFeatLayer As IFeatureLayer
            Dim pFeatSel As IFeatureSelection

            Dim pMap As IMap
            pMap = axMapControl1.Map
            pMap.ClearSelection()

            Dim pGraphicsContainer As IGraphicsContainer

            pGraphicsContainer = pMap
            pGraphicsContainer.DeleteAllElements()

            pActiveView = pMap
            ' Only the first layer is searched, and only if it is a feature layer. Otherwise no
            ' selection or zoom happens.
            If TypeOf pMap.Layer(0) Is IFeatureLayer Then
                pFeatLayer = pMap.Layer(0)
                pFeatSel = pFeatLayer

                Dim pQFilter As IQueryFilter
                pQFilter = New QueryFilterClass
                ' Single quotes are doubled, so a code such as A'1 gives PM_code = 'A''1'.
                pQFilter.WhereClause = "PM_code = '" & Replace(PM_Code, "'", "''") & "'"

                pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
                ' esriSelectionResultNew replaces any earlier selection. The refreshes around it
                ' redraw the selection phase and the geography.
                pFeatSel.SelectFeatures(pQFilter, esriSelectionResultEnum.esriSelectionResultNew, False)
                pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeography, Nothing, Nothing)

                Dim zoomToSelectedCmd As ICommand
                Dim pUID As UID
                pUID = New UIDClass()
                ' The command is created against this control and clicked from code to fit the
                ' view to the selected features.
                zoomToSelectedCmd = New ControlsZoomToSelectedCommandClass()
                zoomToSelectedCmd.OnCreate(axMapControl1.Object)
                zoomToSelectedCmd.OnClick()
            End If
        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try
    End Sub
End Class
