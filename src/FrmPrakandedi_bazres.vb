' Lets the user pick an activity, shows its archive records in a grid as a pivoted table, and
' highlights the matching features on an ArcGIS map. On load the form fills the activity list and
' then loads the map document. The Show button runs show_info, which asks Create_Fields for the
' pivot column list, fills the grid, selects every row and hands them to multiselection.
' multiselection builds a where clause from the PM code column of the selected rows and passes it
' to Find_Location, which selects matching features in the map's first layer and zooms to them.
' The district, region and "ALL Area" values are read from FrmBazres on each query.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Localization
Imports Telerik.WinControls.Localization
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.SystemUI
Public Class FrmPrakandedi_bazres
    ''' <summary>
    ''' Assigned in Load_Map_and_Show_Location and stays Nothing until then.
    ''' </summary>
    Dim m_mapControl As IMapControl3 = Nothing


    Private Sub FrmGozaresh_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before any grid is filled so RadGridView's built-in texts come from PersianRGLP. The
        ' provider is shared, so other grids in the program use it too.
        LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()

        DrpFaaliyat.SelectedIndex = 0
        ' The activity list is bound before the map loads, so a map load failure only shows a
        ' message and leaves the list usable.
        Show_Faaliyat_List()

        Load_Map_and_Show_Location()
    End Sub

#Region "list "
    ''' <summary>
    ''' Faaliyat_ID is the value member, so show_info reads DrpFaaliyat.SelectedValue directly as
    ''' the activity id.
    ''' </summary>
    Private Sub Show_Faaliyat_List()
        Dim ClsFaaliyat_Tbl As New ClsFaaliyat_Tbl
        Dim dt_Faaliyat As New DataTable

        Try
            dt_Faaliyat = ClsFaaliyat_Tbl.Fun_Faaliyat_Tbl_Select_ALL()

            DrpFaaliyat.DataSource = dt_Faaliyat
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"

        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try

    End Sub
#End Region

#Region "show info"

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        ' show_info handles errors inside its own Try, so the cursor reset after it is normally
        ' reached.
        Me.Cursor = Cursors.WaitCursor
        show_info()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub show_info()
        Dim dt_Result As New DataTable
        Dim Cnn1 As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd1 As New SqlClient.SqlCommand
        Dim Faaliyat_id As Integer
        Dim FieldName As String

        Try
            ' The value is converted implicitly, so a Nothing selection becomes 0.
            Faaliyat_id = DrpFaaliyat.SelectedValue

            Cnn1.Open()
            Cmd1.CommandType = CommandType.Text
            Cmd1.Connection = Cnn1
            ' FieldName is used twice, as the extra SELECT columns and as the PIVOT IN list. If it
            ' comes back empty, the SQL is malformed and the error text is shown by the Catch
            ' below.
            FieldName = Create_Fields(Faaliyat_id)
            ' Only the exact text "ALL Area" drops the Navahi_ID filter for the region's (every
            ' region's for 120); any other value limits rows to the current district.
            If FrmBazres.Current_Navahi_title = "ALL Area" Then
                ' PIVOT turns each Field row of View_ValueGrid into its own column, and MIN(Value)
                ' picks one value per field. Later code depends on this column order: the count
                ' summary uses the alias in column 0, and multiselection and the double-click
                ' handler read cell 2 as the PM code.
                Cmd1.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع'  ," & FieldName & " FROM (SELECT *          FROM View_ValueGrid  WHERE Faaliyat_ID=@Faaliyat_ID and (@Mantaghe_ID = 120 or Manategh_ID=@Mantaghe_ID)  ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & FieldName & ")           ) as p   order by ID_Sort"
                Cmd1.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
                Cmd1.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
            Else
                Cmd1.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع'  ," & FieldName & " FROM (SELECT *          FROM View_ValueGrid  WHERE Faaliyat_ID=@Faaliyat_ID and Navahi_ID=@Navahi_ID  ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & FieldName & ")           ) as p   order by ID_Sort"
                Cmd1.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
                Cmd1.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID
            End If


            ' The connection is already open, so Fill leaves it open and the Finally block closes
            ' it.
            Dim da As New SqlClient.SqlDataAdapter(Cmd1)

            da.Fill(dt_Result)

            ' An empty result clears the grid, the count and the map selection.
            RadGridView2.DataSource = dt_Result
            If dt_Result.Rows.Count > 0 Then

                ' Every result row is marked selected, so multiselection shows the whole result on
                ' the map and in the count.
                For m As Integer = 0 To RadGridView2.Rows.Count - 1
                    RadGridView2.Rows(m).IsSelected = True
                Next
                multiselection()
            Else
                CountSelection.Text = "0"
                axMapControl1.Map.ClearSelection()
                DirectCast(axMapControl1.Map, IGraphicsContainer).DeleteAllElements()
                DirectCast(axMapControl1.Map, IActiveView).Refresh()
            End If

            Dim summaryRowItem1 As New GridViewSummaryRowItem()

            ' Clear the default summary row from the Top Summary Rows collections.
            Me.RadGridView2.MasterTemplate.SummaryRowsTop.Clear()

            ' Initialize the GridViewSummaryItem that counts the archive records
            Dim summaryItemCountId As New GridViewSummaryItem("کد آرشیو", "تعداد : {0} ", GridAggregateFunction.Count)


            ' Add the GridViewSummaryItem object to the collection of a summaryRowItem object.
            summaryRowItem1.Insert(0, summaryItemCountId)

            ' Add a new SummaryRowItem to display the count at the top of the grid.
            Me.RadGridView2.MasterTemplate.SummaryRowsTop.Insert(0, summaryRowItem1)


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Cnn1.State = ConnectionState.Open Then
                Cnn1.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the activity's field names as a bracketed, comma-separated list. It returns Nothing
    ''' when the procedure yields no rows or an error occurs.
    ''' </summary>
    Private Function Create_Fields(ByVal Faaliyat_id As Integer) As String
        Dim dt_Result As New DataTable
        Dim Cnn1 As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd1 As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim strField As String
        Dim FinallStr As String

        Try
            Cnn1.Open()
            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.Connection = Cnn1
            Cmd1.CommandText = "StoredProcedure13"
            Cmd1.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            da.SelectCommand = Cmd1
            da.SelectCommand.ExecuteNonQuery()

            da.Fill(dt_Result)

            For i As Integer = 0 To dt_Result.Rows.Count - 1
                ' An unassigned String compares equal to "" in VB, so the first row starts the
                ' list without a leading comma.
                If strField = "" Then
                    ' Any "]" in a name is doubled so the name stays one quoted identifier. For
                    ' example, fields Depth and A]B give "[Depth], [A]]B]".
                    strField = "[" & dt_Result.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"
                Else
                    strField = strField & ", [" & dt_Result.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"
                End If
            Next
            FinallStr = strField
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Cnn1.State = ConnectionState.Open Then
                Cnn1.Close()
            End If
        End Try

        Return FinallStr
    End Function

#End Region

#Region "edit Doble Click grid"
    Private Sub RadGridView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

#End Region

#Region "load ArcGIS MAP"

    ''' <summary>
    ''' The map folder comes from the registry setting PathMap. When it is missing, the empty
    ''' default makes the .mxd path start at "\Man1GIS-ok".
    ''' </summary>
    Public Sub Load_Map_and_Show_Location()
        Try
            m_mapControl = CType(axMapControl1.Object, IMapControl3)

            Dim Path As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(Path + "\Man1GIS-ok\Man1Project.mxd")
            ' The control opens zoomed to the document's full extent.
            m_mapControl.Extent = m_mapControl.FullExtent
            ArcGis_Menu()
            ' Buddying links the toolbar's navigation, identify, find and measure tools to this
            ' map control.
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")

        End Try

    End Sub

    Private Sub ArcGis_Menu()

        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar")
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand")
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool")


        Dim PgNvtBarMenu As ESRI.ArcGIS.Controls.IToolbarMenu = New ESRI.ArcGIS.Controls.ToolbarMenu

        PgNvtBarMenu.CommandPool = axToolbarControl1.CommandPool

        PgNvtBarMenu.SetHook(axMapControl1)

        PgNvtBarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand")

        PgNvtBarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand")

        PgNvtBarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand")

        PgNvtBarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True)

        PgNvtBarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand")

    End Sub

    ''' <summary>
    ''' QueryTxt is passed unchanged as the where clause of a query filter on layer 0. Only that
    ''' layer is searched.
    ''' </summary>
    Public Sub Find_Location(ByVal [QueryTxt] As String)
        Try
            Dim mpdoc As IMap = axMapControl1.Map
            mpdoc.ClearSelection()
            Dim pGraphicsContainer As IGraphicsContainer = DirectCast(mpdoc, IGraphicsContainer)
            pGraphicsContainer.DeleteAllElements()
            Dim pActiveView As IActiveView = DirectCast(mpdoc, IActiveView)
            ' The old selection and graphics are cleared before this check, so a non-feature first
            ' layer leaves the map empty.
            If (TypeOf mpdoc.Layer(0) Is IFeatureLayer) = False Then
                Return
            End If
            Dim pFeatureLayer As IFeatureLayer = DirectCast(mpdoc.Layer(0), IFeatureLayer)
            Dim pFeatureSelection As IFeatureSelection = DirectCast(pFeatureLayer, IFeatureSelection)
            Dim pQueryFilter As IQueryFilter = New QueryFilter()
            pQueryFilter.WhereClause = [QueryTxt]
            ' Refreshing the selection phase before and after SelectFeatures redraws both the area
            ' of the old selection and the area of the new one.
            pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
            ' esriSelectionResultNew replaces the previous selection instead of adding to it.
            pFeatureSelection.SelectFeatures(pQueryFilter, esriSelectionResultEnum.esriSelectionResultNew, False)
            pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)

            Dim m_spMedicsInFrisco As ICommand
            Dim UID As New UID
            ' The zoom command is created against this map control and then clicked, which zooms
            ' the view to the features just selected.
            m_spMedicsInFrisco = New ControlsZoomToSelectedCommand
            m_spMedicsInFrisco.OnCreate(axMapControl1.Object)
            m_spMedicsInFrisco.OnClick()
        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try

    End Sub

#End Region

#Region "Show All Point"
    Private Sub BtnShowAllPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowAllPoint.Click
        multiselection()
    End Sub

    ''' <summary>
    ''' Builds one where clause for all selected rows from cell 2 (PM_Code) and doubles single
    ''' quotes. For example, codes A1 and O'K give "PM_code = 'A1' or PM_code = 'O''K'".
    ''' </summary>
    Private Sub multiselection()
        Dim count As Integer = 0

        Dim buySur As String = ""


        For i As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(i).IsSelected = True Then
                count = count + 1
                If buySur = "" Then
                    buySur = buySur & "PM_code = '" & RadGridView2.Rows(i).Cells(2).Value.ToString.Replace("'", "''") & "'"
                Else
                    buySur = buySur & " or PM_code = '" & RadGridView2.Rows(i).Cells(2).Value.ToString.Replace("'", "''") & "'"
                End If
            End If
        Next

        CountSelection.Text = count.ToString

        ' With no selected rows, the count shows 0 but the map keeps its previous selection.
        If buySur <> "" Then
            Find_Location(buySur)
        End If

    End Sub

#End Region

#Region "change cell color"



#End Region

    ''' <summary>
    ''' The dialog gets its values from CurrentRow, not from the selection, taking cell 0 as the
    ''' archive id and cell 2 as the PM code.
    ''' </summary>
    Private Sub RadGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As GridViewCellEventArgs) Handles RadGridView2.CellDoubleClick

        If RadGridView2.SelectedRows.Count > 0 Then

            Me.Cursor = Cursors.WaitCursor
            FrmShow_Selected_Archive_Info_bazres.Archive_ID = RadGridView2.CurrentRow.Cells(0).Value.ToString
            FrmShow_Selected_Archive_Info_bazres.PM_Code = RadGridView2.CurrentRow.Cells(2).Value.ToString
            FrmShow_Selected_Archive_Info_bazres.ShowDialog()
            ' The dialog is disposed after it closes, so the next double-click works with a fresh
            ' default form instance.
            FrmShow_Selected_Archive_Info_bazres.Dispose()
            Me.Cursor = Cursors.Default

        End If

    End Sub
End Class
