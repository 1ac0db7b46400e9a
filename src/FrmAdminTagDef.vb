' Links a PM code to a pair of RFID tags, one HF and one UHF, and saves the link. Typing a PM code
' selects the matching feature in the first layer of a map loaded at startup and zooms to it. The
' UHF button reads a tag through the reader model picked in the settings: an EasyPOD HID exchange
' for model 1, or a background scanning thread for model 3. The HF button reads its tag through a
' modal dialog. The save button looks the PM code up through ClsTagDef and then inserts or updates
' after a permission check. Clearing the page resets the PM code, which runs the map search again.
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Carto
Imports System.Threading

Public Class FrmAdminTagDef
    ''' <summary>
    ''' Shared by the save handler, which replaces it with a new instance before each lookup, and by
    ''' Insert_Tag and Update_Tag, which fill and persist that same instance.
    ''' </summary>
    Dim ObjClsVista_Tag_Tbl As New MiveRa.ClsTagDef
    Dim ObjAcl As New ACL
    Dim Gps_state As Boolean = False
    ''' <summary>
    ''' Read by BtnReadHF_Click after the HF dialog returns OK. Only the value "tag_finded" copies
    ''' Scaned_Tag_id into the HF box. Nothing in this class assigns State or Scaned_Tag_id.
    ''' </summary>
    Public State As String = ""
    Public Scaned_Tag_id As String
#Region "Variables"

    Dim m_mapControl As ESRI.ArcGIS.Controls.IMapControl3 = Nothing
    Private Today_Date As String


    Dim objPersian As System.Globalization.PersianCalendar = New Globalization.PersianCalendar

    ''' <summary>
    ''' Reset to False at the start of every map search, before the old selection and graphics are
    ''' removed.
    ''' </summary>
    Dim Is_Point_Selected As Boolean = False

    ''' <summary>
    ''' Taken again from axMapControl1.Map at the start of each search instead of being cached once
    ''' at load.
    ''' </summary>
    Private pMap As IMap
    Dim Drow_Selection_Rectenge As Boolean = False

    Private m_pHookHelper As IHookHelper
    Private m_pCursorMove As Cursor

    Dim PortName As Integer
    Dim BR As String = "4800"
    Dim dbit As String = "8"
    Dim stopBit As Integer = 1
    Public g_pFeedManager As IRealTimeFeedManager
    Private pGpsDisplay As IGpsDisplayProperties
    Dim Chk_EjazeyeSodourDarad As Boolean = False
    Dim Chk_BetartibAnjamShavad As Boolean = False

