' Shows a date-filtered report grid next to an ArcGIS map, and can zoom the map to the rows the
' user selects. On load the form opens the map document and builds its toolbar, fills both date
' boxes with today's Persian-calendar date, and queries the table through show_info; BtnShow
' repeats that query with the dates the user typed. Selected grid rows become a where clause for
' Find_Location. A cell click stores three cell values, which a later right-click menu passes on
' to FrmGozareshLoole. The grid can also be exported to Excel, PDF, CSV or HTML.
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI
Imports System.Globalization


Public Class FrmGozareshVaziyateLoole
    Dim Today_Date As String
    Private objPersian As New PersianCalendar
    ''' <summary>
    ''' Set by Load_Map_and_Show_Location from the ActiveX map control; stays Nothing if that load
    ''' fails.
    ''' </summary>
    Dim m_mapControl As ESRI.ArcGIS.Controls.IMapControl3 = Nothing
    ''' <summary>
    ''' True only while the last CellClick hit a data cell; RadGridView2_MouseUp checks it before
    ''' showing the context menu.
    ''' </summary>
    Dim click_check As Boolean = False
    ''' <summary>
    ''' PM_Code_Grid1, PM_Code_Grid2 and looleID are written by RadGridView2_CellClick and read by
    ''' ToolStripMenuItem01_Click, so they hold the values of the most recently clicked row.
    ''' </summary>
    Dim PM_Code_Grid1 As String
    Dim PM_Code_Grid2 As String
    Dim looleID As String

    Private Sub FrmGozareshVaziyateLoole_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The grid localization provider is set before the grid shows anything, so its built-in UI
        ' texts come from PersianRGLP.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()
        Load_Map_and_Show_Location()
        ' The wait cursor covers only the date setup and the first query, not the map load on the
        ' line above.
        Me.Cursor = Cursors.WaitCursor
        Today_Date = Create_Date()
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date
        ' Turns the box text, shaped YYYY/MM/DD, into YYYYMMDD: Left 4 gives YYYY, Right 2 of Left
        ' 7 gives MM, Right 2 gives DD. BtnShow_Click builds its dates the same way.
        Dim Tarikhe1 As String = Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox1.Text, 2)
        Dim Tarikhe2 As String = Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox2.Text, 2)
        show_info(Tarikhe1, Tarikhe2)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds today's date in the Persian calendar as YYYY/MM/DD. Month and day are zero-padded to
    ''' two digits, so month 7 becomes "07" and day 12 stays "12". The fixed width lets show_info
    ''' compare dates as plain strings. On an exception it shows the message and returns Nothing.
    ''' </summary>
    Public Function Create_Date() As String
        Try
            Dim PYear As String = objPersian.GetYear(Now.Date)
            Dim PMonth As String
            Dim pmonthstr As String
            Dim pdaystr As String
            Dim PDay As String
            PMonth = objPersian.GetMonth(Now.Date)
            If PMonth.ToString.Length < 2 Then
                pmonthstr = "0" & PMonth
            Else
                pmonthstr = PMonth
            End If
            PDay = objPersian.GetDayOfMonth(Now.Date)
            If PDay.ToString.Length < 2 Then
                pdaystr = "0" & PDay
            Else
                pdaystr = PDay
            End If
            Dim tr As String = PYear & "/" & pmonthstr & "/" & pdaystr
            Return tr
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Loads report rows whose Tarikh falls between date1 and date2 inclusive and binds them to
    ''' RadGridView2. Both bounds must be YYYYMMDD strings. The SQL reshapes each stored Tarikh the
    ''' same way, so the string comparison matches date order. The row filter depends on FrmBazres.
    ''' </summary>
    Private Sub show_info(ByVal date1 As String, ByVal date2 As String)
        Dim data As New DataTable
        Dim conn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
        Dim cmd As SqlCommand = New SqlCommand
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Try
            conn.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn
            ' When Current_Manategh_ID is 120, the only filter is the date range. Otherwise the
            ' title "ALL Area" filters by Mantaghe_ID, and any other title filters by Nahiye_ID
            ' using Current_Navahi_ID.
            If FrmBazres.Current_Manategh_ID = 120 Then
                cmd.CommandText = ("SELECT * from gozareshvaziyateloole where (left(Tarikh,4)+right(left(Tarikh,7),2)+right(Tarikh,2))>=@Tarikhe1 and (left(Tarikh,4)+right(left(Tarikh,7),2)+right(Tarikh,2))<=@Tarikhe2")
                ' The dates travel as NVarChar parameters, not concatenated text, so the date
                ' range never becomes part of the SQL string.
                cmd.Parameters.Add("@Tarikhe1", SqlDbType.NVarChar).Value = date1
                cmd.Parameters.Add("@Tarikhe2", SqlDbType.NVarChar).Value = date2
            Else
                If FrmBazres.Current_Navahi_title = "ALL Area" Then
                    cmd.CommandText = ("SELECT * from gozareshvaziyateloole where Mantaghe_ID = @Mantaghe_ID and (left(Tarikh,4)+right(left(Tarikh,7),2)+right(Tarikh,2))>=@Tarikhe1 and (left(Tarikh,4)+right(left(Tarikh,7),2)+right(Tarikh,2))<=@Tarikhe2")
                    cmd.Parameters.Add("@Tarikhe1", SqlDbType.NVarChar).Value = date1
                    cmd.Parameters.Add("@Tarikhe2", SqlDbType.NVarChar).Value = date2
                    cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
                Else
                    cmd.CommandText = ("SELECT * from gozareshvaziyateloole where Nahiye_ID = @Navahi_ID and (left(Tarikh,4)+right(left(Tarikh,7),2)+right(Tarikh,2))>=@Tarikhe1 and (left(Tarikh,4)+right(left(Tarikh,7),2)+right(Tarikh,2))<=@Tarikhe2")
                    cmd.Parameters.Add("@Tarikhe1", SqlDbType.NVarChar).Value = date1
                    cmd.Parameters.Add("@Tarikhe2", SqlDbType.NVarChar).Value = date2
                    cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID
                End If

            End If
            da.SelectCommand = cmd
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(data)
            ' When nothing matches, the grid is bound to the empty result so it shows no rows.
            RadGridView2.DataSource = data


        Catch ex As Exception
            ' Any connection or query error is shown in a message box, and the grid keeps whatever
            ' it was bound to before.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        Finally
            ' The connection is closed here whether the query succeeded or threw.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

