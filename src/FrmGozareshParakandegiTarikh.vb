' Shows a pivoted report of activity records whose issue date falls in a chosen Persian-calendar
' range, plots selected records on an ArcGIS map, and lets the supervisor approve or reject them.
' On load, the form sets up the grid localization, the default dates, the activity list and the
' map. BtnShow_Click turns the two masked dates into yyyymmdd strings and calls show_info, which
' asks Create_Fields for the activity's field names and uses them both as pivot columns and as the
' select list. Grid clicks store a PM code and the click_check flag, which the mouse-up handler
' and context-menu items read later. Map selection, approval updates and exports all act on the
' grid's selected rows.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports System.Data.SqlClient

Imports ESRI.ArcGIS.esriSystem
Imports System.Data.OleDb
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry

Public Class FrmGozareshParakandegiTarikh
    ''' <summary>
    ''' Today's Persian date as "yyyy/MM/dd", built once on load and used to prefill both date
    ''' boxes.
    ''' </summary>
    Dim Today_Date As String
    ''' <summary>
    ''' Converts the system date into Persian calendar year, month and day for Create_Date.
    ''' </summary>
    Dim objPersian As New System.Globalization.PersianCalendar

    ''' <summary>
    ''' The map control's IMapControl3 interface, set in Load_Map_and_Show_Location; it stays
    ''' Nothing if loading the map fails.
    ''' </summary>
    Dim m_mapControl As IMapControl3 = Nothing
    ''' <summary>
    ''' True only when the last grid click landed on a data cell; RadGridView2_MouseUp reads it to
    ''' decide whether to show the context menu.
    ''' </summary>
    Dim click_check As Boolean = False
    ''' <summary>
    ''' PM code of the last clicked data row (cell index 2), handed to FrmGozaresh_1 by
    ''' ToolStripMenuItem01_Click.
    ''' </summary>
    Dim PM_Code_Grid As String

    ''' <summary>
    ''' Setting the static CurrentProvider replaces the RadGridView localization for every grid in
    ''' the process, not just this form's.
    ''' </summary>
    Private Sub FrmGozaresh_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RadGridLoc As Telerik.WinControls.UI.Localization.RadGridLocalizationProvider = New PersianRGLP

        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = RadGridLoc

        DrpFaaliyat.SelectedIndex = 0
        ' Both date boxes start on today, so pressing Show right away reports a single day.
        Today_Date = Create_Date()
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date
        Show_Faaliyat_List()

        ' The map loads last, so a map failure (caught inside) still leaves the activity list and
        ' dates ready.
        Load_Map_and_Show_Location()
    End Sub
    ''' <summary>
    ''' Reads the year, month and day from the Persian calendar and zero-pads month and day to two
    ''' digits. For example, a month of 7 becomes "07" and a day of 12 stays "12", giving a
    ''' 10-character string that passes BtnShow_Click's length check. On an exception it shows the
    ''' message and returns Nothing.
    ''' </summary>
    Public Function Create_Date() As String

        Try
            Dim Current_date_shamsi As String
            Dim day, Month_d, Month_y, Year_d As String
            Year_d = objPersian.GetYear(DateAndTime.Now.Date)
            Month_d = objPersian.GetMonth(DateAndTime.Now.Date)
            If Month_d.ToString.Length < 2 Then
                Month_y = "0" & Month_d
            Else : Month_y = Month_d
            End If
            ' Month_d is reused here to hold the day of month; the padding test below applies to
            ' the day.
            Month_d = objPersian.GetDayOfMonth(DateAndTime.Now.Date)
            If Month_d.ToString.Length < 2 Then
                day = "0" & Month_d
            Else : day = Month_d
            End If

            Current_date_shamsi = Year_d & "/" & Month_y & "/" & day

            Return Current_date_shamsi

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Binds the activity dropdown to all activity rows, showing Faaliyate_Title while
    ''' SelectedValue yields Faaliyat_ID, which show_info reads.
    ''' </summary>
    Private Sub Show_Faaliyat_List()
        Dim ClsFaaliyat As New ClsFaaliyat_Tbl
        Dim dt As New DataTable
        Try
            dt = ClsFaaliyat.Fun_Faaliyat_Tbl_Select_ALL()

            DrpFaaliyat.DataSource = dt
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "بخش ها")
        End Try
    End Sub
    ''' <summary>
    ''' Rejects either date unless its text is exactly 10 characters. The masked "yyyy/MM/dd" form
    ''' is then reduced to "yyyyMMdd", which is the shape the SQL compares against.
    ''' </summary>
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        Dim Datein As String
        Dim Dateout As String
        Dim start As New Integer
        start = 0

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

        ' Left 4 takes the year, Right(Left(..,7),2) takes characters 6–7 (the month), and Right 2
        ' takes the day, so "YYYY/MM/DD" becomes "YYYYMMDD".
        Datein = Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox1.Text, 2)
        Dateout = Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox2.Text, 2)
        show_info(Datein, Dateout)

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Builds one pivot query per call. The inner query joins the value view to the archive, order,
    ''' profile and person tables to get the executor's name. PIVOT then turns each Field value into
    ''' its own column, keeping MIN(Value) per archive row. The filter depends on FrmBazres: if
    ''' Current_Manategh_ID equals 120, only date and activity are filtered. Otherwise, an "ALL
    ''' Area" title filters by Mantaghe_ID, and any other title filters by Navahi_ID.
    ''' </summary>
    Private Sub show_info(ByVal date1 As String, ByVal date2 As String)
        Dim dt As New DataTable, Count1 As New Integer
        Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim Com As New SqlCommand
        Dim Da As SqlDataAdapter
        Dim Faaliyat_id As New Integer
        Dim SelectColumnTablePivot, WhereColumnTablePivot As String

        Try
            ' SelectedValue is converted to Integer here, so the dropdown must already be bound to
            ' Faaliyat_ID values.
            Faaliyat_id = DrpFaaliyat.SelectedValue
            Con.Open()
            Com.CommandType = CommandType.Text
            Com.Connection = Con
            ' A 300-second timeout allows for the pivot over the whole date range.
            Com.CommandTimeout = 300

            ' The same bracketed list serves as the extra select columns and as the PIVOT IN list,
            ' so each field name becomes a column header.
            SelectColumnTablePivot = Create_Fields(Faaliyat_id)

            If FrmBazres.Current_Manategh_ID <> 120 Then
                If FrmBazres.Current_Navahi_title = "ALL Area" Then
                    ' The stored Tarikhe_Sodour is reduced to yyyyMMdd in SQL with the same
                    ' Left/Right slicing used on the client, and compared as text. Because both
                    ' sides have fixed width, string order matches date order and both bounds are
                    ' inclusive.
                    Com.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Nazer as 'نظر ناظر',TozihNazer as 'توضیحات ناظر',NameNazer  as 'نام ناظر',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع'  , Name_Peyman as 'نام مجری' ," & SelectColumnTablePivot & " FROM (SELECT dbo.View_ValueGrid.Value, dbo.View_ValueGrid.Archive_ID, dbo.View_ValueGrid.Field, dbo.View_ValueGrid.Faaliyate_Title, dbo.View_ValueGrid.PM_Code, dbo.View_ValueGrid.Tarikhe_Sodour, dbo.View_ValueGrid.Faaliyat_ID, dbo.View_ValueGrid.Saate_Ejra_Start, dbo.View_ValueGrid.Tarikhe_Ejra_Start, dbo.View_ValueGrid.ID_Sort, dbo.View_ValueGrid.Manategh_ID, dbo.View_ValueGrid.Navahi_ID, dbo.View_ValueGrid.Mantaghe_Title, dbo.View_ValueGrid.Nahiye_Title, dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman, dbo.Archive_Tbl.Nazer, dbo.Archive_Tbl.TozihNazer ,dbo.View_ValueGrid.NameNazer        FROM dbo.View_ValueGrid INNER JOIN dbo.Archive_Tbl ON dbo.View_ValueGrid.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN  dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID  WHERE (left(View_ValueGrid.Tarikhe_Sodour,4)+right(left(View_ValueGrid.Tarikhe_Sodour,7),2)+right(View_ValueGrid.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(View_ValueGrid.Tarikhe_Sodour,4)+right(left(View_ValueGrid.Tarikhe_Sodour,7),2)+right(View_ValueGrid.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and View_ValueGrid.Faaliyat_ID=@Faaliyat_ID and View_ValueGrid.Mantaghe_ID = @Mantaghe_ID  ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & SelectColumnTablePivot & ")           ) as p   order by ID_Sort"
                    Com.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                    Com.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                    Com.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
                    Com.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
                Else

                    Com.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Nazer as 'نظر ناظر',TozihNazer as 'توضیحات ناظر',NameNazer  as 'نام ناظر',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع'  , Name_Peyman as 'نام مجری' ," & SelectColumnTablePivot & " FROM (SELECT dbo.View_ValueGrid.Value, dbo.View_ValueGrid.Archive_ID, dbo.View_ValueGrid.Field, dbo.View_ValueGrid.Faaliyate_Title, dbo.View_ValueGrid.PM_Code, dbo.View_ValueGrid.Tarikhe_Sodour, dbo.View_ValueGrid.Faaliyat_ID, dbo.View_ValueGrid.Saate_Ejra_Start, dbo.View_ValueGrid.Tarikhe_Ejra_Start, dbo.View_ValueGrid.ID_Sort, dbo.View_ValueGrid.Manategh_ID, dbo.View_ValueGrid.Navahi_ID, dbo.View_ValueGrid.Mantaghe_Title, dbo.View_ValueGrid.Nahiye_Title, dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman , dbo.Archive_Tbl.Nazer, dbo.Archive_Tbl.TozihNazer ,dbo.View_ValueGrid.NameNazer        FROM dbo.View_ValueGrid INNER JOIN dbo.Archive_Tbl ON dbo.View_ValueGrid.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN  dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID  WHERE (left(View_ValueGrid.Tarikhe_Sodour,4)+right(left(View_ValueGrid.Tarikhe_Sodour,7),2)+right(View_ValueGrid.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(View_ValueGrid.Tarikhe_Sodour,4)+right(left(View_ValueGrid.Tarikhe_Sodour,7),2)+right(View_ValueGrid.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and View_ValueGrid.Faaliyat_ID=@Faaliyat_ID and View_ValueGrid.Navahi_ID=@Navahi_ID  ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & SelectColumnTablePivot & ")           ) as p   order by ID_Sort"
                    Com.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                    Com.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                    Com.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
                    Com.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID
                End If

            Else

                ' No area condition is added in this branch, so every area's records for the
                ' activity appear.
                Com.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Nazer as 'نظر ناظر',TozihNazer as 'توضیحات ناظر',NameNazer  as 'نام ناظر',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع'  , Name_Peyman as 'نام مجری' ," & SelectColumnTablePivot & " FROM (SELECT dbo.View_ValueGrid.Value, dbo.View_ValueGrid.Archive_ID, dbo.View_ValueGrid.Field, dbo.View_ValueGrid.Faaliyate_Title, dbo.View_ValueGrid.PM_Code, dbo.View_ValueGrid.Tarikhe_Sodour, dbo.View_ValueGrid.Faaliyat_ID, dbo.View_ValueGrid.Saate_Ejra_Start, dbo.View_ValueGrid.Tarikhe_Ejra_Start, dbo.View_ValueGrid.ID_Sort, dbo.View_ValueGrid.Manategh_ID, dbo.View_ValueGrid.Navahi_ID, dbo.View_ValueGrid.Mantaghe_Title, dbo.View_ValueGrid.Nahiye_Title, dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman, dbo.Archive_Tbl.Nazer, dbo.Archive_Tbl.TozihNazer ,dbo.View_ValueGrid.NameNazer        FROM dbo.View_ValueGrid INNER JOIN dbo.Archive_Tbl ON dbo.View_ValueGrid.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN  dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID  WHERE (left(View_ValueGrid.Tarikhe_Sodour,4)+right(left(View_ValueGrid.Tarikhe_Sodour,7),2)+right(View_ValueGrid.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(View_ValueGrid.Tarikhe_Sodour,4)+right(left(View_ValueGrid.Tarikhe_Sodour,7),2)+right(View_ValueGrid.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and View_ValueGrid.Faaliyat_ID=@Faaliyat_ID ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & SelectColumnTablePivot & ")           ) as p   order by ID_Sort"
                Com.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                Com.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                Com.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            End If

            Da = New SqlDataAdapter(Com)
            Da.Fill(dt)
            ' The result is always bound, so an empty result empties the grid.
            RadGridView2.DataSource = dt

            Dim summaryRowItem1 = New GridViewSummaryRowItem()
            ' Existing top summary rows are cleared first so repeated searches do not stack
            ' several count rows.
            RadGridView2.MasterTemplate.SummaryRowsTop.Clear()
            ' Counts the rows by the first column alias, shown in the top summary row and carried
            ' into every export.
            summaryRowItem1.Insert(0, New GridViewSummaryItem("کد آرشیو", "تعداد : {0} ", GridAggregateFunction.Count))
            RadGridView2.MasterTemplate.SummaryRowsTop.Insert(0, summaryRowItem1)

        Catch ex As Exception

            MsgBox(ex.Message, vbOKOnly)
        Finally
            ' Closes the connection whether the query succeeded or failed.
            If Con.State = System.Data.ConnectionState.Open Then Con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs StoredProcedure13 for the activity and joins its "Field" values into a comma-separated
    ''' list of bracketed identifiers. Each "]" is doubled so a name stays one identifier; fields A
    ''' and B]x give "[A], [B]]x]". On an exception it shows the message and returns Nothing.
    ''' </summary>
    Private Function Create_Fields(ByVal Faaliyat_id As Integer) As String

        Dim dt As New DataTable
        Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim Com As New SqlCommand
        Dim Da As New SqlDataAdapter
        Dim s As String
        Dim f As String


        Try
            Con.Open()
            Com.CommandType = CommandType.StoredProcedure
            Com.Connection = Con
            Com.CommandText = "StoredProcedure13"
            Com.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id

            Da.SelectCommand = Com
            Da.SelectCommand.ExecuteNonQuery()
            Da.Fill(dt)

            For i As Integer = 0 To dt.Rows.Count - 1
                ' f starts as Nothing, which compares equal to "" in Visual Basic, so the first
                ' field gets no leading comma.
                If f = "" Then
                    f = "[" & dt.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"
                Else
                    f = f & ", " & "[" & dt.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"
                End If

            Next

            s = f

            Return s
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        Finally
            If Con.State = System.Data.ConnectionState.Open Then Con.Close()

        End Try
    End Function

    Private Sub RadGridView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reads the map folder from the registry key "Vista_proj_1/MySettings/PathMap" and loads a
    ''' fixed relative .mxd path under it. It then zooms to full extent, builds the toolbar and
    ''' links the toolbar to the map. Any failure shows one generic message.
    ''' </summary>
    Public Sub Load_Map_and_Show_Location()
        Try
            m_mapControl = DirectCast(axMapControl1.Object, IMapControl3)

            Dim PathMap As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(PathMap + "\Man1GIS-ok\Man1Project.mxd")
            m_mapControl.Extent = m_mapControl.FullExtent

            ArcGis_Menu()
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub
    ''' <summary>
    ''' Adds map navigation, identify, find and measure tools to the toolbar. It also builds a
    ''' page-zoom ToolbarMenu that shares the toolbar's command pool and is hooked to the same map
    ''' control.
    ''' </summary>
    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar", -1)
        axToolbarControl1.AddItem(("esriControls.ControlsMapIdentifyTool"), -1, -1, True, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem(("esriControls.ControlsMapFindCommand"), -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem(("esriControls.ControlsMapMeasureTool"), -1, -1, False, 0, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconOnly)

        Dim itbarMenu As IToolbarMenu
        itbarMenu = New ToolbarMenu
        itbarMenu.CommandPool = axToolbarControl1.CommandPool
        itbarMenu.SetHook(axMapControl1)
        'Add Commands To the Buttons
        itbarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        itbarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        itbarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        itbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
        itbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, ESRI.ArcGIS.SystemUI.esriCommandStyles.esriCommandStyleIconAndText)
    End Sub
    ''' <summary>
    ''' Clears the current selection and all graphics, then selects features with the given where
    ''' clause and zooms to them. Only layer 0 is searched, and nothing happens if that layer is not
    ''' a feature layer.
    ''' </summary>
    Public Sub Find_Location(ByVal QueryTxt As String)
        Try
            Dim pMap As IMap
            Dim pActiveView As IActiveView
            Dim pGraphicsCon As IGraphicsContainer
            Dim pFeatureLayer As IFeatureLayer
            Dim pQueryF As IQueryFilter
            Dim pSelectionSet As ISelectionSet
            Dim pFSelection As IFeatureSelection

            pMap = axMapControl1.Map
            pMap.ClearSelection()
            pGraphicsCon = pMap
            pGraphicsCon.DeleteAllElements()
            pActiveView = CType(pMap, ESRI.ArcGIS.Carto.IActiveView)

            If TypeOf pMap.Layer(0) Is IFeatureLayer Then
                pFeatureLayer = CType(pMap.Layer(0), ESRI.ArcGIS.Carto.IFeatureLayer)
                pFSelection = pFeatureLayer

                pQueryF = New QueryFilter
                pQueryF.WhereClause = QueryTxt
                pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeography, Nothing, Nothing)
                ' esriSelectionResultAdd adds to the selection, but ClearSelection above makes
                ' each call start from an empty selection.
                pFSelection.SelectFeatures(pQueryF, esriSelectionResultEnum.esriSelectionResultAdd, False)
                pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeography, Nothing, Nothing)

                Dim zoomToSelCommand As ESRI.ArcGIS.SystemUI.ICommand
                Dim uid As ESRI.ArcGIS.esriSystem.UID
                uid = New ESRI.ArcGIS.esriSystem.UIDClass
                zoomToSelCommand = New ControlsZoomToSelectedCommand

                ' The zoom-to-selected command must receive the map control through OnCreate
                ' before OnClick will act on it.
                zoomToSelCommand.OnCreate(axMapControl1.Object)
                zoomToSelCommand.OnClick()
            End If
        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try
    End Sub

    Private Sub BtnShowAllPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowAllPoint.Click
        multiselection()
    End Sub
    ''' <summary>
    ''' Builds a where clause from the PM code (cell index 2) of every selected grid row, doubling
    ''' single quotes. For two selected rows with codes P1 and P2, it gives "PM_code = 'P1' or
    ''' PM_code = 'P2'". The number of selected rows is shown in CountSelection, and the map is
    ''' searched only if at least one row was selected.
    ''' </summary>
    Private Sub multiselection()
        Dim Count As New Integer
        Count = 0
        Dim QueryTxt As String = ""
        For i As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(i).IsSelected = True Then
                Count = Count + 1
                If QueryTxt = "" Then
                    QueryTxt = QueryTxt & "PM_code = '" & RadGridView2.Rows(i).Cells(2).Value.ToString.Replace("'", "''") & "'"
                Else : QueryTxt = QueryTxt & " or PM_code = '" & RadGridView2.Rows(i).Cells(2).Value.ToString.Replace("'", "''") & "'"
                End If
            End If
        Next
        CountSelection.Text = Count.ToString

        If QueryTxt <> "" Then
            Find_Location(QueryTxt)
        End If
    End Sub

    ''' <summary>
    ''' Passes the current row's archive id (cell 0) and PM code (cell 2) to the detail form's
    ''' default instance. Disposing it after ShowDialog makes the next access create a fresh
    ''' instance.
    ''' </summary>
    Private Sub RadGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As GridViewCellEventArgs) Handles RadGridView2.CellDoubleClick

        If RadGridView2.SelectedRows.Count > 0 Then
            Me.Cursor = Cursors.WaitCursor
            FrmShow_Selected_Archive_Info_bazres.Archive_ID = RadGridView2.CurrentRow.Cells(0).Value.ToString
            FrmShow_Selected_Archive_Info_bazres.PM_Code = RadGridView2.CurrentRow.Cells(2).Value.ToString
            FrmShow_Selected_Archive_Info_bazres.ShowDialog()
            FrmShow_Selected_Archive_Info_bazres.Dispose()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Header and indent cells report a negative row or column index, so only a click on a data
    ''' cell sets click_check and captures that row's PM code.
    ''' </summary>
    Private Sub RadGridView2_CellClick(ByVal sender As Object, ByVal e As GridViewCellEventArgs) Handles RadGridView2.CellClick
        click_check = False
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            click_check = True
            PM_Code_Grid = RadGridView2.Rows(e.RowIndex).Cells(2).Value.ToString
        Else
            click_check = False
        End If
    End Sub
    ''' <summary>
    ''' The context menu opens only on a right-button release after a data-cell click; any other
    ''' release hides it.
    ''' </summary>
    Private Sub RadGridView2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadGridView2.MouseUp
        If click_check = True Then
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
    ''' Opens the report form with its dropdown reset to the first entry and the PM code from the
    ''' last clicked data cell prefilled.
    ''' </summary>
    Private Sub ToolStripMenuItem01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem01.Click
        FrmGozaresh_1.RadDropDownList1.SelectedIndex = 0
        FrmGozaresh_1.TxtPMcode.Text = PM_Code_Grid
        FrmGozaresh_1.ShowDialog()
        FrmGozaresh_1.Dispose()
    End Sub
    ''' <summary>
    ''' Output of Get_Vista_Tag; it is empty when the PM code has no tag or the lookup failed.
    ''' </summary>
    Dim Vista_Tag_id As String
    ''' <summary>
    ''' Looks up the tag for a PM code and stores the first row's first column in Vista_Tag_id. The
    ''' field is reset to "" first, so callers can test it for emptiness after every call.
    ''' </summary>
    Public Sub Get_Vista_Tag(ByVal PM_Code As String)
        Dim dt As New DataTable
        Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
        Dim Com As New SqlCommand
        Dim Da As New SqlDataAdapter

        Vista_Tag_id = ""
        Try
            Con.Open()
            Com.CommandType = CommandType.Text
            Com.Connection = Con
            Com.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"
            Com.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code

            Da.SelectCommand = Com
            Da.SelectCommand.ExecuteNonQuery()
            Da.Fill(dt)

            If Con.State = System.Data.ConnectionState.Open Then Con.Close()

            If dt.Rows.Count > 0 Then
                Vista_Tag_id = dt.Rows(0).Item(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)

        Finally
            If Con.State = System.Data.ConnectionState.Open Then Con.Close()

        End Try
    End Sub
    ''' <summary>
    ''' For each selected row, looks up its tag and, if one exists, adds a row with the tag, PM code
    ''' and archive id to FrmDastourManhoolMap's grid. Rows without a tag raise a message and are
    ''' skipped. The map form opens after the loop, even if no rows were added.
    ''' </summary>
    Private Sub ToolStripMenuItem02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem02.Click
        Dim Datatablename() As String = {"text1", "text2", "text3"}
        Dim dt As New DataTable
        ' Dastour_Dobare is set to 0 before the rows are added and the map form is shown.
        FrmDastourManhoolMap.Dastour_Dobare = 0
        For i As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(i).IsSelected = True Then
                Get_Vista_Tag(RadGridView2.Rows(i).Cells(2).Value.ToString)
                If Vista_Tag_id <> "" Then
                    Datatablename = {Vista_Tag_id, RadGridView2.Rows(i).Cells(2).Value.ToString, RadGridView2.Rows(i).Cells(0).Value.ToString}
                    FrmDastourManhoolMap.GridViewAmaliyateManhool_Tbl.Rows.Add(Datatablename)
                Else : MsgBox("برای منهول مورد نظر تگی نصب نشده است", MsgBoxStyle.Critical, "یافت نشد")
                End If
            End If
        Next

        FrmDastourManhoolMap.ShowDialog()
        FrmDastourManhoolMap.Dispose()
    End Sub
    ''' <summary>
    ''' Exports the grid, including its summary row and visual styling, to an ExcelML .xls file,
    ''' then opens it with the program associated with that file type.
    ''' </summary>
    Private Sub ToolStripMenuItemExcelExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemExcelExport.Click
        Dim SFD As New SaveFileDialog
        SFD.Filter = "Excel (*.xls)|*.xls"
        Dim result As DialogResult = SFD.ShowDialog(Me)
        If result = System.Windows.Forms.DialogResult.OK Then
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToExcelML(RadGridView2)
            exporter.SheetName = "Vista_Export"
            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(SFD.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            System.Diagnostics.Process.Start(SFD.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the Excel export, but writes a PDF file.
    ''' </summary>
    Private Sub ToolStripMenuItemPdfExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemPdfExport.Click
        Dim SFD As New SaveFileDialog
        SFD.Filter = "PDF (*.pdf)|*.pdf"
        Dim result As DialogResult = SFD.ShowDialog(Me)
        If result = System.Windows.Forms.DialogResult.OK Then
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToPDF(RadGridView2)
            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(SFD.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            System.Diagnostics.Process.Start(SFD.FileName)
        End If
    End Sub
    ''' <summary>
    ''' CSV carries no styling, so only the summary option is set before exporting and opening the
    ''' file.
    ''' </summary>
    Private Sub ToolStripMenuItemCSVExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCSVExport.Click
        Dim SFD As New SaveFileDialog
        SFD.Filter = "CSV (*.csv)|*.csv"
        Dim result As DialogResult = SFD.ShowDialog(Me)
        If result = System.Windows.Forms.DialogResult.OK Then
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToCSV(RadGridView2)
            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.RunExport(SFD.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            System.Diagnostics.Process.Start(SFD.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Writes an HTML export; unlike the other exports, the file is not opened afterwards.
    ''' </summary>
    Private Sub ToolStripMenuItemHTMLExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHTMLExport.Click
        Dim SFD As New SaveFileDialog
        SFD.Filter = "HTML (*.Html)|*.html"
        Dim result As DialogResult = SFD.ShowDialog(Me)
        If result = System.Windows.Forms.DialogResult.OK Then
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToHTML(RadGridView2)
            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.RunExport(SFD.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
        End If
    End Sub
    ''' <summary>
    ''' Marks every selected row as approved by the current FrmBazres user. It writes a fixed
    ''' approval text to Nazer, clears TozihNazer and records PersonalIDNazer. Cell 0 holds the
    ''' archive id, which is parsed as a GUID for the WHERE clause. Each row is updated on its own
    ''' connection, and the grid is then reloaded from the current date boxes.
    ''' </summary>
    Private Sub TayidNazerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TayidNazerToolStripMenuItem.Click
        Dim dt As New DataTable
        Dim con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim com As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim Dastour_id_Guid As Guid
        Dim Tarikhe_Sodour1, Tarikhe_Sodour2 As String


        con.Open()
        com.CommandType = CommandType.Text
        com.Connection = con
        If con.State = System.Data.ConnectionState.Open Then con.Close()
        Me.Cursor = Cursors.WaitCursor
        For i As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(i).IsSelected = True Then
                Dastour_id_Guid = New Guid(RadGridView2.Rows(i).Cells(0).Value.ToString)

                Dim Con11 As New SqlConnection(ClsConnectionString.MyConnection)
                Dim Com11 As New SqlCommand
                Com11 = New SqlClient.SqlCommand
                Con11.Open()
                Com11.CommandType = CommandType.Text
                Com11.Connection = Con11
                Com11.CommandText = "UPDATE Archive_Tbl SET Nazer=N'تایید ناظر',TozihNazer = N'',PersonalIDNazer=@PersonalIDNazer WHERE Archive_ID=@Archive_ID"
                Com11.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Dastour_id_Guid
                Com11.Parameters.Add("@PersonalIDNazer", SqlDbType.BigInt).Value = FrmBazres.Current_Personal_ID

                Com11.ExecuteNonQuery()
                If Con11.State = System.Data.ConnectionState.Open Then Con11.Close()

            End If
        Next

        ' Cleared before reloading, so the grid stays empty if the reload fails.
        RadGridView2.DataSource = ""
        ' Same yyyy/MM/dd to yyyyMMdd slicing as BtnShow_Click, so the reload shows the same range
        ' with the updated status.
        Tarikhe_Sodour1 = Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox1.Text, 2)
        Tarikhe_Sodour2 = Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox2.Text, 2)
        show_info(Tarikhe_Sodour1, Tarikhe_Sodour2)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Asks for a rejection reason and, if one is given, marks every selected row as rejected. Each
    ''' row's TozihNazer gets that reason and PersonalIDNazer gets the current user. InputBox
    ''' returns "" both for an empty entry and for Cancel, so either case only shows a message and
    ''' updates nothing. The grid is reloaded in every case.
    ''' </summary>
    Private Sub AdamTayidNazerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdamTayidNazerToolStripMenuItem.Click
        Dim dt As New DataTable
        Dim con As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim com As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim Dastour_id_Guid As Guid
        Dim Tarikhe_Sodour1, Tarikhe_Sodour2 As String

        con.Open()
        com.CommandType = CommandType.Text
        com.Connection = con
        If con.State = System.Data.ConnectionState.Open Then con.Close()


        Dim Tarikh As String = InputBox("علت عدم تایید خود را وارد نمایید", "عدم تایید")

        If Tarikh = "" Then
            MsgBox("باید علت عدم تایید را وارد نمایید", MsgBoxStyle.Critical, "اشکال")
        Else
            Me.Cursor = Cursors.WaitCursor
            For i As Integer = 0 To RadGridView2.Rows.Count - 1
                If RadGridView2.Rows(i).IsSelected = True Then
                    Dastour_id_Guid = New Guid(RadGridView2.Rows(i).Cells(0).Value.ToString)

                    Dim Con11 As New SqlConnection(ClsConnectionString.MyConnection)
                    Dim Com11 As New SqlCommand
                    Com11 = New SqlClient.SqlCommand
                    Con11.Open()
                    Com11.CommandType = CommandType.Text
                    Com11.Connection = Con11
                    Com11.CommandText = "UPDATE Archive_Tbl SET Nazer=N'عدم تایید ناظر',TozihNazer=@TozihNazer,PersonalIDNazer=@PersonalIDNazer WHERE Archive_ID=@Archive_ID"
                    Com11.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Dastour_id_Guid
                    Com11.Parameters.Add("@PersonalIDNazer", SqlDbType.BigInt).Value = FrmBazres.Current_Personal_ID
                    ' The reason is sent as NVarChar with a declared size of 255.
                    Com11.Parameters.Add("@TozihNazer", SqlDbType.NVarChar, 255).Value = Tarikh

                    Com11.ExecuteNonQuery()
                    If Con11.State = System.Data.ConnectionState.Open Then Con11.Close()

                End If
            Next
        End If

        ' The grid is cleared and reloaded even when no reason was entered and nothing was
        ' updated.
        RadGridView2.DataSource = ""
        Tarikhe_Sodour1 = Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox1.Text, 2)
        Tarikhe_Sodour2 = Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox2.Text, 2)

        show_info(Tarikhe_Sodour1, Tarikhe_Sodour2)


        Me.Cursor = Cursors.Default
    End Sub
End Class
