' Shows a list of work rows loaded from SQL Server next to an ArcGIS map control, and can also
' show a GPS position feed. On load it opens a map document, builds the toolbar and fills
' GridDasturat from a stored procedure for FrmBazres.Current_Profile_ID. It then selects and zooms
' to the first row's PM_Code on layer 0. Grid rows and buttons turn PM_Code values into attribute
' where clauses for Find_Location, while the mouse handlers select features by a buffered point, a
' rubber band or a drawn polygon. Scanning a tag or choosing a row fills FrmSampashi_Shostesho
' from that grid row and opens it, after which the grid is reloaded. Today_Date, which the grid
' load sets, is shared with the query that sets the two ordering flags.
Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class FrmMojri

    ''' <summary>
    ''' True only between a successful Start in BtnGps_Click and the next Stop; BtnGps_Click and
    ''' Button3_Click read it to decide whether the feed must be stopped.
    ''' </summary>
    Dim Gps_state As Boolean = False
    ''' <summary>
    ''' RadButton3_Click reads this after the scan dialog closes; only "tag_finded" and
    ''' "faghede_tag" lead to any action, and any other value goes straight to the grid reload.
    ''' </summary>
    Public State As String = "" 'is global 
    ''' <summary>
    ''' Compared case-insensitively with each row's Vista_Tag in Check_Scaned_TagID; if it is
    ''' Nothing there, ToLower throws and the catch shows the message instead of scanning.
    ''' </summary>
    Public Scaned_Tag_id As String 'This is state when RFID scaned 
    Private m_mapControl As ESRI.ArcGIS.Controls.IMapControl3 = Nothing
    ''' <summary>
    ''' Set by Select_All_Dasturat_by_personal_id and reused by Select_Tozihat_PoshtSareham, so the
    ''' second query matches Tarikhe_Sodour against the same date string as the last grid load.
    ''' </summary>
    Private Today_Date As String
    ''' <summary>
    ''' Create_Date reads the current year, month and day through this calendar, so all date labels
    ''' and query dates use its numbering.
    ''' </summary>
    Dim objPersian As New System.Globalization.PersianCalendar

    Dim Is_Point_Selected As Boolean = False
    Dim pMap As ESRI.ArcGIS.Carto.IMap
    ''' <summary>
    ''' Toggled only by check(); while it is True, a mouse down on the map draws a selection polygon
    ''' instead of identifying a feature.
    ''' </summary>
    Dim Drow_Selection_Rectenge As Boolean = False


    ''' <summary>
    ''' Replaced by a new hook helper on every OnMouseDown call, each hooked to axMapControl1.
    ''' </summary>
    Private m_pHookHelper As ESRI.ArcGIS.Controls.IHookHelper
    Private m_pCursorMove As System.Windows.Forms.Cursor

    Dim PortName As Integer
    ''' <summary>
    ''' Kept as text and converted with CShort when the serial connection is configured, so "4800"
    ''' becomes a baud rate of 4800 and dbit's "8" becomes 8 data bits.
    ''' </summary>
    Dim BR As String = "4800"

    Dim dbit As String = "8"

    Dim stopBit As Integer = 1

    ''' <summary>
    ''' Created in Gps_connect during load and replaced in Button3_Click; BtnGps_Click uses
    ''' whichever instance is current, so a rebuild takes effect on the next start.
    ''' </summary>
    Public g_pFeedManager As ESRI.ArcGIS.Carto.IRealTimeFeedManager

    ''' <summary>
    ''' The same feed manager object viewed through its GPS display interface; it is used only to
    ''' turn on AutoPan.
    ''' </summary>
    Private pGpsDisplay As ESRI.ArcGIS.Carto.IGpsDisplayProperties


    Private Sub FrmMojri_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set before the grid is bound, so the Telerik grid takes its texts from PersianRGLP.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP
        Me.Cursor = Cursors.Default
        ' The map must be loaded before the grid query, because that query's first-row lookup
        ' calls Find_Location on layer 0 of this map.
        Load_Map()
        Select_All_Dasturat_by_personal_id(FrmBazres.Current_Profile_ID)
        ' The GPS feed is only configured here; nothing reads the port until BtnGps_Click calls
        ' Start.
        Gps_connect()

    End Sub

    Private Sub Gps_connect()

        ' A new manager is built and its GPS feed is made the active real-time feed before the
        ' serial settings are filled in.
        g_pFeedManager = New ESRI.ArcGIS.Carto.RealTimeFeedManagerClass

        g_pFeedManager.RealTimeFeed = g_pFeedManager.GpsFeed
        pGpsDisplay = g_pFeedManager
        pGpsDisplay.AutoPan = True
        ' Val turns the stored port setting into a number; an empty or non-numeric setting gives
        ' port 0.
        g_pFeedManager.GpsFeed.Connection.CommPort = Val(GetSetting("Vista_proj_1", "MySettings", "Gps_portname", ""))
        g_pFeedManager.GpsFeed.Connection.BaudRate = CShort(BR)
        g_pFeedManager.GpsFeed.Connection.DataBits = CShort(dbit)
        g_pFeedManager.GpsFeed.Connection.StopBits = ESRI.ArcGIS.Carto.esriGpsStopBits.esriGpsStopBits1
        g_pFeedManager.GpsFeed.Connection.Parity = ESRI.ArcGIS.Carto.esriGpsParity.esriGpsParityNone
        g_pFeedManager.RealTimeFeed = g_pFeedManager.GpsFeed

    End Sub

    Public Sub Load_Map()


        Try


            m_mapControl = CType(axMapControl1.Object, ESRI.ArcGIS.Controls.IMapControl3)
            ' The map folder comes from the registry, and a fixed subfolder and document name are
            ' appended to it; an empty setting makes the path start with a backslash.
            Dim MapPath As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(MapPath & "\Man1GIS-ok\Man1Project.mxd")
            ' Starts at the document's full extent rather than at its saved view.
            m_mapControl.Extent = m_mapControl.FullExtent
            ' Any exception from loading jumps to the catch, so the toolbar is built and buddied
            ' only when the document loaded.
            ArcGis_Menu()


            ' Binding the toolbar to the map control lets its tools and commands act on this map.
            axToolbarControl1.SetBuddyControl(axMapControl1)


        Catch exc As Exception
            ' All load failures end in this one fixed message, and the exception itself is not
            ' shown.
            MsgBox("بروز مشکل در بارگذاری نقشه")

        End Try

    End Sub



    ''' <summary>
    ''' Appends schematic commands as icon-only items; index -1 appends each item to the end, and
    ''' True in the fourth argument starts a new group, giving six groups in this order.
    ''' </summary>
    Public Sub AddSchematicsCommandsToToolbarControl(ByVal toolbarControl As ESRI.ArcGIS.Controls.IToolbarControl)

        toolbarControl.AddItem("esriControls.ControlsSchematicCreateDiagramCommand", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSaveDiagramCommand", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicUpdateDiagramCommand", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutPropertiesCommand", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)


        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseLabelSizeCommand", -1, -1, True, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseLabelSizeCommand", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreLabelSizeCommand", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseSymbolSizeCommand", -1, -1, True, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseSymbolSizeCommand", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreSymbolSizeCommand", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

        toolbarControl.AddItem("esriControls.ControlsSchematicSelectElementTool", -1, -1, True, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicMoveElementTool", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectRootTool", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectEndTool", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRemoveLinkPointsCommand", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSquareLinksCommand", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutExecuteCommand", -1, -1, True, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutToolControl", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

        toolbarControl.AddItem("esriControls.ControlsSchematicUndoCommand", -1, -1, True, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRedoCommand", -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

    End Sub


    ''' <summary>
    ''' Each call appends another full set of items, so calling Load_Map again would add the same
    ''' tools twice.
    ''' </summary>
    Private Sub ArcGis_Menu()

        ' The standard navigation toolbar set is appended first; identify, find and measure
        ' follow, and identify starts a new group.
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar", -1, _
        False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, _
                             ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", -1, -1, False, 0, _
                                ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", -1, -1, False, 0, _
                                ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

        ' The popup shares the toolbar's command pool and is hooked to the map control, so its
        ' page zoom commands act on the same map.
        Dim pToolbarPopup As ESRI.ArcGIS.Controls.IToolbarMenu
        pToolbarPopup = New ESRI.ArcGIS.Controls.ToolbarMenuClass
        pToolbarPopup.CommandPool = axToolbarControl1.CommandPool
        pToolbarPopup.SetHook(axMapControl1)

        pToolbarPopup.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        pToolbarPopup.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        pToolbarPopup.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        pToolbarPopup.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        pToolbarPopup.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)


        axToolbarControl1.AddItem("esriControls.ControlsmapHyperlinkTool", -1, -1, True, 0, _
                                    ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

        ' Selection tools are appended after the hyperlink tool, which starts a new group.
        axToolbarControl1.AddItem("esriControls.controlsSelectFeaturesTool", 0, -1, False, 0, _
                                    ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)


        axToolbarControl1.AddItem("esriControls.controlsClearSelectionCommand", 0, -1, False, 0, _
                               ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

    End Sub

    ''' <summary>
    ''' Runs StoredProcedure4 for the profile and the current date, binds the result to GridDasturat
    ''' and, when rows come back, selects the first row's feature on layer 0.
    ''' </summary>
    Public Function Select_All_Dasturat_by_personal_id(ByVal Profile_ID As Integer) As DataTable
        Dim Dt As New DataTable
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter


        Try
            ' Stored in the field so Select_Tozihat_PoshtSareham can later query with the same
            ' date.
            Today_Date = Create_Date()

            con.Open()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = con
            cmd.CommandText = "StoredProcedure4"

            cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            ' Passes the slash-separated Persian date text from Create_Date, not a date type.
            cmd.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar).Value = Today_Date

            da.SelectCommand = cmd
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(Dt)
            ' Rebinding replaces the whole grid, so any row selection the user made before is
            ' lost.
            GridDasturat.DataSource = Dt


            If Dt.Rows.Count > 0 Then
                ' Single quotes in the code are doubled, so a code A'1 gives the clause PM_Code =
                ' 'A''1'.
                Find_Location(0, "PM_Code = '" & GridDasturat.Rows(0).Cells("PM_Code").Value.ToString.Replace("'", "''") & "'")
            End If


        Catch ex As Exception
            ' A failure shows the exception text; the grid keeps whatever it was last bound to
            ' unless binding had already happened.
            MsgBox(ex.Message)
        Finally
            ' The connection is closed here whether filling succeeded or not.
            If con.State = ConnectionState.Open Then con.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds the current Persian date as year/month/day with the month and day padded to two
    ''' digits; for example a month of 7 becomes 07, while 11 stays 11.
    ''' </summary>
    Function Create_Date() As String
        Try


            Dim Today_Date As String
            ' The integer parts are stored as strings, so the padding test below works on their
            ' text length.
            Dim yearr As String = objPersian.GetYear(Now.Date)
            Dim mont As String = objPersian.GetMonth(Now.Date)
            Dim mont1 As String
            Dim day As String = objPersian.GetDayOfMonth(Now.Date)
            Dim day1 As String

            If mont.ToString.Length < 2 Then
                mont1 = "0" & mont
            Else
                mont1 = mont
            End If

            If day.ToString.Length < 2 Then
                day1 = "0" & day
            Else
                day1 = day
            End If

            Today_Date = yearr & "/" & mont1 & "/" & day1

            Return Today_Date


        Catch ex As Exception
            ' On failure this shows the message and returns Nothing, which callers then
            ' concatenate or pass as a query parameter.
            MsgBox(ex.Message)
        Finally
        End Try
    End Function


    Private Sub MasterTemplate_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Concatenating with an empty string turns a Nothing cell value into empty text, which
        ' gives the clause PM_Code = '' instead of an exception.
        Find_Location(0, "PM_Code = '" & Replace(GridDasturat.CurrentRow.Cells("PM_Code").Value & "", "'", "''") & "'")
    End Sub

    ''' <summary>
    ''' Clears the map's selection and graphics, selects the features of one layer that match a
    ''' where clause, and zooms to them; nothing is selected if the layer is not a feature layer.
    ''' </summary>
    Public Sub Find_Location(ByVal LayerNumber As Integer, ByVal condition_txt As String)

        Try

            ' Also stores the map in the shared pMap field, which SelectFeaturesScreenPoint
            ' overwrites in the same way.
            pMap = axMapControl1.Map

            pMap.ClearSelection()

            Dim pGraphicsContainer As ESRI.ArcGIS.Carto.IGraphicsContainer = pMap
            ' Removes every graphic element on the map, not just earlier highlights.
            pGraphicsContainer.DeleteAllElements()
            Is_Point_Selected = False

            Dim pactiveview As ESRI.ArcGIS.Carto.IActiveView = pMap

            ' A layer index past the layer count throws here, and the catch shows the fixed
            ' message.
            If (TypeOf (pMap.Layer(LayerNumber)) Is ESRI.ArcGIS.Carto.IFeatureLayer) Then

                Dim pFeatureLayer As ESRI.ArcGIS.Carto.IFeatureLayer
                pFeatureLayer = pMap.Layer(LayerNumber)

                Dim pFeatureSel As ESRI.ArcGIS.Carto.IFeatureSelection
                pFeatureSel = pFeatureLayer
                Dim pQFilter As ESRI.ArcGIS.Geodatabase.IQueryFilter
                pQFilter = New ESRI.ArcGIS.Geodatabase.QueryFilter
                pQFilter.WhereClause = condition_txt

                pactiveview.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeography, Nothing, Nothing)
                ' The new selection replaces any previous one; the refreshes before and after it
                ' redraw the geography so the change is visible.
                pFeatureSel.SelectFeatures(pQFilter, ESRI.ArcGIS.Carto.esriSelectionResultEnum.esriSelectionResultNew, False)
                pactiveview.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeography, Nothing, Nothing)


                Dim pUID As ESRI.ArcGIS.esriSystem.UID
                pUID = New ESRI.ArcGIS.esriSystem.UID


                Dim ZoomToSelectedCmd As ESRI.ArcGIS.SystemUI.ICommand

                ZoomToSelectedCmd = New ESRI.ArcGIS.Controls.ControlsZoomToSelectedCommand
                ZoomToSelectedCmd.OnCreate(axMapControl1.Object)
                ' The zoom command is created fresh and clicked at once, so the view goes to the
                ' extent of the selection just made.
                ZoomToSelectedCmd.OnClick()

            End If

        Catch exc As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try

    End Sub


    Private Sub RadButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton3.Click

        ' Prepares the scan dialog for this user type and shows its extra button before opening it
        ' modally.
        FrmScan_Tag.Active_User = FrmScan_Tag.enum_User.مجری
        FrmScan_Tag.BtnFaghedeTag.Visible = True
        If FrmScan_Tag.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Select Case State
                Case "tag_finded"

                    ' Runs only when the dialog returned OK and State was set to "tag_finded".
                    Check_Scaned_TagID()

                Case "faghede_tag"


                    ' For "faghede_tag" a second dialog must also return OK before the current
                    ' grid row is used.
                    If FormEntekhabCodeMane.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        faghede_tag()
                    End If

            End Select

        End If

        ' Runs after every close of the scan dialog, even a cancel, so the grid always shows fresh
        ' data.
        Select_All_Dasturat_by_personal_id(FrmBazres.Current_Profile_ID)

    End Sub


    ''' <summary>
    ''' Both flags start False and are changed only by Select_Tozihat_PoshtSareham;
    ''' Chk_BetartibAnjamShavad decides in Check_Scaned_TagID whether only the first row may match.
    ''' </summary>
    Dim Chk_EjazeyeSodourDarad As Boolean = False
    Dim Chk_BetartibAnjamShavad As Boolean = False

    ''' <summary>
    ''' Reads the first Molahezat_Tbl row for the profile and Today_Date and copies its two bit
    ''' columns into the flags; when no row exists, both flags keep their earlier values.
    ''' </summary>
    Public Sub Select_Tozihat_PoshtSareham(ByVal Profile_ID As Integer)
        Dim Dt As New DataTable
        Dim con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter


        Try

            con.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = con
            cmd.CommandText = "select Bayad_Poshte_Sareham_Ejrashavad ,Ejaze_Ejafekardan_darad from Molahezat_Tbl where Profile_ID=@Profile_ID and Tarikhe_Sodour=@Tarikhe_Sodour "

            cmd.Parameters.Add("@Profile_ID", SqlDbType.BigInt).Value = Profile_ID
            ' Today_Date must already be set by a grid load; before that it is Nothing, and the
            ' query then has no date to match.
            cmd.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = Today_Date


            da.SelectCommand = cmd
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(Dt)


            ' The connection is closed as soon as the data is in memory; the Finally check skips
            ' the close if it is already shut.
            If con.State = ConnectionState.Open Then con.Close()

            If Dt.Rows.Count > 0 Then
                ' Only the first row is read, even if several rows match the profile and date.
                If Dt.Rows(0).Item("Ejaze_Ejafekardan_darad") = True Then
                    Chk_EjazeyeSodourDarad = True
                Else
                    Chk_EjazeyeSodourDarad = False
                End If

                If Dt.Rows(0).Item("Bayad_Poshte_Sareham_Ejrashavad") = True Then
                    Chk_BetartibAnjamShavad = True
                Else
                    Chk_BetartibAnjamShavad = False
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then con.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Matches the scanned tag against the grid and opens FrmSampashi_Shostesho filled from the
    ''' matching row, but only when that row's Vaziyat equals 1.
    ''' </summary>
    Public Sub Check_Scaned_TagID()


        'Open sampashi form 
        Dim finded As Boolean = False

        Try

            ' Clears the Temp folder before any form opens; if this throws, the catch below shows
            ' the message and no row is checked.
            Delete_Image_in_Temp()

            ' Without the ordering flag, any row in the grid may match the tag.
            If Chk_BetartibAnjamShavad = False Then
                For i = 0 To GridDasturat.Rows.Count - 1

                    ' Both sides are lower-cased, so a scanned AB12 matches a row tag ab12.
                    If Scaned_Tag_id.ToLower = GridDasturat.Rows(i).Cells("Vista_Tag").Value.ToString.ToLower Then

                        ' A Vaziyat other than 1 shows the message and the loop keeps looking, so
                        ' a later row with the same tag and Vaziyat 1 can still open.
                        If CDbl(GridDasturat.Rows(i).Cells("Vaziyat").Value.ToString) = 1 Then
                            finded = True
                            FrmSampashi_Shostesho.Form_Title = GridDasturat.Rows(i).Cells("Faaliyate_Title").Value.ToString
                            FrmSampashi_Shostesho.This_Faaliyat_ID = GridDasturat.Rows(i).Cells("Faaliyat_ID").Value.ToString

                            FrmSampashi_Shostesho.LblDate.Text = "تاریخ : " & Create_Date()
                            FrmSampashi_Shostesho.LblTime.Text = "ساعت : " & Now.Hour & ":" & Now.Minute
                            FrmSampashi_Shostesho.LblFaaliyat.Text = "فعالیت : پایش "
                            FrmSampashi_Shostesho.LblPMcode.Text = "کد اشتراک : " + GridDasturat.Rows(i).Cells("PM_Code").Value.ToString
                            FrmSampashi_Shostesho.Tedade_Akse_Morede_niyaz = GridDasturat.Rows(i).Cells("Tedade_Akse_Morede_niyaz").Value.ToString
                            FrmSampashi_Shostesho.Dastour_ID = GridDasturat.Rows(i).Cells("Dastour_ID").Value
                            FrmSampashi_Shostesho.Vista_Tag = GridDasturat.Rows(i).Cells("Vista_Tag").Value
                            FrmSampashi_Shostesho.PM_Code = GridDasturat.Rows(i).Cells("PM_Code").Value
                            ' The form is shown modally and disposed after it closes, and Exit For
                            ' stops at the first row that opened it.
                            FrmSampashi_Shostesho.ShowDialog()
                            FrmSampashi_Shostesho.Dispose()
                            Exit For
                        Else
                            MsgBox("فعالیت مورد نظر برای این کد انجام شده است")
                        End If

                    End If

                Next
            Else

                ' With the ordering flag set, only row 0 is checked, so a tag matching a later row
                ' does nothing; an empty grid throws here and the catch reports it.
                For i = 0 To 0

                    If Scaned_Tag_id.ToLower = GridDasturat.Rows(i).Cells("Vista_Tag").Value.ToString.ToLower Then

                        If CDbl(GridDasturat.Rows(i).Cells("Vaziyat").Value.ToString) = 1 Then
                            finded = True

                            FrmSampashi_Shostesho.Form_Title = GridDasturat.Rows(i).Cells("Faaliyate_Title").Value.ToString
                            FrmSampashi_Shostesho.This_Faaliyat_ID = GridDasturat.Rows(i).Cells("Faaliyat_ID").Value.ToString

                            FrmSampashi_Shostesho.LblDate.Text = "تاریخ : " & Create_Date()
                            FrmSampashi_Shostesho.LblTime.Text = "ساعت : " & Now.Hour & ":" & Now.Minute
                            FrmSampashi_Shostesho.LblFaaliyat.Text = "فعالیت : پایش "
                            FrmSampashi_Shostesho.LblPMcode.Text = "کد اشتراک : " + GridDasturat.Rows(i).Cells("PM_Code").Value.ToString
                            FrmSampashi_Shostesho.Tedade_Akse_Morede_niyaz = GridDasturat.Rows(i).Cells("Tedade_Akse_Morede_niyaz").Value.ToString
                            FrmSampashi_Shostesho.Dastour_ID = GridDasturat.Rows(i).Cells("Dastour_ID").Value
                            FrmSampashi_Shostesho.Vista_Tag = GridDasturat.Rows(i).Cells("Vista_Tag").Value
                            FrmSampashi_Shostesho.PM_Code = GridDasturat.Rows(i).Cells("PM_Code").Value
                            FrmSampashi_Shostesho.ShowDialog()
                            FrmSampashi_Shostesho.Dispose()
                            Exit For
                        Else
                            MsgBox("فعالیت مورد نظر برای این کد انجام شده است")
                        End If

                    End If
                Next

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the same form from the grid's current row instead of from a scanned tag; nothing
    ''' happens when no row is current.
    ''' </summary>
    Private Sub faghede_tag()

        If GridDasturat.CurrentRow Is Nothing Then Exit Sub

        FrmSampashi_Shostesho.Form_Title = GridDasturat.CurrentRow.Cells("Faaliyate_Title").Value.ToString
        FrmSampashi_Shostesho.This_Faaliyat_ID = GridDasturat.CurrentRow.Cells("Faaliyat_ID").Value.ToString

        FrmSampashi_Shostesho.LblDate.Text = "تاریخ : " & Create_Date()
        FrmSampashi_Shostesho.LblTime.Text = "ساعت : " & Now.Hour & ":" & Now.Minute
        FrmSampashi_Shostesho.LblFaaliyat.Text = "فعالیت : پایش "
        ' This path uses a different label prefix for the code than the scan path, but the same
        ' PM_Code value.
        FrmSampashi_Shostesho.LblPMcode.Text = "کد PM : " + GridDasturat.CurrentRow.Cells("PM_Code").Value.ToString
        FrmSampashi_Shostesho.Tedade_Akse_Morede_niyaz = GridDasturat.CurrentRow.Cells("Tedade_Akse_Morede_niyaz").Value.ToString
        FrmSampashi_Shostesho.Dastour_ID = GridDasturat.CurrentRow.Cells("Dastour_ID").Value
        FrmSampashi_Shostesho.Vista_Tag = GridDasturat.CurrentRow.Cells("Vista_Tag").Value
        FrmSampashi_Shostesho.PM_Code = GridDasturat.CurrentRow.Cells("PM_Code").Value
        FrmSampashi_Shostesho.ShowDialog()
        ' Disposing after the modal close means the next use of FrmSampashi_Shostesho starts with
        ' a new instance.
        FrmSampashi_Shostesho.Dispose()

    End Sub

    ''' <summary>
    ''' Sends every file in the Temp folder under the startup path to the Recycle Bin, showing all
    ''' file dialogs.
    ''' </summary>
    Private Sub Delete_Image_in_Temp()
        Dim D As New System.IO.DirectoryInfo(Application.StartupPath & "\Temp\")

        ' GetFiles runs outside the Try, so a missing Temp folder throws to the caller.
        Dim My_Files() As System.IO.FileInfo = D.GetFiles
        Try

            For Each F As System.IO.FileInfo In My_Files
                ' AllDialogs can make the user confirm deletes or see their progress, and
                ' cancelling one raises an exception that the catch shows.
                My.Computer.FileSystem.DeleteFile(F.FullName.ToString, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one where clause from the selected grid rows and shows all of them on layer 0.
    ''' </summary>
    Private Sub BtnShowAllPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowAllPoint.Click
        Dim str As String = ""

        For i = 0 To GridDasturat.Rows.Count - 1

            If GridDasturat.Rows(i).IsSelected Then

                If str = "" Then
                    ' Two selected rows with codes P1 and P2 give PM_code = 'P1' or PM_code =
                    ' 'P2'.
                    str = str + "PM_code = " + "'" + GridDasturat.Rows(i).Cells("PM_Code").Value.ToString.Replace("'", "''") + "'"
                Else
                    str = str + " or " + "PM_code = " + "'" + GridDasturat.Rows(i).Cells("PM_Code").Value.ToString.Replace("'", "''") + "'"
                End If
            End If
        Next

        ' When no row is selected, the clause stays empty and the map is left as it is.
        If str <> "" Then Find_Location(0, str)

    End Sub

    ''' <summary>
    ''' Selects features of every selectable layer inside a square of pixelTol pixels around a
    ''' screen point, then zooms to the selection.
    ''' </summary>
    Private Sub SelectFeaturesScreenPoint(ByVal x As Integer, ByVal y As Integer, ByVal pixelTol As Integer)

        Dim activeView As ESRI.ArcGIS.Carto.IActiveView = Nothing

        Try

            pMap = axMapControl1.Map
            pMap.ClearSelection()
            Dim activeGraphicsContainer As ESRI.ArcGIS.Carto.IGraphicsContainer = pMap
            activeGraphicsContainer.DeleteAllElements()
            Is_Point_Selected = False


            ' If any step above throws, the error is ignored and activeView stays Nothing for the
            ' code below.
            activeView = pMap
        Catch ex As Exception

        End Try


        Dim featureClass As ESRI.ArcGIS.Carto.IFeatureLayer
        Dim queryFilter As ESRI.ArcGIS.Geodatabase.IQueryFilter = New ESRI.ArcGIS.Geodatabase.QueryFilter()
        Dim pinRect As ESRI.ArcGIS.esriSystem.tagRECT
        ' A point at 300, 200 with a tolerance of 10 gives a rectangle from 290 to 310 and from
        ' 190 to 210, which is 20 by 20 pixels.
        pinRect.left = x - pixelTol
        pinRect.top = y - pixelTol
        pinRect.right = x + pixelTol
        pinRect.bottom = y + pixelTol
        Dim pinEnv As ESRI.ArcGIS.Geometry.IEnvelope = New ESRI.ArcGIS.Geometry.EnvelopeClass

        Dim displayTransformation As ESRI.ArcGIS.Display.IDisplayTransformation = activeView.ScreenDisplay.DisplayTransformation

        ' Converts the pixel rectangle into map coordinates stored in pinEnv.
        displayTransformation.TransformRect(pinEnv, pinRect, 5)
        pinEnv.SpatialReference = pMap.SpatialReference
        Dim environment As ESRI.ArcGIS.Carto.ISelectionEnvironment = New ESRI.ArcGIS.Carto.SelectionEnvironmentClass()
        environment.CombinationMethod = ESRI.ArcGIS.Carto.esriSelectionResultEnum.esriSelectionResultNew
        ' Selection by shape runs across all layers of the map, and the result replaces the old
        ' selection.
        pMap.SelectByShape(pinEnv, environment, False)
        featureClass = TryCast(pMap, ESRI.ArcGIS.Carto.IFeatureLayer)

        Dim pUID As ESRI.ArcGIS.esriSystem.UID
        pUID = New ESRI.ArcGIS.esriSystem.UIDClass
        Dim ZoomToSelectedCmd As ESRI.ArcGIS.SystemUI.ICommand
        ZoomToSelectedCmd = New ESRI.ArcGIS.Controls.ControlsZoomToSelectedCommand

        ZoomToSelectedCmd.OnCreate(axMapControl1.Object)
        ZoomToSelectedCmd.OnClick()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim mapPt As ESRI.ArcGIS.Geometry.IPoint = New ESRI.ArcGIS.Geometry.PointClass
        ' These are fixed map coordinates; they are turned into pixels of the current view before
        ' the point is selected.
        mapPt.PutCoords(539390, 3958234)
        Dim sx As Integer
        Dim sy As Integer
        axMapControl1.ActiveView.ScreenDisplay.DisplayTransformation.FromMapPoint(mapPt, sx, sy)
        ' Because the coordinates are converted at click time, the pixel point depends on the
        ' current zoom and pan.
        SelectFeaturesScreenPoint(sx, sy, 10)

    End Sub

    Private Sub axMapControl1_OnMouseDown(ByVal sender As System.Object, ByVal e As ESRI.ArcGIS.Controls.IMapControlEvents2_OnMouseDownEvent)


        ' In polygon mode the user draws a polygon, its features are listed, and check() then
        ' turns polygon mode off, so each activation covers one polygon.
        If Drow_Selection_Rectenge = True Then

            SelectFeaturesPolygon(axMapControl1.Map, axMapControl1.TrackPolygon())
            check()
            Exit Sub
        End If





        Dim pIdent As ESRI.ArcGIS.Carto.IIdentify
        Dim pLayer As ESRI.ArcGIS.Carto.ILayer
        Dim pFeatureLayer As ESRI.ArcGIS.Carto.IFeatureLayer
        Dim pActiveView As ESRI.ArcGIS.Carto.IActiveView
        Dim pPoint As ESRI.ArcGIS.Geometry.IPoint
        Dim pSpatialFilter As ESRI.ArcGIS.Geodatabase.SpatialFilter
        Dim pTopo As ESRI.ArcGIS.Geometry.ITopologicalOperator
        Dim pGeom As ESRI.ArcGIS.Geometry.IGeometry


        ' Identification always uses layer 0 and assumes it is a feature layer.
        pLayer = axMapControl1.get_Layer(0)
        pFeatureLayer = pLayer


        pActiveView = axMapControl1.ActiveView
        pPoint = pActiveView.ScreenDisplay.DisplayTransformation.ToMapPoint(e.x, e.y)
        ' The map coordinates from the event replace the converted pixel point.
        pPoint.X = e.mapX
        pPoint.Y = e.mapY
        pIdent = pLayer


        pTopo = pPoint

        ' The buffer radius is one two-hundredth of the view width; a view 2000 map units wide
        ' gives a radius of 10 units around the click.
        pGeom = pTopo.Buffer(axMapControl1.Extent.Width / 200)


        pSpatialFilter = New ESRI.ArcGIS.Geodatabase.SpatialFilter
        pSpatialFilter.Geometry = pGeom
        pSpatialFilter.GeometryField = "Shape"
        ' Contains keeps only features lying wholly inside that circle.
        pSpatialFilter.SpatialRel = ESRI.ArcGIS.Geodatabase.esriSpatialRelEnum.esriSpatialRelContains

        Dim pFeatureCursor As ESRI.ArcGIS.Geodatabase.IFeatureCursor
        Dim pFeatureClass As ESRI.ArcGIS.Geodatabase.IFeatureClass
        Dim pFeature As ESRI.ArcGIS.Geodatabase.IFeature

        pFeatureClass = pFeatureLayer.FeatureClass

        ' Recycling is enabled and only the first feature from the cursor is read, so with several
        ' hits just one is shown.
        pFeatureCursor = pFeatureClass.Search(pSpatialFilter, True)
        pFeature = pFeatureCursor.NextFeature

        Try
            If Not pFeature Is Nothing Then

                ' Field index 5 of the feature is shown next to its OID, and the label turns
                ' green.
                Label1.Text = "OID : " & pFeature.OID.ToString & ",    PM_CODE : " & pFeature.Value(5)
                Label1.BackColor = Color.Green


            Else
                ' A yellow label means no feature of layer 0 lies within the radius.
                Label1.BackColor = Color.Yellow
                Label1.Text = "another point selected"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try




    End Sub

    Sub OnMouseDown(ByVal X As Integer, ByVal Y As Integer)


        ' A new hook helper is bound to the map control on every call.
        m_pHookHelper = New ESRI.ArcGIS.Controls.HookHelper
        m_pHookHelper.Hook = axMapControl1.Object
        Dim pMouseLoc As ESRI.ArcGIS.Geometry.IPoint = m_pHookHelper.ActiveView.ScreenDisplay.DisplayTransformation.ToMapPoint(X, Y)
        Dim pPoint As ESRI.ArcGIS.Geometry.IPoint = New ESRI.ArcGIS.Geometry.PointClass

        ' This point holds pixel values, not map units, and is used only for the page layout hit
        ' test.
        pPoint.X = X
        pPoint.Y = Y


        Dim pActiveView As ESRI.ArcGIS.Carto.IActiveView
        Dim pEnv As ESRI.ArcGIS.Geometry.IEnvelope
        Dim pArea As ESRI.ArcGIS.Geometry.IArea
        Dim pGeom As ESRI.ArcGIS.Geometry.IGeometry
        ' This local variable hides the shared pMap field, so the field is left unchanged.
        Dim pMap As ESRI.ArcGIS.Carto.IMap
        Dim pSaTool As ESRI.ArcGIS.Display.IRubberBand


        ' In a page layout the map frame under the cursor must be found and focused first; a click
        ' outside any frame ends the method.
        If TypeOf m_pHookHelper.ActiveView Is ESRI.ArcGIS.Carto.IPageLayout Then
            pMap = m_pHookHelper.ActiveView.HitTestMap(pPoint)
            If pMap Is Nothing Then
                Exit Sub
            End If
            If pMap Is m_pHookHelper.FocusMap = False Then
                m_pHookHelper.ActiveView.FocusMap = pMap
            End If


            ' The mouse location is recomputed with the hit map's own transformation, because the
            ' layout's transformation gives page coordinates.
            pMouseLoc = CType(pMap, ESRI.ArcGIS.Carto.IActiveView).ScreenDisplay.DisplayTransformation.ToMapPoint(X, Y)
        Else
            pMap = m_pHookHelper.FocusMap
        End If


        pActiveView = pMap
        pSaTool = New ESRI.ArcGIS.Display.RubberEnvelope
        ' Blocks until the user finishes dragging the rubber band.
        pGeom = pSaTool.TrackNew(pActiveView.ScreenDisplay, Nothing)
        pArea = pGeom

        ' A plain click gives an empty or zero-area shape, so a 5 by 5 pixel box, converted to map
        ' units and centred on the mouse, is used instead.
        If pGeom.IsEmpty = True OrElse pArea.Area = 0 Then
            pEnv = New ESRI.ArcGIS.Geometry.Envelope
            Dim pRECT As New ESRI.ArcGIS.esriSystem.tagRECT
            Dim pDispTrans As ESRI.ArcGIS.Display.IDisplayTransformation
            pRECT.bottom = 0
            pRECT.left = 0
            pRECT.right = 5
            pRECT.top = 5
            pDispTrans = pActiveView.ScreenDisplay.DisplayTransformation
            pDispTrans.TransformRect(pEnv, pRECT, 4)
            pEnv.CenterAt(pMouseLoc)
            pGeom = pEnv
        End If

        pGeom.SpatialReference = pMap.SpatialReference


        ' Selects across all layers using the shape.
        pMap.SelectByShape(pGeom, Nothing, False)


        ' Redraws only the selection phase over the current extent, which is cheaper than a full
        ' refresh.
        pActiveView.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeoSelection, Nothing, pActiveView.Extent)


    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Draws and selects a polygon directly, without changing polygon mode.
        SelectFeaturesPolygon(axMapControl1.Map, axMapControl1.TrackPolygon())


    End Sub


    ''' <summary>
    ''' Replaces the selection with the features inside the polygon and lists in TextBox1 the OIDs
    ''' of those whose class alias matches the class chosen from Settings.TypeSystem.
    ''' </summary>
    Private Sub SelectFeaturesPolygon(ByVal pMap As ESRI.ArcGIS.Carto.IMap, ByVal pPolygon As ESRI.ArcGIS.Geometry.IPolygon)

        pMap.ClearSelection()
        ' TextBox1 is emptied first, so it only lists this polygon's result.
        TextBox1.Text = ""

        Dim environment As ESRI.ArcGIS.Carto.ISelectionEnvironment = New ESRI.ArcGIS.Carto.SelectionEnvironment()
        environment.CombinationMethod = ESRI.ArcGIS.Carto.esriSelectionResultEnum.esriSelectionResultNew
        pMap.SelectByShape(pPolygon, environment, 0)
        Dim featuresEnumerator As ESRI.ArcGIS.Geodatabase.IEnumFeature = pMap.FeatureSelection
        Dim fs As New Settings
        Dim featureClassName As String = ""

        ' TypeSystem 0 chooses ManhooltN2PM; 1 and every other value choose Valve.
        If fs.TypeSystem = 0 Then

            featureClassName = "ManhooltN2PM"
        ElseIf fs.TypeSystem = 1 Then
            featureClassName = "Valve"
        Else
            featureClassName = "Valve"
        End If


        'Selected feature's manhole equipment 
        Dim feature As ESRI.ArcGIS.Geodatabase.IFeature

        ' The counter runs over all selected features of every class, so listed numbers can skip.
        For i = 0 To pMap.SelectionCount - 1

            feature = featuresEnumerator.Next()


            ' For example, with three selected features of which only the second is a Valve with
            ' OID 42, the text is 1:  ODI : 42.
            If feature.Class.AliasName = featureClassName Then
                TextBox1.Text = TextBox1.Text & i & ":  ODI : " & feature.OID & vbNewLine
            End If

        Next

    End Sub

    Private Sub BtnSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        check()
    End Sub

    ''' <summary>
    ''' Switches polygon mode on or off and changes the button colour and the map pointer to match.
    ''' </summary>
    Private Sub check()

        ' The first call shows a yellow button and a crosshair; the next call restores the
        ' WhiteSmoke button and default pointers.
        If Drow_Selection_Rectenge = False Then
            Drow_Selection_Rectenge = True
            BtnSelection.BackColor = Color.Yellow
            axMapControl1.MousePointer = ESRI.ArcGIS.Controls.esriControlsMousePointer.esriPointerCrosshair
        Else

            Drow_Selection_Rectenge = False
            BtnSelection.BackColor = Color.WhiteSmoke
            Me.Cursor = Cursors.Default
            axMapControl1.MousePointer = ESRI.ArcGIS.Controls.esriControlsMousePointer.esriPointerDefault

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Test()

    End Sub

    ''' <summary>
    ''' Has an empty body, so Button2 changes nothing.
    ''' </summary>
    Public Sub Test()

    End Sub


    ''' <summary>
    ''' Returns Nothing for any arguments.
    ''' </summary>
    Function GetCAD(ByVal sDir As String, _
                ByVal sDWG As String, _
                ByVal sName As String) As ESRI.ArcGIS.Geodatabase.IFeatureClass

        Return Nothing
    End Function


    Private Sub BtnGps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGps.Click
        'Connect to gps data

        Try


            ' The flag is set only after Start returns, so if Start throws, the next click tries
            ' Start again.
            If Gps_state = False Then


                ' The feed is attached to the current view on every start, so the view it pans
                ' follows any map reload.
                g_pFeedManager.Map = axMapControl1.ActiveView
                g_pFeedManager.RealTimeFeed.Start()
                Gps_state = True
                BtnGps.Image = My.Resources.Browser
            Else
                ' The flag is cleared before Stop, so if Stop throws, the button still shows off
                ' and the next click calls Start.
                Gps_state = False
                g_pFeedManager.RealTimeFeed.Stop()
                BtnGps.Image = My.Resources.gps_off
            End If


        Catch ex As Exception
            ' Any failure, whether starting or stopping, ends in this one fixed message.
            MsgBox("بروز مشکل هنگام نمایش موقعیت، لطفا از اتصال جی پی اس اطمینان حاصل نمایید", MsgBoxStyle.Information, "جی پی اس")
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A running feed is stopped before its manager is discarded.
        If Gps_state Then
            g_pFeedManager.RealTimeFeed.Stop()
            Gps_state = False
            BtnGps.Image = My.Resources.gps_off
        End If
        ' The new manager replaces the one built at load; BtnGps_Click starts this instance next
        ' time.
        g_pFeedManager = New ESRI.ArcGIS.Carto.RealTimeFeedManagerClass


        g_pFeedManager.RealTimeFeed = g_pFeedManager.GpsFeed
        pGpsDisplay = g_pFeedManager
        pGpsDisplay.AutoPan = True
        ' This rebuild uses a fixed port of 19 instead of the registry setting that Gps_connect
        ' reads.
        g_pFeedManager.GpsFeed.Connection.CommPort = 19
        g_pFeedManager.GpsFeed.Connection.BaudRate = CShort(BR)
        g_pFeedManager.GpsFeed.Connection.DataBits = CShort(dbit)
        g_pFeedManager.GpsFeed.Connection.StopBits = ESRI.ArcGIS.Carto.esriGpsStopBits.esriGpsStopBits1
        g_pFeedManager.GpsFeed.Connection.Parity = ESRI.ArcGIS.Carto.esriGpsParity.esriGpsParityNone
        g_pFeedManager.RealTimeFeed = g_pFeedManager.GpsFeed


    End Sub

    ''' <summary>
    ''' Builds one where clause from every grid row, selected or not, and shows them all on layer 0.
    ''' </summary>
    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click

        Dim str As String = ""

        For i = 0 To GridDasturat.Rows.Count - 1

            If str = "" Then
                ' Quotes inside each code are doubled, as in the other clause builders.
                str = str + "PM_code = " + "'" + GridDasturat.Rows(i).Cells("PM_Code").Value.ToString.Replace("'", "''") + "'"
            Else
                str = str + " or " + "PM_code = " + "'" + GridDasturat.Rows(i).Cells("PM_Code").Value.ToString.Replace("'", "''") + "'"
            End If

        Next

        ' An empty grid leaves the clause empty, and the map is not touched.
        If str <> "" Then Find_Location(0, str)

    End Sub


End Class