#Region "Load ArcGis tools"
    Public Sub Load_Map_and_Show_Location()

        Try
            m_mapControl = DirectCast(axMapControl1.Object, ESRI.ArcGIS.Controls.IMapControl3)
            ' The map folder is read from the per-user VB application settings, with an empty
            ' default. In that case only the relative project path below is passed to LoadMxFile.
            Dim path As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(path + ("\Man1GIS-ok - Vaziyat_Make\Man1Project.mxd"))
            ' Zooms to the whole map right after loading, so the first view shows all layers.
            m_mapControl.Extent = m_mapControl.FullExtent
            ArcGis_Menu()
            ' Binding the toolbar to the map makes its navigation, identify, find and measure
            ' tools act on axMapControl1.
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            ' Any failure while loading the map or building the toolbar ends up here, and the form
            ' still opens with the grid.
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try

    End Sub
    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar")
        ' The True argument starts a new group on the toolbar before the identify tool.
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand")
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool")
        ' MenuPage
        Dim menuPage As ESRI.ArcGIS.Controls.IToolbarMenu

        menuPage = New ESRI.ArcGIS.Controls.ToolbarMenu

        ' The menu shares the toolbar's command pool, so commands that appear in both use the same
        ' instances. SetHook points the menu's page-zoom commands at the map control.
        menuPage.CommandPool = axToolbarControl1.CommandPool

        menuPage.SetHook(axMapControl1)

        menuPage.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        menuPage.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        menuPage.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        menuPage.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        menuPage.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)

    End Sub

    ''' <summary>
    ''' Selects the features of map layer index 1, the second layer, that match QueryTxt, then zooms
    ''' to them. Earlier selections and all graphic elements are cleared first. If that layer is not
    ''' a feature layer, the map is only cleared.
    ''' </summary>
    Public Sub Find_Location(ByVal QueryTxt As String)

        Try
            Dim map As ESRI.ArcGIS.Carto.IMap = axMapControl1.Map
            map.ClearSelection()
            Dim pGraphicsContainer As ESRI.ArcGIS.Carto.IGraphicsContainer = map
            pGraphicsContainer.DeleteAllElements()
            Dim activeView As ESRI.ArcGIS.Carto.IActiveView = map
            If TypeOf map.Layer(1) Is ESRI.ArcGIS.Carto.IFeatureLayer Then
                Dim pfeatureLayer As ESRI.ArcGIS.Carto.IFeatureLayer = map.Layer(1)
                Dim pFeatureSelection As ESRI.ArcGIS.Carto.IFeatureSelection = pfeatureLayer
                Dim pQueryFilter As ESRI.ArcGIS.Geodatabase.IQueryFilter = New ESRI.ArcGIS.Geodatabase.QueryFilter
                pQueryFilter.WhereClause = QueryTxt
                ' The selection draw phase is refreshed both before and after SelectFeatures, so
                ' the old highlight is erased and the new one drawn.
                activeView.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
                ''Select function
                pFeatureSelection.SelectFeatures(pQueryFilter, ESRI.ArcGIS.Carto.esriSelectionResultEnum.esriSelectionResultNew, False)
                activeView.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
                Dim pCommand As ESRI.ArcGIS.SystemUI.ICommand
                Dim pUID As New ESRI.ArcGIS.esriSystem.UID
                ' Zooms by running the standard zoom-to-selected command against the map control,
                ' as if the user had clicked it.
                pCommand = New ESRI.ArcGIS.Controls.ControlsZoomToSelectedCommand
                pCommand.OnCreate(axMapControl1.Object)
                pCommand.OnClick()
            End If



        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try

    End Sub

#End Region

    Private Sub BtnShowAllPoint_Click(sender As System.Object, e As System.EventArgs) Handles BtnShowAllPoint.Click
        multiselection()
    End Sub

    ''' <summary>
    ''' Joins the column-1 values of all selected grid rows into one where clause on L_ID. Two rows
    ''' holding A and B give "L_ID = 'A' or L_ID = 'B'". Single quotes inside a value are doubled,
    ''' so O'X becomes 'O''X'. With no rows selected the map is left unchanged.
    ''' </summary>
    Private Sub multiselection()
        Dim WhereQuery As String = ""
        Dim i As Integer

        For i = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(i).IsSelected Then
                If WhereQuery = "" Then
                    WhereQuery = WhereQuery & "L_ID = " & "'" & (RadGridView2.Rows(i).Cells(1).Value).ToString.Replace("'", "''") & "'"
                Else
                    WhereQuery = WhereQuery & " or L_ID = " & "'" & (RadGridView2.Rows(i).Cells(1).Value).ToString.Replace("'", "''") & "'"
                End If

            End If
        Next

        If Not WhereQuery = "" Then
            Find_Location(WhereQuery)
        End If
    End Sub

    Private Sub ToolStripMenuItemExcelExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemExcelExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "Excel (*.xls)|*.xls"
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            ' Exports RadGridView2 as Excel XML with its visual styling and all summary rows.
            ' Process.Start then opens the saved file in the program associated with its
            ' extension.
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToExcelML(RadGridView2)
            exporter.SheetName = "Vista_Export"
            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(dialog.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            System.Diagnostics.Process.Start(dialog.FileName)
        End If
    End Sub

    Private Sub ToolStripMenuItemPdfExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemPdfExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "PDF (*.pdf)|*.pdf"
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToPDF(RadGridView2)

            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(dialog.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            System.Diagnostics.Process.Start(dialog.FileName)
        End If
    End Sub

    Private Sub ToolStripMenuItemCSVExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemCSVExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "CSV (*.csv)|*.csv"
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            ' CSV export writes the data and summaries without visual settings.
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToCSV(RadGridView2)
            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.RunExport(dialog.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            System.Diagnostics.Process.Start(dialog.FileName)
        End If
    End Sub

    Private Sub ToolStripMenuItemHTMLExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemHTMLExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "HTML (*.Html)|*.html"
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            ' Unlike the other three exports, the HTML file is saved but not opened afterwards.
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToHTML(RadGridView2)

            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.RunExport(dialog.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
        End If
    End Sub

    ''' <summary>
    ''' Passes the values stored by the last data-cell click to FrmGozareshLoole, shows it modally,
    ''' and disposes it after it closes.
    ''' </summary>
    Private Sub ToolStripMenuItem01_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem01.Click
        FrmGozareshLoole.PMEbteda = PM_Code_Grid1
        FrmGozareshLoole.PMEnteha = PM_Code_Grid2
        FrmGozareshLoole.IDloole = looleID
        FrmGozareshLoole.ShowDialog()
        FrmGozareshLoole.Dispose()
    End Sub

    Private Sub RadGridView2_CellClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView2.CellClick

        click_check = False
        ' Header and row-indicator clicks have a negative index, so they clear click_check and
        ' leave the stored values unchanged.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            click_check = True
            ' Columns 3 and 4 fill the two PM fields and column 1 fills looleID, the same column
            ' multiselection reads as L_ID.
            PM_Code_Grid1 = (RadGridView2.Rows(e.RowIndex).Cells(3).Value).ToString
            PM_Code_Grid2 = (RadGridView2.Rows(e.RowIndex).Cells(4).Value).ToString
            looleID = (RadGridView2.Rows(e.RowIndex).Cells(1).Value).ToString
        Else
            click_check = False
        End If
    End Sub

    Private Sub RadGridView2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles RadGridView2.MouseUp
        ' The context menu opens at the cursor only for a right-button release that follows a
        ' data-cell click. Any other release hides it.
        If click_check = True Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ContextMenuStrip1.Show(Cursor.Position)
                ContextMenuStrip1.Visible = True
            Else
                ContextMenuStrip1.Hide()
                ContextMenuStrip1.Visible = False
            End If
        Else
            ContextMenuStrip1.Hide()
            ContextMenuStrip1.Visible = False


        End If
    End Sub

    Private Sub RadGridView2_Click(sender As System.Object, e As System.EventArgs) Handles RadGridView2.Click

    End Sub

    Private Sub BtnShow_Click(sender As System.Object, e As System.EventArgs) Handles BtnShow.Click
        ' Converts both boxes to YYYYMMDD, as in the Load handler, and reruns the query. The boxes
        ' must hold the full YYYY/MM/DD shape for the substrings to line up.
        Dim Tarikhe1 As String = Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox1.Text, 2)
        Dim Tarikhe2 As String = Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox2.Text, 2)
        show_info(Tarikhe1, Tarikhe2)
    End Sub
End Class
