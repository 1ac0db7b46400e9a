' Lists work orders with status 1 whose Persian-calendar issue date falls in a chosen range, shows
' them in a Telerik grid beside an ArcGIS map, and lets the user locate, pass on, report on or
' export the selected rows. On load both date boxes get today's date, the grid is filled by
' select_all_dasturkar_koli and the map document is opened; the Show and Import buttons refill the
' grid through the same method. The grid selection drives the map: multiselection joins the
' selected rows' PM codes into one attribute query, and Find_Location selects the matching
' features on the first map layer and zooms to them. A click on a data cell stores that row's PM
' code and enables the right-click menu, whose items open other forms with that code or with the
' selected rows, or export the grid to Excel, PDF, CSV or HTML.
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Controls
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Export
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI.Data

Public Class FrmDastooratAnjamNashode
    ''' <summary>
    ''' Today's Persian date as yyyy/MM/dd, set once on load and used as the default for both range
    ''' boxes.
    ''' </summary>
    Dim Today_Date As String
    ''' <summary>
    ''' Converts the current Gregorian date into a Persian year, month and day for Create_Date.
    ''' </summary>
    Dim objPersian As New System.Globalization.PersianCalendar()
    Private m_mapControl As IMapControl3 = Nothing
    ''' <summary>
    ''' True only while the last cell click landed on a data cell, with both indexes non-negative;
    ''' MouseUp opens the context menu only when this is set.
    ''' </summary>
    Dim click_check As Boolean = False
    ''' <summary>
    ''' PM_Code_Grid holds the code from the last clicked row for the report menu item; Vista_Tag_id
    ''' is the output slot of Get_Vista_Tag, which its caller reads right after each call.
    ''' </summary>
    Dim PM_Code_Grid, Vista_Tag_id As String
    Private Sub FrmDastooratAnjamNashode_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The Persian grid localization provider is installed before the grid is bound, so the
        ' grid's built-in texts come from it.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()

        Today_Date = Create_Date()

        ' Both boxes must hold a 10-character date before the query runs, because
        ' select_all_dasturkar_koli rejects any other length.
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date

        ' Runs the query for a range from today to today, then opens the map.
        select_all_dasturkar_koli()
        Load_Map_and_Show_Location()
    End Sub
    ''' <summary>
    ''' Builds today's Persian date as yyyy/MM/dd and zero-pads month and day so the result is 10
    ''' characters; for example, month 7 and day 3 become 07 and 03. If an exception occurs, the
    ''' message is shown and no value is assigned, so the caller receives Nothing.
    ''' </summary>
    Function Create_Date() As String
        Dim Day_date, Month_date, Year_Date As String
        Try
            Year_Date = objPersian.GetYear(Now.Date)
            Month_date = objPersian.GetMonth(Now.Date)
            ' The numbers are stored in String variables, so a one-digit value has length 1 and
            ' gets a leading zero.
            If Month_date.ToString.Length < 2 Then
                Month_date = "0" & Month_date
            End If
            Day_date = objPersian.GetDayOfMonth(Now.Date)
            If Day_date.ToString.Length < 2 Then
                Day_date = "0" & Day_date
            End If
            Create_Date = Year_Date & "/" & Month_date & "/" & Day_date

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Reads the map folder from the VB per-user settings store, or an empty string if none was
    ''' saved, opens the project document under that folder, zooms to full extent and links the
    ''' toolbar to the map. Any failure, including a missing file, ends in one generic error
    ''' message.
    ''' </summary>
    Public Sub Load_Map_and_Show_Location()
        Try
            m_mapControl = axMapControl1.Object
            Dim path_project As String
            path_project = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(path_project & "\Man1GIS-ok\Man1Project.mxd")

            ' Starting at full extent shows every layer before a search zooms in.
            m_mapControl.Extent = m_mapControl.FullExtent

            ArcGis_Menu()
            ' Binding the toolbar to the map control makes its navigation and query tools act on
            ' this map.
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the standard navigation toolbar plus the identify, find and measure tools; True as the
    ''' fourth argument starts a new group before the identify tool. Also builds a page-zoom menu
    ''' that shares the toolbar's command pool and is hooked to the map control.
    ''' </summary>
    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar")
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand")
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool")

        Dim pToolbarMenu As IToolbarMenu
        pToolbarMenu = New ToolbarMenu
        pToolbarMenu.CommandPool = axToolbarControl1.CommandPool
        pToolbarMenu.SetHook(axMapControl1)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand")
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand")
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand")
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand")
    End Sub
    ''' <summary>
    ''' Selects the features on the first map layer that match the given where clause and zooms to
    ''' them. Earlier selections and drawn graphics are cleared first, so each call shows only its
    ''' own result. If layer 0 is not a feature layer, nothing is selected; an empty map or an
    ''' invalid clause raises an error, which is reported as a location failure.
    ''' </summary>
    Public Sub Find_Location(ByVal QueryTxt As String)
        Try
            Dim pActiveView As IActiveView
            Dim pFeatureLayer As IFeatureLayer
            Dim pFeatureSelection As IFeatureSelection
            Dim pMap As IMap
            Dim pGraphicsContainer As IGraphicsContainer
            pMap = axMapControl1.Map
            pMap.ClearSelection()
            'Create graphics container and remove all graphics
            pGraphicsContainer = pMap
            pGraphicsContainer.DeleteAllElements()
            pActiveView = pMap
            'Check if first layer is Feature Layer
            If TypeOf pMap.Layer(0) Is IFeatureLayer Then
                pFeatureLayer = pMap.Layer(0)
                pFeatureSelection = pFeatureLayer
                Dim pQueryFilter As IQueryFilter = New QueryFilterClass
                pQueryFilter.WhereClause = QueryTxt
                ' The refresh before SelectFeatures redraws the selection layer after it was
                ' cleared, and the one after it draws the new selection.
                pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
                ' esriSelectionResultNew replaces any existing selection on the layer; False means
                ' the selection is not limited to a single feature.
                pFeatureSelection.SelectFeatures(pQueryFilter, esriSelectionResultEnum.esriSelectionResultNew, False)
                pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
                Dim pCommand As ICommand
                Dim pUID As New UID
                ' The built-in zoom-to-selected command is created, hooked to the map control and
                ' run directly, as if the user had clicked it.
                pCommand = New ControlsZoomToSelectedCommand
                pCommand.OnCreate(axMapControl1.Object)
                pCommand.OnClick()
            End If
        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try

    End Sub
    ''' <summary>
    ''' After the import dialog closes, it is disposed and the grid is reloaded, so newly imported
    ''' orders within the current range appear.
    ''' </summary>
    Private Sub BtnImport_Click(sender As System.Object, e As System.EventArgs) Handles BtnImport.Click
        Excel_File_Import.ShowDialog()
        Excel_File_Import.Dispose()
        select_all_dasturkar_koli()
    End Sub
    ''' <summary>
    ''' Checks both date boxes, queries status-1 orders issued within the inclusive range, adds an
    ''' image column, binds the result to the grid and rebuilds the count summary. Dates are
    ''' compared as yyyyMMdd text: the parameters and the stored Tarikhe_Sodour are both stripped of
    ''' separators by the same Left/Right slicing, and because every part has a fixed width, text
    ''' order matches date order.
    ''' </summary>
    Private Sub select_all_dasturkar_koli()

        Dim dt As New DataTable
        Dim db As New SqlConnection(ClsConnectionString.MyConnection)
        Dim da As SqlDataAdapter
        Dim cmd As New SqlCommand
        ' Only the length is checked, not whether the year, month and day parts are valid numbers.
        If MaskedTextBox1.Text.Length <> 10 Then
            MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox1.Focus()
        ElseIf MaskedTextBox2.Text.Length <> 10 Then
            MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox2.Focus()

        Else
            Try
                ' The image column is added before Fill, so the query's columns come after it; it
                ' stays null unless set in the loop below, which AllowDBNull permits.
                Dim column As DataColumn = New DataColumn("Img_Vaziyat", GetType(Byte()))
                column.AllowDBNull = True
                dt.Columns.Add(column)
                Dim p_Tarikhe_Sodour1, p_Tarikhe_Sodour2 As String
                ' Takes characters 1-4, 6-7 and 9-10 of yyyy/MM/dd, so a value shaped like
                ' yyyy/07/03 becomes yyyy0703.
                p_Tarikhe_Sodour1 = Strings.Left(MaskedTextBox1.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox1.Text, 7), 2) & Strings.Right(MaskedTextBox1.Text, 2)
                p_Tarikhe_Sodour2 = Strings.Left(MaskedTextBox2.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox2.Text, 7), 2) & Strings.Right(MaskedTextBox2.Text, 2)


                db.Open()
                cmd.CommandType = CommandType.Text
                cmd.Connection = db
                ' Allows up to 300 seconds instead of the 30-second default for SqlCommand.
                cmd.CommandTimeout = 300

                ' Three cases choose the area filter: a region ID other than 120 with the district
                ' title "ALL Area" filters by region; a region ID other than 120 with a specific
                ' district filters by district ID; a region ID of 120 applies only the date range
                ' and status.
                If FrmBazres.Current_Manategh_ID <> 120 Then
                    If FrmBazres.Current_Navahi_title = "ALL Area" Then
                        ' Each order is joined to its profile's person and company, its gadget and
                        ' activity, and, through the PM code, to the tag table for region and
                        ' district names; the inner joins drop any order that lacks one of these
                        ' links.
                        cmd.CommandText = "SELECT  Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS NameFamily, Sherkat_Tbl.Sherkat_Title, Dastour_Tbl.PM_Code AS Expr1, " _
                                        & "Gajet_Tbl.Gajet_Title, Faaliyat_Tbl.Faaliyate_Title, Dastour_Tbl.Dastour_ID AS Expr2, Dastour_Tbl.Vista_Tag AS Expr3, Dastour_Tbl.Faaliyat_ID AS Expr4, " _
                                        & "Faaliyat_Tbl.Tedade_Akse_Morede_niyaz, Dastour_Tbl.Tarikhe_Sodour AS Expr5, Dastour_Tbl.*, dbo.Vista_Tag_Tbl.Manategh_ID, dbo.Vista_Tag_Tbl.Navahi_ID, dbo.Mantaghe_Tbl.Mantaghe_Title, dbo.Nahiye_Tbl.Nahiye_Title " _
                                        & "FROM         dbo.Nahiye_Tbl INNER JOIN " _
                                        & " dbo.Vista_Tag_Tbl INNER JOIN " _
                                        & " dbo.Profile_Tbl INNER JOIN  " _
                                        & " dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID INNER JOIN " _
                                        & " dbo.Gajet_Tbl INNER JOIN " _
                                        & " dbo.Dastour_Tbl ON dbo.Gajet_Tbl.Gajet_ID = dbo.Dastour_Tbl.Gajet_ID INNER JOIN  " _
                                        & " dbo.Faaliyat_Tbl ON dbo.Dastour_Tbl.Faaliyat_ID = dbo.Faaliyat_Tbl.Faaliyat_ID ON dbo.Profile_Tbl.Profile_ID = dbo.Dastour_Tbl.Profile_ID INNER JOIN" _
                                        & " dbo.Sherkat_Tbl ON dbo.Profile_Tbl.Sherkat_ID = dbo.Sherkat_Tbl.Sherkat_ID ON dbo.Vista_Tag_Tbl.PM_Code = dbo.Dastour_Tbl.PM_Code INNER JOIN " _
                                        & " dbo.Mantaghe_Tbl ON dbo.Vista_Tag_Tbl.Manategh_ID = dbo.Mantaghe_Tbl.Mantaghe_ID ON dbo.Nahiye_Tbl.Nahiye_ID = dbo.Vista_Tag_Tbl.Navahi_ID " _
                                        & " WHERE        (left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) >= @Tarikhe_Sodour1 and left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) <= @Tarikhe_Sodour2) and dbo.Dastour_Tbl.Vaziyat = 1 and dbo.Mantaghe_Tbl.Mantaghe_ID = @Mantaghe_ID " _
                                        & "order by Dastour_Tbl.ID_Sort"

                        cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = p_Tarikhe_Sodour1
                        cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = p_Tarikhe_Sodour2
                        cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
                    Else
                        ' Uses the same joins as the region query but lists the Dastour_Tbl
                        ' columns explicitly and filters on the tag's district.
                        cmd.CommandText = "SELECT dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS NameFamily, dbo.Sherkat_Tbl.Sherkat_Title, dbo.Dastour_Tbl.PM_Code AS Expr1, dbo.Gajet_Tbl.Gajet_Title, dbo.Faaliyat_Tbl.Faaliyate_Title, dbo.Dastour_Tbl.Dastour_ID AS Expr2, dbo.Dastour_Tbl.Vista_Tag AS Expr3, " _
                                        & "dbo.Dastour_Tbl.Faaliyat_ID AS Expr4, dbo.Faaliyat_Tbl.Tedade_Akse_Morede_niyaz, dbo.Dastour_Tbl.Tarikhe_Sodour AS Expr5, dbo.Dastour_Tbl.Dastour_ID, dbo.Dastour_Tbl.Faaliyat_ID, dbo.Dastour_Tbl.Sader_Konande_Personal_ID, dbo.Dastour_Tbl.Profile_ID, dbo.Dastour_Tbl.Tarikhe_Sodour, dbo.Dastour_Tbl.Saate_Sodour," _
                                        & " dbo.Dastour_Tbl.Gajet_ID, dbo.Dastour_Tbl.Noe_Dastour, dbo.Dastour_Tbl.PM_Code, dbo.Dastour_Tbl.Vista_Tag, dbo.Dastour_Tbl.Code_PM_SaderShode_Estandard_Mibashad, dbo.Dastour_Tbl.Shomare_Record_File_Excel, dbo.Dastour_Tbl.Vaziyat, dbo.Dastour_Tbl.Mane_Darad, dbo.Dastour_Tbl.Code_Mane_ID, dbo.Dastour_Tbl.Tavasote_mojriha_bargiri_shod, dbo.Dastour_Tbl.ID_Sort, dbo.Vista_Tag_Tbl.Manategh_ID, dbo.Vista_Tag_Tbl.Navahi_ID, dbo.Mantaghe_Tbl.Mantaghe_Title, dbo.Nahiye_Tbl.Nahiye_Title " _
                                        & "FROM         dbo.Nahiye_Tbl INNER JOIN " _
                                        & " dbo.Vista_Tag_Tbl INNER JOIN " _
                                        & " dbo.Profile_Tbl INNER JOIN  " _
                                        & " dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID INNER JOIN " _
                                        & " dbo.Gajet_Tbl INNER JOIN " _
                                        & " dbo.Dastour_Tbl ON dbo.Gajet_Tbl.Gajet_ID = dbo.Dastour_Tbl.Gajet_ID INNER JOIN  " _
                                        & " dbo.Faaliyat_Tbl ON dbo.Dastour_Tbl.Faaliyat_ID = dbo.Faaliyat_Tbl.Faaliyat_ID ON dbo.Profile_Tbl.Profile_ID = dbo.Dastour_Tbl.Profile_ID INNER JOIN" _
                                        & " dbo.Sherkat_Tbl ON dbo.Profile_Tbl.Sherkat_ID = dbo.Sherkat_Tbl.Sherkat_ID ON dbo.Vista_Tag_Tbl.PM_Code = dbo.Dastour_Tbl.PM_Code INNER JOIN " _
                                        & " dbo.Mantaghe_Tbl ON dbo.Vista_Tag_Tbl.Manategh_ID = dbo.Mantaghe_Tbl.Mantaghe_ID ON dbo.Nahiye_Tbl.Nahiye_ID = dbo.Vista_Tag_Tbl.Navahi_ID" _
                                        & " WHERE        Navahi_ID = @Navahi_ID and (left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) >= @Tarikhe_Sodour1 and left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) <= @Tarikhe_Sodour2) and dbo.Dastour_Tbl.Vaziyat = 1 " _
                                        & "order by Dastour_Tbl.ID_Sort"

                        cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = p_Tarikhe_Sodour1
                        cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = p_Tarikhe_Sodour2
                        ' The district ID parameter is a BigInt, matching the region ID parameter
                        ' in the other branch.
                        cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID
                    End If
                Else
                    ' With no area condition, this query returns matching orders from every region
                    ' and district.
                    cmd.CommandText = "SELECT  Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS NameFamily, Sherkat_Tbl.Sherkat_Title, Dastour_Tbl.PM_Code AS Expr1, " _
                                      & "Gajet_Tbl.Gajet_Title, Faaliyat_Tbl.Faaliyate_Title, Dastour_Tbl.Dastour_ID AS Expr2, Dastour_Tbl.Vista_Tag AS Expr3, Dastour_Tbl.Faaliyat_ID AS Expr4, " _
                                      & "Faaliyat_Tbl.Tedade_Akse_Morede_niyaz, Dastour_Tbl.Tarikhe_Sodour AS Expr5, Dastour_Tbl.*, dbo.Vista_Tag_Tbl.Manategh_ID, dbo.Vista_Tag_Tbl.Navahi_ID, dbo.Mantaghe_Tbl.Mantaghe_Title, dbo.Nahiye_Tbl.Nahiye_Title " _
                                      & "FROM         dbo.Nahiye_Tbl INNER JOIN " _
                                      & " dbo.Vista_Tag_Tbl INNER JOIN " _
                                      & " dbo.Profile_Tbl INNER JOIN  " _
                                      & " dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID INNER JOIN " _
                                      & " dbo.Gajet_Tbl INNER JOIN " _
                                      & " dbo.Dastour_Tbl ON dbo.Gajet_Tbl.Gajet_ID = dbo.Dastour_Tbl.Gajet_ID INNER JOIN  " _
                                      & " dbo.Faaliyat_Tbl ON dbo.Dastour_Tbl.Faaliyat_ID = dbo.Faaliyat_Tbl.Faaliyat_ID ON dbo.Profile_Tbl.Profile_ID = dbo.Dastour_Tbl.Profile_ID INNER JOIN" _
                                      & " dbo.Sherkat_Tbl ON dbo.Profile_Tbl.Sherkat_ID = dbo.Sherkat_Tbl.Sherkat_ID ON dbo.Vista_Tag_Tbl.PM_Code = dbo.Dastour_Tbl.PM_Code INNER JOIN " _
                                      & " dbo.Mantaghe_Tbl ON dbo.Vista_Tag_Tbl.Manategh_ID = dbo.Mantaghe_Tbl.Mantaghe_ID ON dbo.Nahiye_Tbl.Nahiye_ID = dbo.Vista_Tag_Tbl.Navahi_ID " _
                                      & " WHERE        (left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) >= @Tarikhe_Sodour1 and left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) <= @Tarikhe_Sodour2) and dbo.Dastour_Tbl.Vaziyat = 1 " _
                                      & "order by Dastour_Tbl.ID_Sort"
                    cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = p_Tarikhe_Sodour1
                    cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = p_Tarikhe_Sodour2

                End If


                ' The connection is already open, so Fill leaves it open, which is why it is
                ' closed explicitly right after.
                da = New SqlDataAdapter(cmd)
                da.Fill(dt)

                If db.State = ConnectionState.Open Then
                    db.Close()
                End If


                ' Each row whose status converts to 2 gets the accept resource's bytes in its
                ' image column; every other row keeps a null image.
                For r As Integer = 0 To dt.Rows.Count - 1

                    If dt.Rows(r).Item("Vaziyat").ToString() = 2 Then
                        ' A new stream is built for each matching row, and GetBuffer hands over
                        ' its internal byte array.
                        dt.Rows(r).Item("Img_Vaziyat") = Set_Image_Of_Edit().GetBuffer()
                    End If
                Next


                GridDasturat.DataSource = dt
                Dim summaryRowItem As New GridViewSummaryRowItem()
                ' Existing top summary rows are cleared first; otherwise each reload would add
                ' another count row.
                GridDasturat.MasterTemplate.SummaryRowsTop.Clear()
                ' The summary applies Count to the image column and puts the result in place of
                ' {0} in the Persian label.
                summaryRowItem.Insert(0, New GridViewSummaryItem("Img_Vaziyat", "تعداد : {0} ", GridAggregateFunction.Count))
                GridDasturat.MasterTemplate.SummaryRowsTop.Insert(0, summaryRowItem)

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                If db.State = ConnectionState.Open Then
                    db.Close()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves the project's accept image resource into a new memory stream in the image's original
    ''' format and returns that stream; on failure, a message is shown and no stream is returned.
    ''' </summary>
    Function Set_Image_Of_Edit() As IO.MemoryStream

        Dim Pic As New PictureBox
        Dim ImageMemoryStream As New IO.MemoryStream
        Try
            ImageMemoryStream = New IO.MemoryStream()
            Pic = New PictureBox()
            Pic.BackgroundImage = My.Resources.accept
            Pic.BackgroundImage.Save(ImageMemoryStream, Pic.BackgroundImage.RawFormat)
            Set_Image_Of_Edit = ImageMemoryStream

        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش لیست کارها", MsgBoxStyle.Information, "لیست کارها")
        End Try
    End Function

    ''' <summary>
    ''' Paints rows with status 2 a solid pale green; for other rows the three style values are
    ''' reset, because the grid reuses row elements while scrolling and a reused element would
    ''' otherwise keep the green fill.
    ''' </summary>
    Private Sub GridDasturat_RowFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.RowFormattingEventArgs)

        If e.RowElement.RowInfo.Cells("Vaziyat").Value.ToString() = 2 Then
            e.RowElement.DrawFill = True
            e.RowElement.GradientStyle = GradientStyles.Solid
            e.RowElement.BackColor = Color.PaleGreen

        Else
            e.RowElement.ResetValue(LightVisualElement.BackColorProperty, ValueResetFlags.Style)
            e.RowElement.ResetValue(LightVisualElement.GradientStyleProperty, ValueResetFlags.Style)
            e.RowElement.ResetValue(LightVisualElement.DrawFillProperty, ValueResetFlags.Style)
        End If

    End Sub

    Private Sub BtnShowAllPoint_Click(sender As System.Object, e As System.EventArgs) Handles BtnShowAllPoint.Click
        multiselection()
    End Sub
    ''' <summary>
    ''' Joins the PM codes of all selected grid rows into one OR'ed where clause and passes it to
    ''' Find_Location; with no selection, nothing is searched and the map stays as it is. The code
    ''' comes from cell index 6; for example, rows with A1 and B'2 give PM_code = 'A1' or PM_code =
    ''' 'B''2'.
    ''' </summary>
    Private Sub multiselection()
        Dim count_r As Integer = 0
        Dim Query_Text As String = ""
        For i As Integer = 0 To GridDasturat.Rows.Count - 1

            If GridDasturat.Rows(i).IsSelected Then
                count_r = count_r + 1

                If Query_Text = "" Then
                    ' Doubling each single quote keeps a quote inside a code from ending the SQL
                    ' string literal.
                    Query_Text = Query_Text & "PM_code = '" & GridDasturat.Rows(i).Cells(6).Value.ToString.Replace("'", "''") & "'"
                Else
                    Query_Text = Query_Text & " or " & "PM_code = '" & GridDasturat.Rows(i).Cells(6).Value.ToString.Replace("'", "''") & "'"
                End If
            End If
        Next
        If Query_Text <> "" Then
            Find_Location(Query_Text)
        End If
    End Sub


    ''' <summary>
    ''' Header and other non-data cells report a negative row or column index, which leaves
    ''' click_check false; a data cell stores its row's cell 6 value as the PM code for the report
    ''' item.
    ''' </summary>
    Private Sub GridDasturat_CellClick(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles GridDasturat.CellClick
        click_check = False
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            click_check = True
            PM_Code_Grid = GridDasturat.Rows(e.RowIndex).Cells(6).Value.ToString
        Else
            click_check = False
        End If

    End Sub

    ''' <summary>
    ''' Uses click_check from the latest cell click: a right click on a data cell opens the menu at
    ''' the cursor, and any other mouse-up hides it.
    ''' </summary>
    Private Sub GridDasturat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridDasturat.MouseUp
        If click_check Then
            If e.Button = Windows.Forms.MouseButtons.Right Then

                ContextMenuStrip1.Show(System.Windows.Forms.Cursor.Position)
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

    ''' <summary>
    ''' Opens the report form with its first dropdown option selected and the PM code of the last
    ''' clicked row; the form is disposed after the modal dialog closes, so the next use of the
    ''' default instance starts fresh.
    ''' </summary>
    Private Sub ToolStripMenuItem01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem01.Click
        FrmGozaresh_1.RadDropDownList1.SelectedIndex = 0
        FrmGozaresh_1.TxtPMcode.Text = PM_Code_Grid
        FrmGozaresh_1.ShowDialog()
        FrmGozaresh_1.Dispose()
    End Sub

    ''' <summary>
    ''' Looks up the tag for a PM code and leaves it in Vista_Tag_id, which is set to an empty
    ''' string first so that no match or an error leaves it empty; if several rows match, the first
    ''' one returned is used.
    ''' </summary>
    Public Sub Get_Vista_Tag(ByVal PM_Code As String)
        Dim dt As New DataTable
        Dim db As New SqlConnection(ClsConnectionString.MyConnection)
        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand
        Vista_Tag_id = ""

        Try
            db.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = db
            cmd.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"
            cmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            da.SelectCommand = cmd
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(dt)

            If db.State = ConnectionState.Open Then
                db.Close()
            End If
            If dt.Rows.Count > 0 Then
                Vista_Tag_id = dt.Rows(0).Item(0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If db.State = ConnectionState.Open Then
                db.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets Dastour_Dobare to 1 on the manhole order form, then for each selected row looks up its
    ''' tag and adds a row with the tag, the PM code and cell 0 to that form's grid. Rows without a
    ''' tag are skipped with a warning, and the form opens even when no row was added.
    ''' </summary>
    Private Sub ToolStripMenuItem02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem02.Click
        FrmDastourManhoolMap.Dastour_Dobare = 1
        Dim row_1() As String = {"text1", "text2", "text3"}
        Dim dtXX As New DataTable
        For i As Integer = 0 To GridDasturat.Rows.Count - 1

            If GridDasturat.Rows(i).IsSelected Then
                Get_Vista_Tag(GridDasturat.Rows(i).Cells(6).Value.ToString)
                If Vista_Tag_id <> "" Then
                    ' Cell 6 supplies the PM code that was used for the lookup, and cell 0
                    ' supplies the third value.
                    row_1 = {Vista_Tag_id, GridDasturat.Rows(i).Cells(6).Value.ToString, GridDasturat.Rows(i).Cells(0).Value.ToString}
                    FrmDastourManhoolMap.GridViewAmaliyateManhool_Tbl.Rows.Add(row_1)
                Else
                    MsgBox("برای منهول مورد نظر تگی نصب نشده است", MsgBoxStyle.Critical, "یافت نشد")
                End If
            End If
        Next
        FrmDastourManhoolMap.ShowDialog()
        FrmDastourManhoolMap.Dispose()
    End Sub

    ''' <summary>
    ''' Exports the whole grid, including the summary row and visual styling, to an Excel XML file
    ''' with the sheet name Vista_Export, then opens it with the program registered for its
    ''' extension.
    ''' </summary>
    Private Sub ToolStripMenuItemExcelExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemExcelExport.Click
        Dim fileDialog As New SaveFileDialog()
        fileDialog.Filter = "Excel (*.xls)|*.xls"
        If fileDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim exporter As New ExportToExcelML(GridDasturat)
            exporter.SheetName = "Vista_Export"
            exporter.SummariesExportOption = SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(fileDialog.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(fileDialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as the Excel export, but writes a PDF and sets no sheet name.
    ''' </summary>
    Private Sub ToolStripMenuItemPdfExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemPdfExport.Click
        Dim fileDialog As New SaveFileDialog()
        fileDialog.Filter = "PDF (*.pdf)|*.pdf"
        If fileDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim exporter As New ExportToPDF(GridDasturat)
            exporter.SummariesExportOption = SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(fileDialog.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(fileDialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Requests no visual settings; only the summaries option is set before the file is written and
    ''' opened.
    ''' </summary>
    Private Sub ToolStripMenuItemCSVExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCSVExport.Click
        Dim fileDialog As New SaveFileDialog()
        fileDialog.Filter = "CSV (*.csv)|*.csv"
        If fileDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim exporter As New ExportToCSV(GridDasturat)
            exporter.SummariesExportOption = SummariesOption.ExportAll
            exporter.RunExport(fileDialog.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(fileDialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Writes the grid and its summaries to HTML; unlike the other exports, it does not open the
    ''' file afterwards.
    ''' </summary>
    Private Sub ToolStripMenuItemHTMLExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHTMLExport.Click
        Dim fileDialog As New SaveFileDialog()
        fileDialog.Filter = "HTML (*.Html)|*.html"
        If fileDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim exporter As New ExportToHTML(GridDasturat)
            exporter.SummariesExportOption = SummariesOption.ExportAll
            exporter.RunExport(fileDialog.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid for the range currently typed in the two date boxes.
    ''' </summary>
    Private Sub BtnShow_Click(sender As System.Object, e As System.EventArgs) Handles BtnShow.Click
        select_all_dasturkar_koli()
    End Sub
End Class