#End Region

    ''' <summary>
    ''' Builds a 16-character hex string from the 8 bytes at indexes 4 through 11 of the reader
    ''' reply, so the array must hold at least 12 bytes. Each byte becomes two uppercase digits,
    ''' with a leading zero added when Hex returns one digit. Example: bytes &amp;H0A and &amp;HFF
    ''' at indexes 4 and 5 start the result with "0AFF".
    ''' </summary>
    Public Function ByteToHex(ByRef sInput() As Byte) As String
        Dim I As Short
        Dim sTempBuffer As String = ""
        sTempBuffer = ""
        ByteToHex = ""
        ' Make up the output
        For I = 0 To 7
            sTempBuffer = Hex(sInput(I + 4))
            ' Hex gives "A" for 10, so the loop pads it to "0A" and every byte always fills two
            ' characters.
            While (Len(sTempBuffer) < 2)
                Dim total As String = "0" + sTempBuffer
                sTempBuffer = total
            End While
            ByteToHex = ByteToHex + sTempBuffer
        Next
    End Function
    ''' <summary>
    ''' Resets the cursor and then loads the map. Every later search depends on the map being in
    ''' place.
    ''' </summary>
    Private Sub FrmAdminTagDef_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.Default
        Load_Map()

    End Sub

    ''' <summary>
    ''' Reads the map folder from the PathMap registry setting, loads a fixed project file below it
    ''' and shows its full extent. It then adds the toolbar items and buddies the toolbar to the map
    ''' so the tools act on it. Any failure shows one generic message and leaves the map in whatever
    ''' state it reached.
    ''' </summary>
    Sub Load_Map()
        Try
            m_mapControl = DirectCast(axMapControl1.Object, ESRI.ArcGIS.Controls.IMapControl3)
            Dim path As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(path + "\Man1GIS-ok\Man1Project.mxd")
            m_mapControl.Extent = m_mapControl.FullExtent
            ArcGis_Menu()
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub
    ''' <summary>
    ''' Appends schematic commands by ProgID. Index -1 adds each at the end of the toolbar, and a
    ''' True fourth argument starts a new group, so separators fall before label size, symbol size,
    ''' selection tools, layout and undo.
    ''' </summary>
    Public Sub AddSchematicsCommandsToToolbarControl(ByVal toolbarControl As IToolbarControl)
        'Add schematic commands to the toolbar.
        toolbarControl.AddItem("esriControls.ControlsSchematicCreateDiagramCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSaveDiagramCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicUpdateDiagramCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutPropertiesCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseLabelSizeCommand", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseLabelSizeCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreLabelSizeCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseSymbolSizeCommand", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseSymbolSizeCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreSymbolSizeCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectElementTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicMoveElementTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectRootTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectEndTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRemoveLinkPointsCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSquareLinksCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutExecuteCommand", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutToolControl", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicUndoCommand", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRedoCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
    End Sub
    ''' <summary>
    ''' Adds the standard navigation toolbar and then single map tools to axToolbarControl1.
    ''' </summary>
    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar")

        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        ' The menu shares the toolbar's CommandPool, so its page-zoom commands reuse the pool's
        ' command instances. It is hooked to the map control.
        Dim MapMenu As IToolbarMenu = New ToolbarMenuClass()
        MapMenu.CommandPool = axToolbarControl1.CommandPool
        MapMenu.SetHook(axMapControl1)
        MapMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        MapMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        MapMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        MapMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconAndText)
        MapMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)

        axToolbarControl1.AddItem("esriControls.ControlsmapHyperlinkTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.controlsSelectFeaturesTool", 0, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.controlsClearSelectionCommand", 0, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)


    End Sub

    ''' <summary>
    ''' EasyPOD device descriptor. VID, PID and the timeouts are set on it before each use, and the
    ''' same value is passed to every EasyPOD call in the UHF read.
    ''' </summary>
    Private m_Pod As EasyPOD.MW_EasyPOD
    ''' <summary>
    ''' Status values from the EasyPOD calls. The code treats 0 as success.
    ''' </summary>
    Dim lResult As Integer
    Dim lReturn As Integer
    ''' <summary>
    ''' Number of features the last button search selected. Zero stops the handler.
    ''' </summary>
    Dim Finder As Integer


    ''' <summary>
    ''' Reads the UHF tag for the current PM code. The UHFModelReader setting picks the path. Model
    ''' 1 first finds the PM code on the map and then queries the EasyPOD device. Model 3 starts a
    ''' scanning thread. Any other value, including a missing or non-numeric setting that Val turns
    ''' into 0, does nothing beyond clearing the box.
    ''' </summary>
    Private Sub BtnReadUHF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadUHF.Click
        TxtUHFRfid.Text = ""
        If PMCode.Text = "" Then
            MsgBox("کد پی ام واترد نشده است", MsgBoxStyle.Critical, "اشکال")
        Else
            Dim Int1 As Integer = 0
            Int1 = Val(GetSetting("Vista_proj_1", "MySettings", "UHFModelReader", ""))

            If Int1 = 1 Then

                Dim sql As String = ""
                If sql = "" Then
                    ' Single quotes are doubled so the code stays inside the SQL literal. For
                    ' example, O'K becomes PM_code = 'O''K'.
                    sql = sql & "PM_code = '" & PMCode.Text.Replace("'", "''") & "'"
                End If
                If sql <> "" Then
                    Try
                        pMap = axMapControl1.Map
                        pMap.ClearSelection()
                        Dim pgraphiccontainer As IGraphicsContainer = pMap
                        pgraphiccontainer.DeleteAllElements()
                        Is_Point_Selected = False

                        Dim pActiveview As IActiveView = pMap

                        ' Only the first layer is searched. If that layer is not a feature layer,
                        ' the whole handler exits and the reader is never queried.
                        If TypeOf pMap.Layer(0) Is IFeatureLayer = False Then Exit Sub

                        Dim pFLayer As IFeatureLayer = pMap.Layer(0)
                        Dim pFSel As IFeatureSelection = pFLayer
                        Dim pQueryF As IQueryFilter
                        pQueryF = New QueryFilter
                        pQueryF.WhereClause = sql
                        ' The refresh before the selection repaints the area of the old selection,
                        ' and the one after it draws the new one.
                        pActiveview.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
                        ' esriSelectionResultNew replaces any earlier selection. False means every
                        ' matching feature is selected, not just one.
                        pFSel.SelectFeatures(pQueryF, esriSelectionResultEnum.esriSelectionResultNew, False)
                        Finder = pFSel.SelectionSet.Count
                        ' A PM code missing from the map ends the handler before any tag is read.
                        If Finder = 0 Then
                            MsgBox("کد پی ام تعریف شده در نقشه موجود نمی باشد", MsgBoxStyle.Critical, "اشکال")
                            Exit Sub
                        End If
                        pActiveview.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)

                        'Focus on Selected Features
                        Dim guiid As New UID
                        ' The zoom command is created, hooked to the map control through OnCreate,
                        ' and run with OnClick to zoom to the current selection.
                        Dim zoomCommand As ICommand = New ControlsZoomToSelectedCommand
                        zoomCommand.OnCreate(axMapControl1.Object)

                        zoomCommand.OnClick()

                    Catch ex As Exception
                        MsgBox("بروز مشکل در پیدا کردن مکان")
                    End Try
                End If

                Dim strtemp(3) As Byte
                Dim ID_Data(20) As Byte

                strtemp(0) = &H2S
                strtemp(1) = &H2S
                strtemp(2) = &H1S
                strtemp(3) = &H1S

                Dim lCmdLen As Integer
                ' Four command bytes, so lCmdLen is 4.
                lCmdLen = UBound(strtemp) + 1

                'Open the device (option 1: HID, using VID & PID)
                m_Pod.VID = &HE6A
                m_Pod.PID = &H317

                lResult = EasyPOD.ConnectPOD(m_Pod, 1)
                lResult = EasyPOD.ClearPODBuffer(m_Pod)

                ' A nonzero status closes the device again before leaving, so no connection stays
                ' open.
                If lResult <> 0 Then
                    MsgBox("Not connected yet", MsgBoxStyle.Critical)
                    lReturn = EasyPOD.DisconnectPOD(m_Pod)
                    Exit Sub
                End If

                'Configure the setting 
                m_Pod.ReadTimeOut = 50
                ' Timeouts are set after connecting and before the write.
                m_Pod.WriteTimeOut = 50
                'write the datas to the device
                lResult = EasyPOD.WriteData(m_Pod, strtemp(0), lCmdLen, lReturn)
                ' When the write fails the read is skipped, and lResult stays nonzero, so the box
                ' below is not filled.
                If lResult <> 0 Then
                    'nothing to read
                Else
                    'Read the datas from the device
                    lResult = EasyPOD.ReadData(m_Pod, ID_Data(0), 20, lReturn)
                End If

                'CLose the device
                Dim str1 As String = ""
                ' ID_Data starts zeroed. If nothing was read into it, the conversion gives sixteen
                ' "0" characters, which the test below rejects.
                str1 = ByteToHex(ID_Data)
                If lResult = 0 AndAlso str1 <> New String("0"c, 16) Then
                    TxtUHFRfid.Text = str1
                End If
                ' Reached on every path that got past the connect check, so the device is always
                ' disconnected after a read attempt.
                lReturn = EasyPOD.DisconnectPOD(m_Pod)
            ElseIf Int1 = 3 Then
                Dim ClientAddress As String = ""
                ' The shared tag list is emptied so results from an earlier scan don't mix with
                ' this one.
                MiveRa.UHF_Reader.[Public].DemoPublic.tagList.Clear()
                Me.TxtUHFRfid.Text = ""
                Me.TxtUHFRfid.Clear()
                Dim mm11 As Integer
                Dim bu(31) As String
                Dim addr As String
                ' SearchHids fills bu with reader addresses and returns how many it found. When
                ' none are found, the reader is disconnected and the search is tried once more.
                mm11 = MiveRa.UHF_Reader.[Public].PublicFunction.SearchHids(bu)
                If mm11 = 0 Then
                    'if no reader was found, disconnect once
                    'then repeat the search operation

                    MiveRa.UHF_Reader.[Public].PublicFunction.DisConnectRLM()
                    mm11 = MiveRa.UHF_Reader.[Public].PublicFunction.SearchHids(bu)
                    If mm11 = 0 Then
                        MessageBox.Show("ریدر متصل نمی باشد")
                    Else
                        ' Leaves addr holding the last address found.
                        For i As Integer = 0 To mm11 - 1
                            addr = bu(i)

                        Next
                    End If
                Else
                    For i As Integer = 0 To mm11 - 1
                        addr = bu(i)

                    Next
                End If
                Dim ScanForm As FrmScan_Tag
                MiveRa.UHF_Reader.[Public].DemoPublic.PublicDM = ScanForm

                Dim address As String
                address = addr
                ' When no reader was found, addr is still Nothing. VB compares Nothing as equal to
                ' "", so this test catches that case.
                If address = "" Then
                    MessageBox.Show("ریدر متصل نمی باشد")
                    Exit Sub
                End If
                ' Baud rate and CRC are chosen before ConnectRLM, which uses them.
                MiveRa.UHF_Reader.[Public].PublicFunction.SelectBaudAndCrc(57600, 1)
                If MiveRa.UHF_Reader.[Public].PublicFunction.ConnectRLM(address) = True Then
                    MiveRa.UHF_Reader.[Public].DemoPublic.Enabel_flg = True
                Else
                    MessageBox.Show("امکان برقراری ارتباط با ریدر نمی باشد")
                End If
                ' Enabel_flg is shared state. The scan only starts when it is True.
                If MiveRa.UHF_Reader.[Public].DemoPublic.Enabel_flg = False Then
                    MessageBox.Show("لطفا دستگاه ریدر را متصل نمایید")
                    Exit Sub
                End If
                Dim uiicc As Byte() = New Byte(63) {}
                Dim passwdcc As Byte() = New Byte(3) {}
                passwdcc(0) = &H0
                passwdcc(1) = &H0
                passwdcc(2) = &H0
                passwdcc(3) = &H0
                Dim pwd As Byte() = passwdcc
                ' Boxed as Object because Thread.Start with a parameter takes an Object, which the
                ' thread method receives.
                Dim para As Object = New MiveRa.UHF_Reader.[Public].DemoPublic.Para() With {.bank = 2, .addr = 0, .pwd = pwd, .withuii = False, .uii = uiicc}
                MiveRa.UHF_Reader.[Public].DemoPublic.LoopEnable = True
                MiveRa.UHF_Reader.[Public].DemoPublic.EPCThread = New Thread(AddressOf MiveRa.UHF_Reader.[Public].PublicFunction.ReadDataThread_Timer)
                ' As a background thread, the scan does not keep the process alive when the
                ' application exits.
                MiveRa.UHF_Reader.[Public].DemoPublic.EPCThread.IsBackground = True
                MiveRa.UHF_Reader.[Public].DemoPublic.EPCThread.Start(para)
                If MiveRa.UHF_Reader.[Public].DemoPublic.LoopEnable = True Then
                    ' Points the shared PublicDM at this form before ShowLoopNew runs.
                    MiveRa.UHF_Reader.[Public].DemoPublic.PublicDM = Me

                    MiveRa.UHF_Reader.[Public].DemoPublic.ShowLoopNew()
                End If
            Else

                Exit Sub
            End If
        End If
    End Sub
 

    ''' <summary>
    ''' Finds the PM code on the map in the same way as the UHF button. A code missing from the map
    ''' or a non-feature first layer ends the handler. If the code is found, or the search fails
    ''' with an error, the HF read dialog opens with the PM code.
    ''' </summary>
    Private Sub BtnReadHF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadHF.Click
        If PMCode.Text = "" Then
            MsgBox("کد پی ام واترد نشده است", MsgBoxStyle.Critical, "اشکال")
        Else

            Dim sql As String = ""
            If sql = "" Then
                sql = sql & "PM_code = '" & PMCode.Text.Replace("'", "''") & "'"
            End If
            If sql <> "" Then
                Try
                    pMap = axMapControl1.Map
                    pMap.ClearSelection()
                    Dim pgraphiccontainer As IGraphicsContainer = pMap
                    pgraphiccontainer.DeleteAllElements()
                    Is_Point_Selected = False

                    Dim pActiveview As IActiveView = pMap

                    If TypeOf pMap.Layer(0) Is IFeatureLayer = False Then Exit Sub

                    Dim pFLayer As IFeatureLayer = pMap.Layer(0)
                    Dim pFSel As IFeatureSelection = pFLayer
                    Dim pQueryF As IQueryFilter
                    pQueryF = New QueryFilter
                    pQueryF.WhereClause = sql
                    pActiveview.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
                    pFSel.SelectFeatures(pQueryF, esriSelectionResultEnum.esriSelectionResultNew, False)
                    Finder = pFSel.SelectionSet.Count
                    If Finder = 0 Then
                        MsgBox("کد پی ام تعریف شده در نقشه موجود نمی باشد", MsgBoxStyle.Critical, "اشکال")
                        Exit Sub
                    End If
                    pActiveview.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)

                    'Focus on Selected Features
                    Dim guiid As New UID
                    Dim zoomCommand As ICommand = New ControlsZoomToSelectedCommand
                    zoomCommand.OnCreate(axMapControl1.Object)

                    zoomCommand.OnClick()

                Catch ex As Exception
                    MsgBox("بروز مشکل در پیدا کردن مکان")
                End Try
            End If


            ' Cleared first, so a cancelled or unsuccessful dialog leaves the box empty rather
            ' than showing an old tag.
            Me.txtHFrfid.Text = ""
            FrmAdminTagHFRead.PMcodeWrite = PMCode.Text

            ' Uses the default form instance as a modal dialog. It is disposed afterwards, so the
            ' next click gets a new instance and PMcodeWrite is set again each time.
            If FrmAdminTagHFRead.ShowDialog = Windows.Forms.DialogResult.OK Then
                Select Case State
                    Case "tag_finded"
                        Me.txtHFrfid.Text = Scaned_Tag_id
                End Select

            End If
            FrmAdminTagHFRead.Dispose()
        End If

    End Sub

    Private Sub BtnShowAllPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowAllPoint.Click
    End Sub

    ''' <summary>
    ''' Runs on every change to the PM code, including each keystroke and the reset in
    ''' Clear_Page_vista_tag_Tbl. Unlike the buttons, it does not check the match count, so zero
    ''' matches still run the zoom command. An empty box searches for PM_code = ''.
    ''' </summary>
    Private Sub PMCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PMCode.TextChanged
        Dim sql As String = ""
        If sql = "" Then
            sql = sql & "PM_code = '" & PMCode.Text.Replace("'", "''") & "'"
        End If
        If sql <> "" Then
            Try
                pMap = axMapControl1.Map
                pMap.ClearSelection()
                Dim pgraphiccontainer As IGraphicsContainer = pMap
                pgraphiccontainer.DeleteAllElements()
                Is_Point_Selected = False

                Dim pActiveview As IActiveView = pMap

                If TypeOf pMap.Layer(0) Is IFeatureLayer = False Then Exit Sub

                Dim pFLayer As IFeatureLayer = pMap.Layer(0)
                Dim pFSel As IFeatureSelection = pFLayer
                Dim pQueryF As IQueryFilter
                pQueryF = New QueryFilter
                pQueryF.WhereClause = sql
                pActiveview.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
                pFSel.SelectFeatures(pQueryF, esriSelectionResultEnum.esriSelectionResultNew, False)
                pActiveview.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)

                'Focus on Selected Features
                Dim guiid As New UID
                Dim zoomCommand As ICommand = New ControlsZoomToSelectedCommand
                zoomCommand.OnCreate(axMapControl1.Object)

                zoomCommand.OnClick()

            Catch ex As Exception
                MsgBox("بروز مشکل در پیدا کردن مکان")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Saves the tag pair for the PM code. It refuses when the current area title is "ALL Area" or
    ''' when either tag box is empty. An existing PM code needs edit permission and a confirmation.
    ''' A new one needs add permission.
    ''' </summary>
    Private Sub BtnTag_TblInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTag_TblInsert.Click
        If FrmBazres.Current_Navahi_title = "ALL Area" Then
            MsgBox("شما کاربر ارشد هستید و اجازه تعریف تگ را ندارید", MsgBoxStyle.Critical, "اشکال")
            Exit Sub
        End If
        If txtHFrfid.Text = "" Then
            MsgBox("دیتا بر روی تگ ها وارد نشده است", MsgBoxStyle.Critical, "اشکال")
            Exit Sub
        End If
        If TxtUHFRfid.Text = "" Then
            MsgBox("دیتا بر روی تگ ها وارد نشده است", MsgBoxStyle.Critical, "اشکال")
            Exit Sub
        End If


        Dim BuffInt1 As Integer = FrmBazres.Current_Manategh_ID
        Dim BuffInt2 As Integer = FrmBazres.Current_Navahi_ID

        Try
            ' A new ClsTagDef for each save, so values from an earlier save don't carry over.
            ' Insert_Tag and Update_Tag then fill this same object.
            ObjClsVista_Tag_Tbl = New MiveRa.ClsTagDef
            Dim Dt As New DataTable
            ObjClsVista_Tag_Tbl.PM_Code = PMCode.Text
            Dt = ObjClsVista_Tag_Tbl.Fun_Vista_Tag_Tbl

            ' Zero rows for the PM code means it has no tags yet, so an insert follows. Any other
            ' row count leads to an update.
            If Dt.Rows.Count = 0 Then
                If Not FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.اضافه) Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Exit Sub
                End If
                Call Insert_Tag()
            Else
                If Not FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.ویرایش) Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Exit Sub
                End If
                ' Answering No clears the page instead of updating.
                If MsgBox("کد پی ام وارد شده قبلا تعریف شده است آیا می خواهید تگ آن را تغییر دهید", MsgBoxStyle.YesNo, "تغییر تگ تعریف شده") = MsgBoxResult.Yes Then
                    Call Update_Tag()
                Else
                    Call Clear_Page_vista_tag_Tbl()
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the PM code, both tags and the current area IDs into the shared ClsTagDef and inserts
    ''' the record. On success it clears the page. On an exception the boxes keep their values, so
    ''' the user can correct them and save again.
    ''' </summary>
    Private Sub Insert_Tag()
        Try

            ObjClsVista_Tag_Tbl.PM_Code = PMCode.Text
            ObjClsVista_Tag_Tbl.Vista_Tag = Me.txtHFrfid.Text
            ObjClsVista_Tag_Tbl.Vista_Tag_UHF = Me.TxtUHFRfid.Text
            ObjClsVista_Tag_Tbl.Manategh_ID = FrmBazres.Current_Manategh_ID
            ObjClsVista_Tag_Tbl.Navahi_ID = FrmBazres.Current_Navahi_ID
            ' Runs before the success message and the clear, so a failed insert skips both.
            ObjClsVista_Tag_Tbl.Sub_vista_tag_Tbl_Insert()
            MsgBox("تگ مورد نظر با موفقیت به ثبت شد", MsgBoxStyle.Information, "ثبت تگ")

            Call Clear_Page_vista_tag_Tbl()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Same field copy and flow as Insert_Tag, except that Sub_Vista_Tag_Tbl_Update_With_PM
    ''' persists the data.
    ''' </summary>
    Private Sub Update_Tag()
        Try

            ObjClsVista_Tag_Tbl.PM_Code = PMCode.Text
            ObjClsVista_Tag_Tbl.Vista_Tag = Me.txtHFrfid.Text
            ObjClsVista_Tag_Tbl.Vista_Tag_UHF = Me.TxtUHFRfid.Text
            ObjClsVista_Tag_Tbl.Manategh_ID = FrmBazres.Current_Manategh_ID
            ObjClsVista_Tag_Tbl.Navahi_ID = FrmBazres.Current_Navahi_ID
            ObjClsVista_Tag_Tbl.Sub_Vista_Tag_Tbl_Update_With_PM()
            MsgBox("تگ مورد نظر با موفقیت به روز شد", MsgBoxStyle.Information, "به روزرسانی تگ")

            Call Clear_Page_vista_tag_Tbl()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Empties the three boxes. Setting PMCode raises PMCode_TextChanged, which runs a map search
    ''' with an empty code.
    ''' </summary>
    Public Sub Clear_Page_vista_tag_Tbl()
        PMCode.Text = ""
        txtHFrfid.Text = ""
        Me.TxtUHFRfid.Text = ""
    End Sub

End Class
