' Drives a form that lists work orders from SQL Server in a Telerik grid for a Persian-calendar
' date range and shows their locations on an ArcGIS map. On load, the form fills both date boxes
' with today's date, runs the grid query and then loads the map document and toolbar. Grid clicks
' store the clicked row's values in form fields, and the right-click context menu reads those
' fields to open reports or a tag map. The menu can also export the grid or delete the selected
' orders, and the grid is reloaded afterwards. Selected rows are shown on the map by building a
' where clause that Find_Location applies to the first map layer.
Imports System.Data.SqlClient
Imports Telerik.WinControls
Imports Telerik.WinControls.Localization
Imports Telerik.WinControls.UI.Localization
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.esriSystem
Imports Telerik.WinControls.UI
Imports System.IO

Partial Public Class FrmDasturKar_Koli
    ''' <summary>
    ''' Today's Persian date as "yyyy/mm/dd", built once on load by Create_Date.
    ''' </summary>
    Dim Today_Date As String
    ''' <summary>
    ''' Calendar used by Create_Date to split the current date into Persian year, month and day.
    ''' </summary>
    Dim objPersian As New System.Globalization.PersianCalendar()
    Dim Dastour_ID_Import As Guid
    ''' <summary>
    ''' Tarikhe_Sodour text of the most recently clicked grid row, set in GridDasturat_CellClick and
    ''' used by the delete check.
    ''' </summary>
    Dim tarikhhazf As String
    ''' <summary>
    ''' Typed view of axMapControl1, set in Load_Map_and_Show_Location; it stays Nothing if that
    ''' cast fails.
    ''' </summary>
    Dim m_mapControl As IMapControl3 = Nothing
    ''' <summary>
    ''' True only when the last grid click hit a real cell, so right-clicks on headers or empty
    ''' space do not open the context menu.
    ''' </summary>
    Dim click_check As Boolean = False
    ''' <summary>
    ''' PM code of the last clicked row, read by the report menu item.
    ''' </summary>
    Dim PM_Code_Grid As String
    ''' <summary>
    ''' Output of Get_Vista_Tag: empty when no tag row exists, otherwise the first Vista_Tag found.
    ''' </summary>
    Dim Vista_Tag_id As String

    Public Sub New()
        InitializeComponent()
        ' CellClick is wired here instead of with a Handles clause, so it must stay after
        ' InitializeComponent has created the grid.
        AddHandler GridDasturat.CellClick, AddressOf GridDasturat_CellClick
    End Sub

    Private Sub FrmDasturKar_Koli_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The Persian localization provider is set before the grid is first filled, so its
        ' built-in texts appear localized from the first load.
        LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()
        Today_Date = Create_Date()
        ' Both date boxes must hold a 10-character date before select_all_dasturkar_koli runs, or
        ' it stops at its length check; setting them to today makes the first load cover only
        ' today.
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date
        select_all_dasturkar_koli()

        ' The map loads after the grid query, so a map failure only shows its own message and the
        ' grid data stays loaded.
        Load_Map_and_Show_Location()
    End Sub


    ''' <summary>
    ''' Pads the month and day to two digits so the result always has the 10-character "yyyy/mm/dd"
    ''' form that the date boxes and query expect, e.g. month 3 becomes "03". If an exception
    ''' occurs, the message is shown and the function returns Nothing.
    ''' </summary>
    Function Create_Date() As String
        Try
            Dim Myear As String = objPersian.GetYear(Now.Date)
            Dim Mmonth As String = objPersian.GetMonth(Now.Date)
            Dim mmo As String
            If Mmonth.ToString.Length < 2 Then
                mmo = "0" & Mmonth
            Else
                mmo = Mmonth
            End If
            Dim Mday As String = objPersian.GetDayOfMonth(Now.Date)
            Dim mda As String
            If Mday.ToString.Length < 2 Then
                mda = "0" & Mday
            Else
                mda = Mday
            End If
            Return Myear & "/" & mmo & "/" & mda
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function


    Sub Load_Map_and_Show_Location()
        Try
            ' Reaches the map's COM interface through the ActiveX host's Object property.
            m_mapControl = DirectCast(axMapControl1.Object, IMapControl3)
            Dim PathMap As String
            ' Reads the map root folder from the per-user VB settings store; the default is an
            ' empty string, which makes the path below start with a backslash.
            PathMap = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(PathMap & "\Man1GIS-ok\Man1Project.mxd", Type.Missing, Type.Missing)
            ' Zooms to the whole document after loading so every layer is in view.
            m_mapControl.Extent = m_mapControl.FullExtent
            ArcGis_Menu()
            ' Binding the toolbar to the map makes its navigation and identify tools act on this
            ' map control.
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub

    Private Sub ArcGis_Menu()
        ' Index -1 appends each entry to the end of the toolbar; icon-only style keeps the buttons
        ' compact.
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar", -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        ' The True argument starts a new group, so a separator appears between the navigation
        ' toolbar and these single tools.
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        Dim pToolbarMenu As IToolbarMenu
        pToolbarMenu = New ToolbarMenuClass
        ' Sharing the toolbar's command pool lets the menu reuse the same command instances rather
        ' than create new ones.
        pToolbarMenu.CommandPool = axToolbarControl1.CommandPool
        pToolbarMenu.SetHook(axMapControl1)
        ' The next five items are page-zoom commands; the True on the extent-back item starts a
        ' new group in the menu.
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconAndText)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
    End Sub


    ''' <summary>
    ''' Selects the features of the first map layer that match QueryTxt and zooms the map to them.
    ''' QueryTxt is a where clause built by multiselection. Any exception shows a generic message
    ''' and leaves the map as it is.
    ''' </summary>
    Sub Find_Location(ByVal QueryTxt As String)
        Try

            Dim pMap As IMap

            pMap = axMapControl1.Map
            ' Old selections and drawn graphics are cleared first, so only the new result is
            ' highlighted.
            pMap.ClearSelection()

            Dim pElement As IGraphicsContainer
            pElement = pMap
            pElement.DeleteAllElements()

            Dim pActiveView As IActiveView
            pActiveView = pMap
            Dim pFeaturelayer As IFeatureLayer
            ' Only layer 0 is searched, and it must be a feature layer; otherwise the method
            ' returns without selecting anything.
            If TypeOf pMap.Layer(0) Is IFeatureLayer Then
                pFeaturelayer = pMap.Layer(0)
            Else
                'change your layer order
                Exit Sub
            End If

            Dim pFeatureSelection As IFeatureSelection
            pFeatureSelection = pFeaturelayer

            Dim pQueryFilter As IQueryFilter
            pQueryFilter = New QueryFilter
            pQueryFilter.WhereClause = QueryTxt

            ' The selection phase is redrawn before and after SelectFeatures, so the old highlight
            ' is erased and the new one is drawn.
            pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)

            ' esriSelectionResultNew replaces any current selection instead of adding to it.
            pFeatureSelection.SelectFeatures(pQueryFilter, esriSelectionResultEnum.esriSelectionResultNew, False)

            pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)

            Dim pUID As New UID

            Dim pzoomtoselected As ICommand
            ' Runs the standard zoom-to-selected command on the map control, as if its toolbar
            ' button were pressed.
            pzoomtoselected = New ControlsZoomToSelectedCommand
            pzoomtoselected.OnCreate(axMapControl1.Object)
            pzoomtoselected.OnClick()

        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
            Exit Sub
        End Try
    End Sub

    Private Sub BtnImport_Click(sender As System.Object, e As System.EventArgs) Handles BtnImport.Click
        ' The import dialog is modal; disposing its default instance means the next import opens a
        ' fresh form, and the grid is then reloaded to show the imported rows.
        Excel_File_Import.ShowDialog()
        Excel_File_Import.Dispose()
        select_all_dasturkar_koli()

    End Sub

    ''' <summary>
    ''' Loads the grid for the date range in the two date boxes. The query is chosen by the current
    ''' area settings held in FrmBazres: one area filter, one Navahi filter, or no area filter when
    ''' Current_Manategh_ID is 120. After the rows are fetched, an image and a count summary are
    ''' added. A date box whose text is not exactly 10 characters shows a message, moves focus to
    ''' that box and leaves the grid unchanged.
    ''' </summary>
    Private Sub select_all_dasturkar_koli()
        Dim tbl As New DataTable
        Dim dtAdp As SqlDataAdapter
        Dim cmd As SqlCommand
        Dim Cn As New SqlConnection(ClsConnectionString.MyConnection)
        cmd = New SqlCommand

        Dim i As Integer = 0
        Dim Txt_Tarikhe_S1 As String
        Dim Txt_Tarikhe_S2 As String
        If Not MaskedTextBox1.Text.Length = 10 Then
            MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox1.Focus()
            Return
        End If
        If Not MaskedTextBox2.Text.Length = 10 Then
            MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox2.Focus()
            Return
        End If
        Try
            ' The image column is added before Fill, so it is column 0 of the table and the
            ' query's columns follow it.
            Dim column As New DataColumn("Img_Vaziyat", GetType(System.Byte()))
            column.AllowDBNull = True
            tbl.Columns.Add(column)
            ' Turns "yyyy/mm/dd" into "yyyymmdd" by taking characters 1-4, 6-7 and 9-10. The query
            ' rewrites the stored Tarikhe_Sodour the same way, so plain string comparison gives
            ' date order because every part has a fixed width.
            Txt_Tarikhe_S1 = Strings.Left(MaskedTextBox1.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox1.Text, 7), 2) & Strings.Right(MaskedTextBox1.Text, 2)
            Txt_Tarikhe_S2 = Strings.Left(MaskedTextBox2.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox2.Text, 7), 2) & Strings.Right(MaskedTextBox2.Text, 2)
            Cn.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = Cn
            ' Allows up to 300 seconds for the large join.
            cmd.CommandTimeout = 300
            ' The first two branches limit rows to the current area or Navahi; the Else branch,
            ' for area ID 120, returns every area within the date range.
            If FrmBazres.Current_Manategh_ID <> 120 Then
                ' "ALL Area" as the Navahi title means every Navahi of the current area is wanted,
                ' so the query filters on Mantaghe_ID alone.
                If FrmBazres.Current_Navahi_title = "ALL Area" Then
                    cmd.CommandText = "SELECT dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS NameFamily, dbo.Sherkat_Tbl.Sherkat_Title, Dastour_Tbl.PM_Code AS Expr1, Gajet_Tbl.Gajet_Title, Faaliyat_Tbl.Faaliyate_Title, Dastour_Tbl.Dastour_ID AS Expr2, Dastour_Tbl.Vista_Tag AS Expr3, Dastour_Tbl.Faaliyat_ID AS Expr4, Faaliyat_Tbl.Tedade_Akse_Morede_niyaz, Dastour_Tbl.Tarikhe_Sodour AS Expr5, " _
                   & " dbo.Dastour_Tbl.Dastour_ID, dbo.Dastour_Tbl.Faaliyat_ID, dbo.Dastour_Tbl.Sader_Konande_Personal_ID, dbo.Dastour_Tbl.Profile_ID, dbo.Dastour_Tbl.Tarikhe_Sodour, dbo.Dastour_Tbl.Saate_Sodour, dbo.Dastour_Tbl.Gajet_ID, dbo.Dastour_Tbl.Noe_Dastour, dbo.Dastour_Tbl.PM_Code, dbo.Dastour_Tbl.Vista_Tag, " _
                   & " dbo.Dastour_Tbl.Code_PM_SaderShode_Estandard_Mibashad, dbo.Dastour_Tbl.Shomare_Record_File_Excel, dbo.Dastour_Tbl.Vaziyat, dbo.Dastour_Tbl.Mane_Darad, dbo.Dastour_Tbl.Code_Mane_ID, dbo.Dastour_Tbl.Tavasote_mojriha_bargiri_shod, dbo.Dastour_Tbl.ID_Sort, dbo.Vista_Tag_Tbl.Manategh_ID, dbo.Vista_Tag_Tbl.Navahi_ID, " _
                   & " dbo.Mantaghe_Tbl.Mantaghe_Title, dbo.Nahiye_Tbl.Nahiye_Title " _
                   & " FROM            dbo.Nahiye_Tbl INNER JOIN " _
                   & "  dbo.Vista_Tag_Tbl INNER JOIN " _
                   & "  dbo.Profile_Tbl INNER JOIN  " _
                   & " dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID INNER JOIN " _
                   & "  dbo.Gajet_Tbl INNER JOIN " _
                   & "  dbo.Dastour_Tbl ON dbo.Gajet_Tbl.Gajet_ID = dbo.Dastour_Tbl.Gajet_ID INNER JOIN  " _
                   & " dbo.Faaliyat_Tbl ON dbo.Dastour_Tbl.Faaliyat_ID = dbo.Faaliyat_Tbl.Faaliyat_ID ON dbo.Profile_Tbl.Profile_ID = dbo.Dastour_Tbl.Profile_ID INNER JOIN  " _
                   & " dbo.Sherkat_Tbl ON dbo.Profile_Tbl.Sherkat_ID = dbo.Sherkat_Tbl.Sherkat_ID ON dbo.Vista_Tag_Tbl.PM_Code = dbo.Dastour_Tbl.PM_Code INNER JOIN " _
                   & " dbo.Mantaghe_Tbl ON dbo.Vista_Tag_Tbl.Manategh_ID = dbo.Mantaghe_Tbl.Mantaghe_ID ON dbo.Nahiye_Tbl.Nahiye_ID = dbo.Vista_Tag_Tbl.Navahi_ID " _
                   & " WHERE        (left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) >= @Tarikhe_Sodour1 and left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) <= @Tarikhe_Sodour2) and dbo.Mantaghe_Tbl.Mantaghe_ID = @Mantaghe_ID order by Dastour_Tbl.ID_Sort"
                    ' The dates are passed as NVarChar, so the comparison in SQL is on text and
                    ' not on date values.
                    cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = Txt_Tarikhe_S1
                    cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = Txt_Tarikhe_S2
                    cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
                Else
                    cmd.CommandText = "SELECT dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS NameFamily, dbo.Sherkat_Tbl.Sherkat_Title, dbo.Dastour_Tbl.PM_Code AS Expr1, dbo.Gajet_Tbl.Gajet_Title, dbo.Faaliyat_Tbl.Faaliyate_Title, dbo.Dastour_Tbl.Dastour_ID AS Expr2, dbo.Dastour_Tbl.Vista_Tag AS Expr3, dbo.Dastour_Tbl.Faaliyat_ID AS Expr4, dbo.Faaliyat_Tbl.Tedade_Akse_Morede_niyaz, dbo.Dastour_Tbl.Tarikhe_Sodour AS Expr5, dbo.Dastour_Tbl.Dastour_ID, dbo.Dastour_Tbl.Faaliyat_ID, dbo.Dastour_Tbl.Sader_Konande_Personal_ID, dbo.Dastour_Tbl.Profile_ID, dbo.Dastour_Tbl.Tarikhe_Sodour, " _
                                       & " dbo.Dastour_Tbl.Saate_Sodour, dbo.Dastour_Tbl.Gajet_ID, dbo.Dastour_Tbl.Noe_Dastour, dbo.Dastour_Tbl.PM_Code, dbo.Dastour_Tbl.Vista_Tag, dbo.Dastour_Tbl.Code_PM_SaderShode_Estandard_Mibashad, dbo.Dastour_Tbl.Shomare_Record_File_Excel, dbo.Dastour_Tbl.Vaziyat, dbo.Dastour_Tbl.Mane_Darad, dbo.Dastour_Tbl.Code_Mane_ID, dbo.Dastour_Tbl.Tavasote_mojriha_bargiri_shod, dbo.Dastour_Tbl.ID_Sort, dbo.Vista_Tag_Tbl.Manategh_ID, dbo.Vista_Tag_Tbl.Navahi_ID, " _
                                           & "dbo.Mantaghe_Tbl.Mantaghe_Title, dbo.Nahiye_Tbl.Nahiye_Title " _
                                           & " FROM         dbo.Nahiye_Tbl INNER JOIN  dbo.Vista_Tag_Tbl INNER JOIN dbo.Profile_Tbl INNER JOIN dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID INNER JOIN  dbo.Gajet_Tbl INNER JOIN dbo.Dastour_Tbl ON dbo.Gajet_Tbl.Gajet_ID = dbo.Dastour_Tbl.Gajet_ID INNER JOIN dbo.Faaliyat_Tbl ON dbo.Dastour_Tbl.Faaliyat_ID = dbo.Faaliyat_Tbl.Faaliyat_ID ON dbo.Profile_Tbl.Profile_ID = dbo.Dastour_Tbl.Profile_ID INNER JOIN dbo.Sherkat_Tbl ON dbo.Profile_Tbl.Sherkat_ID = dbo.Sherkat_Tbl.Sherkat_ID ON dbo.Vista_Tag_Tbl.PM_Code = dbo.Dastour_Tbl.PM_Code INNER JOIN  dbo.Mantaghe_Tbl ON dbo.Vista_Tag_Tbl.Manategh_ID = dbo.Mantaghe_Tbl.Mantaghe_ID ON dbo.Nahiye_Tbl.Nahiye_ID = dbo.Vista_Tag_Tbl.Navahi_ID " _
                                           & " WHERE        Navahi_ID = @Navahi_ID and (left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) >= @Tarikhe_Sodour1 and left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) <= @Tarikhe_Sodour2) order by Dastour_Tbl.ID_Sort"
                    cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = Txt_Tarikhe_S1
                    cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = Txt_Tarikhe_S2
                    ' This branch filters only on Navahi_ID and the dates; the area is implied by
                    ' the Navahi.
                    cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID
                End If
            Else
                cmd.CommandText = "SELECT dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS NameFamily, dbo.Sherkat_Tbl.Sherkat_Title, Dastour_Tbl.PM_Code AS Expr1, Gajet_Tbl.Gajet_Title, Faaliyat_Tbl.Faaliyate_Title, Dastour_Tbl.Dastour_ID AS Expr2, Dastour_Tbl.Vista_Tag AS Expr3, Dastour_Tbl.Faaliyat_ID AS Expr4, Faaliyat_Tbl.Tedade_Akse_Morede_niyaz, Dastour_Tbl.Tarikhe_Sodour AS Expr5, " _
                    & " dbo.Dastour_Tbl.Dastour_ID, dbo.Dastour_Tbl.Faaliyat_ID, dbo.Dastour_Tbl.Sader_Konande_Personal_ID, dbo.Dastour_Tbl.Profile_ID, dbo.Dastour_Tbl.Tarikhe_Sodour, dbo.Dastour_Tbl.Saate_Sodour, dbo.Dastour_Tbl.Gajet_ID, dbo.Dastour_Tbl.Noe_Dastour, dbo.Dastour_Tbl.PM_Code, dbo.Dastour_Tbl.Vista_Tag, " _
                    & " dbo.Dastour_Tbl.Code_PM_SaderShode_Estandard_Mibashad, dbo.Dastour_Tbl.Shomare_Record_File_Excel, dbo.Dastour_Tbl.Vaziyat, dbo.Dastour_Tbl.Mane_Darad, dbo.Dastour_Tbl.Code_Mane_ID, dbo.Dastour_Tbl.Tavasote_mojriha_bargiri_shod, dbo.Dastour_Tbl.ID_Sort, dbo.Vista_Tag_Tbl.Manategh_ID, dbo.Vista_Tag_Tbl.Navahi_ID, " _
                    & " dbo.Mantaghe_Tbl.Mantaghe_Title, dbo.Nahiye_Tbl.Nahiye_Title " _
                    & " FROM            dbo.Nahiye_Tbl INNER JOIN " _
                    & "  dbo.Vista_Tag_Tbl INNER JOIN " _
                    & "  dbo.Profile_Tbl INNER JOIN  " _
                    & " dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID INNER JOIN " _
                    & "  dbo.Gajet_Tbl INNER JOIN " _
                    & "  dbo.Dastour_Tbl ON dbo.Gajet_Tbl.Gajet_ID = dbo.Dastour_Tbl.Gajet_ID INNER JOIN  " _
                    & " dbo.Faaliyat_Tbl ON dbo.Dastour_Tbl.Faaliyat_ID = dbo.Faaliyat_Tbl.Faaliyat_ID ON dbo.Profile_Tbl.Profile_ID = dbo.Dastour_Tbl.Profile_ID INNER JOIN  " _
                    & " dbo.Sherkat_Tbl ON dbo.Profile_Tbl.Sherkat_ID = dbo.Sherkat_Tbl.Sherkat_ID ON dbo.Vista_Tag_Tbl.PM_Code = dbo.Dastour_Tbl.PM_Code INNER JOIN " _
                    & " dbo.Mantaghe_Tbl ON dbo.Vista_Tag_Tbl.Manategh_ID = dbo.Mantaghe_Tbl.Mantaghe_ID ON dbo.Nahiye_Tbl.Nahiye_ID = dbo.Vista_Tag_Tbl.Navahi_ID " _
                    & " WHERE        (left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) >= @Tarikhe_Sodour1 and left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) <= @Tarikhe_Sodour2) order by Dastour_Tbl.ID_Sort"
                cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = Txt_Tarikhe_S1
                cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = Txt_Tarikhe_S2
            End If

            ' The data adapter runs the command on the already open connection.
            dtAdp = New SqlDataAdapter(cmd)
            dtAdp.Fill(tbl)
            If Cn.State = ConnectionState.Open Then Cn.Close()

            ' Rows with Vaziyat 2 get image bytes in Img_Vaziyat; other rows keep a null value
            ' there, which AllowDBNull permits.
            For i = 0 To tbl.Rows.Count - 1
                If tbl.Rows(i)("Vaziyat").ToString = 2 Then
                    ' Set_Image_Of_Edit is called once per matching row, so each row gets its own
                    ' stream's buffer.
                    tbl.Rows(i)("Img_Vaziyat") = Set_Image_Of_Edit.GetBuffer
                End If
            Next

            GridDasturat.DataSource = tbl
            Dim summaryItem As GridViewSummaryRowItem = New GridViewSummaryRowItem()
            ' The top summary rows are cleared before the new one is inserted, so repeated loads
            ' do not stack several count rows.
            Me.GridDasturat.MasterTemplate.SummaryRowsTop.Clear()
            ' Counts the rows in the Img_Vaziyat column and shows the number in the "{0}" slot of
            ' the label.
            summaryItem.Insert(0, New GridViewSummaryItem("Img_Vaziyat", "تعداد : {0} ", GridAggregateFunction.Count))
            Me.GridDasturat.MasterTemplate.SummaryRowsTop.Insert(0, summaryItem)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the connection even when Fill or the grid binding throws; the catch block
            ' above has already shown the error.
            If Cn.State = ConnectionState.Open Then Cn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Saves the "accept" resource image into a new MemoryStream in its original format, so the
    ''' caller can read its bytes. On failure it shows a message and returns Nothing.
    ''' </summary>
    Function Set_Image_Of_Edit() As MemoryStream
        Dim Img As New PictureBox
        Dim ms As New MemoryStream
        Try
            ms = New MemoryStream()
            Img = New PictureBox()
            Img.BackgroundImage = My.Resources.accept
            Img.BackgroundImage.Save(ms, Img.BackgroundImage.RawFormat)
            Return ms
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش لیست کارها", MsgBoxStyle.Information, "لیست کارها")
        End Try
    End Function

    ''' <summary>
    ''' Paints rows whose Vaziyat is 2 solid pale green. Telerik reuses row elements while
    ''' scrolling, so other rows must reset these local values, or a reused element would keep the
    ''' green fill.
    ''' </summary>
    Private Sub GridDasturat_RowFormatting(sender As Object, e As RowFormattingEventArgs)
        If e.RowElement.RowInfo.Cells("Vaziyat").Value.ToString = 2 Then
            ' DrawFill and a solid gradient style are needed for BackColor to show as a plain
            ' fill.
            DirectCast(e.RowElement, LightVisualElement).DrawFill = True
            DirectCast(e.RowElement, LightVisualElement).GradientStyle = GradientStyles.Solid
            CType(e.RowElement, VisualElement).BackColor = Color.PaleGreen
        Else
            e.RowElement.ResetValue(VisualElement.BackColorProperty, ValueResetFlags.Local)
            e.RowElement.ResetValue(LightVisualElement.GradientStyleProperty, ValueResetFlags.Local)
            e.RowElement.ResetValue(LightVisualElement.DrawFillProperty, ValueResetFlags.Local)
        End If
    End Sub

    Private Sub BtnShowAllPoint_Click(sender As System.Object, e As System.EventArgs) Handles BtnShowAllPoint.Click
        multiselection()
    End Sub

    ''' <summary>
    ''' Builds an OR where clause from the value in column 6 of each selected grid row and passes it
    ''' to Find_Location. For example, rows A and B give "PM_code = 'A' or PM_code = 'B'". If no
    ''' rows are selected, the map is left unchanged.
    ''' </summary>
    Private Sub multiselection()
        Dim i As Integer
        Dim where_str As String = ""
        Dim num_of_selectedrows As Integer = 0
        For i = 0 To GridDasturat.Rows.Count - 1
            If GridDasturat.Rows(i).IsSelected = True Then
                num_of_selectedrows = num_of_selectedrows + 1
                If where_str = "" Then
                    ' Single quotes are doubled so a value such as O'X becomes 'O''X' and stays
                    ' one SQL string literal.
                    where_str = where_str & "PM_code = '" & GridDasturat.Rows(i).Cells(6).Value.ToString.Replace("'", "''") & "'"
                Else
                    where_str = where_str & " or PM_code = '" & GridDasturat.Rows(i).Cells(6).Value.ToString.Replace("'", "''") & "'"
                End If
            End If
        Next
        If Not where_str = "" Then
            Find_Location(where_str)
        End If
    End Sub

    Private Sub GridDasturat_CellClick(sender As Object, e As GridViewCellEventArgs)
        click_check = False
        ' Header and other non-cell clicks give negative indexes, so they leave click_check False
        ' and keep the stored row values.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            click_check = True
            ' These stored values outlive the click; the context menu items and the delete check
            ' read them later.
            PM_Code_Grid = GridDasturat.Rows(e.RowIndex).Cells(6).Value.ToString
            tarikhhazf = GridDasturat.Rows(e.RowIndex).Cells("Tarikhe_Sodour").Value.ToString
        End If
    End Sub

    Private Sub GridDasturat_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles GridDasturat.MouseUp
        ' The context menu opens only on a right-click that follows a click on a real cell; any
        ' other mouse-up hides it.
        If click_check Then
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

    Private Sub ToolStripMenuItem01_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem01.Click
        ' Presets the report form's default instance (dropdown index 0 and the last clicked PM
        ' code) before showing it modally; disposing it afterwards makes the next open start
        ' fresh.
        MiveRa.FrmGozaresh_1.RadDropDownList1.SelectedIndex = 0
        MiveRa.FrmGozaresh_1.TxtPMcode.Text = PM_Code_Grid
        MiveRa.FrmGozaresh_1.ShowDialog()
        MiveRa.FrmGozaresh_1.Dispose()
    End Sub

    ''' <summary>
    ''' Looks up the Vista_Tag for a PM code and passes the result back through the Vista_Tag_id
    ''' field instead of a return value. The field is cleared first, so no match or an error leaves
    ''' it empty.
    ''' </summary>
    Sub Get_Vista_Tag(ByVal PM_Code As String)
        Dim tbl2 As New DataTable
        Dim dtAdp2 As SqlDataAdapter
        Dim cmd2 As SqlCommand
        Dim Cn As New SqlConnection(ClsConnectionString.MyConnection)
        cmd2 = New SqlCommand
        dtAdp2 = New SqlDataAdapter
        Vista_Tag_id = ""
        Try
            Cn.Open()
            cmd2.CommandType = CommandType.Text
            cmd2.Connection = Cn
            cmd2.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"
            ' The parameter is NVarChar(50), so a longer PM code is cut to 50 characters before
            ' matching.
            cmd2.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            dtAdp2.SelectCommand = cmd2
            dtAdp2.SelectCommand.ExecuteNonQuery()
            dtAdp2.Fill(tbl2)
            If Cn.State = ConnectionState.Open Then Cn.Close()

            If tbl2.Rows.Count > 0 Then
                ' Only the first matching row is used when several rows share the PM code.
                Vista_Tag_id = tbl2.Rows(0).Item(0)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            If Cn.State = ConnectionState.Open Then Cn.Close()

        End Try

    End Sub


    ''' <summary>
    ''' Sends each selected row's tag and PM code to FrmDastourManhoolMap's grid, then shows that
    ''' form modally. Rows without a tag show a message and are skipped; the form opens even if no
    ''' rows were added.
    ''' </summary>
    Private Sub ToolStripMenuItem02_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem02.Click
        Dim words As String() = New String(1) {"text1", "text2"}

        Dim dt As DataTable = New DataTable()
        Dim i As Integer = 0
        For i = 0 To GridDasturat.Rows.Count - 1
            If GridDasturat.Rows(i).IsSelected = True Then

                Get_Vista_Tag(GridDasturat.Rows(i).Cells(6).Value.ToString)
                If Not Vista_Tag_id = "" Then
                    ' Each new grid row holds the tag, the PM code from column 6 and an empty
                    ' third cell.
                    words = New String(2) {Vista_Tag_id, GridDasturat.Rows(i).Cells(6).Value.ToString, ""}

                    FrmDastourManhoolMap.GridViewAmaliyateManhool_Tbl.Rows.Add(words)
                Else
                    MsgBox("برای منهول مورد نظر تگی نصب نشده است", MsgBoxStyle.Critical, "یافت نشد")
                End If
            End If
        Next
        FrmDastourManhoolMap.ShowDialog()
        FrmDastourManhoolMap.Dispose()
    End Sub

    Private Sub ToolStripMenuItemExcelExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemExcelExport.Click
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "Excel (*.xls)|*.xls"
        ' Each export runs only if the user confirms a file name; cancelling the dialog does
        ' nothing.
        If saveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim exporter As New Export.ExportToExcelML(GridDasturat)
            exporter.SheetName = "Vista_Export"
            ' ExportAll includes the count summary row in the file.
            exporter.SummariesExportOption = Export.SummariesOption.ExportAll
            ' ExportVisualSettings carries grid formatting, such as row back colors, into the
            ' file.
            exporter.ExportVisualSettings = True
            exporter.RunExport(saveFileDialog.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            ' Opens the saved file with the program associated with its extension.
            System.Diagnostics.Process.Start(saveFileDialog.FileName)
        End If
    End Sub

    Private Sub ToolStripMenuItemPdfExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemPdfExport.Click
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "PDF (*.pdf)|*.pdf"
        If saveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim exporter As New Export.ExportToPDF(GridDasturat)
            exporter.SummariesExportOption = Export.SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(saveFileDialog.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            System.Diagnostics.Process.Start(saveFileDialog.FileName)
        End If
    End Sub

    Private Sub ToolStripMenuItemCSVExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemCSVExport.Click
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "CSV (*.csv)|*.csv"
        If saveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim exporter As New Export.ExportToCSV(GridDasturat)
            exporter.SummariesExportOption = Export.SummariesOption.ExportAll
            ' The CSV export sets no visual options and carries only the data and summaries.
            exporter.RunExport(saveFileDialog.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            System.Diagnostics.Process.Start(saveFileDialog.FileName)
        End If
    End Sub

    Private Sub ToolStripMenuItemHTMLExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemHTMLExport.Click
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "HTML (*.Html)|*.html"
        If saveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim exporter As New Export.ExportToHTML(GridDasturat)
            exporter.SummariesExportOption = Export.SummariesOption.ExportAll
            exporter.RunExport(saveFileDialog.FileName)
            ' Unlike the other exports, the HTML file is not opened after saving.
            MsgBox("گزارش با موفقیت تهیه شد")
        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected work orders after an access check. An order is skipped with a message
    ''' if Archive_Tbl has rows for it, or if any Dastour_Tbl row with Vaziyat 2 shares the stored
    ''' tarikhhazf date. Otherwise its Dastour_Tbl row and then its Tbl_Join_Dastour rows are
    ''' deleted. The grid is reloaded at the end.
    ''' </summary>
    Private Sub DeleteDastourToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteDastourToolStripMenuItem.Click
        ' The permission check comes first, so users without delete rights get only a message and
        ' no database work is done.
        If FrmBazres.My_ACL.Allow_Me_to_do(MiveRa.ACL.Enum_FormsName.دستور_کار, ACL.Enum_Command.حذف) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        Dim tbl As New DataTable
        Dim dtAdp As SqlDataAdapter
        Dim cmd As SqlCommand
        Dim Cn As New SqlConnection(ClsConnectionString.MyConnection)
        cmd = New SqlCommand
        dtAdp = New SqlDataAdapter
        Cn.Open()
        Try
        cmd.CommandType = CommandType.Text
        cmd.Connection = Cn
        Dim i As Integer
        Dim Dastour_ID As Guid
        Me.Cursor = Cursors.WaitCursor
        For i = 0 To GridDasturat.Rows.Count - 1
            If GridDasturat.Rows(i).IsSelected = True Then
                cmd = New SqlCommand
                dtAdp = New SqlDataAdapter
                cmd.CommandType = CommandType.Text
                cmd.Connection = Cn
                cmd.CommandText = "Select * from Archive_Tbl where Dastour_ID = @Dastour_ID"
                ' The grid's column 0 must hold Dastour_ID text that parses as a Guid; other text
                ' makes the Guid constructor throw.
                Dastour_ID = New Guid(GridDasturat.Rows(i).Cells(0).Value.ToString)
                cmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
                dtAdp.SelectCommand = cmd
                ' A new table is made for each row so archive rows from earlier iterations do not
                ' count toward this one.
                tbl = New DataTable
                dtAdp.Fill(tbl)

                If tbl.Rows.Count > 0 Then
                    MsgBox("این دستور امکان حذف ندارد", MsgBoxStyle.Critical, "خطا")
                    Continue For
                End If

                Dim tbl_kahir As New DataTable
                Dim dtAdp_kahir As SqlDataAdapter
                Dim Cn_kahir As New SqlConnection(ClsConnectionString.MyConnection)
                Dim cmd_kahir As SqlCommand
                cmd_kahir = New SqlCommand
                dtAdp_kahir = New SqlDataAdapter
                Cn_kahir.Open()
                cmd_kahir.CommandType = CommandType.Text
                cmd_kahir.Connection = Cn_kahir
                ' This check uses tarikhhazf, the date of the last clicked cell, rather than a
                ' value from the current loop row.
                cmd_kahir.CommandText = "Select * from Dastour_Tbl where Vaziyat = 2 and Tarikhe_Sodour = @Tarikhe_Sodour"
                cmd_kahir.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar).Value = tarikhhazf
                dtAdp_kahir.SelectCommand = cmd_kahir
                dtAdp_kahir.Fill(tbl_kahir)
                If Cn_kahir.State = ConnectionState.Open Then Cn_kahir.Close()

                If tbl_kahir.Rows.Count > 0 Then
                    MsgBox("این دستور امکان حذف ندارد", MsgBoxStyle.Critical, "خطا")
                    Continue For
                End If

                Dim Cn1 As New SqlConnection(ClsConnectionString.MyConnection)
                Dim cmd1 As SqlCommand
                cmd1 = New SqlCommand
                cmd1 = New SqlCommand
                Cn1.Open()
                cmd1.CommandType = CommandType.Text
                cmd1.Connection = Cn1
                ' The two deletes run on separate connections with no shared transaction, so a
                ' failure after the first one leaves the Tbl_Join_Dastour rows in place.
                cmd1.CommandText = "DELETE FROM Dastour_Tbl WHERE Dastour_ID = @Dastour_ID"
                cmd1.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
                cmd1.ExecuteNonQuery()

                If Cn1.State = ConnectionState.Open Then Cn1.Close()

                Dim Cn2 As New SqlConnection(ClsConnectionString.MyConnection)
                Dim cmd2 As SqlCommand
                cmd2 = New SqlCommand
                cmd2 = New SqlCommand
                Cn2.Open()
                cmd2.CommandType = CommandType.Text
                cmd2.Connection = Cn2
                cmd2.CommandText = "DELETE FROM Tbl_Join_Dastour WHERE Dastour_ID = @Dastour_ID"
                cmd2.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID
                cmd2.ExecuteNonQuery()

                If Cn2.State = ConnectionState.Open Then Cn2.Close()

            End If
        Next
        Finally
            ' Only the main connection is closed here; the per-row connections are closed right
            ' after their commands.
            If Cn.State = ConnectionState.Open Then Cn.Close()
        End Try

        ' Clearing the data source first unbinds the old table before select_all_dasturkar_koli
        ' binds the reloaded one.
        GridDasturat.DataSource = ""
        select_all_dasturkar_koli()
        Me.Cursor = Cursors.Default
        MsgBox("حذف با موفقیت انجام شد", MsgBoxStyle.Information, "اطلاع")
    End Sub

    Private Sub BtnShow_Click(sender As System.Object, e As System.EventArgs) Handles BtnShow.Click
        ' Reloads the grid with the dates now typed into the two boxes, after the same length
        ' checks.
        select_all_dasturkar_koli()
    End Sub

End Class
