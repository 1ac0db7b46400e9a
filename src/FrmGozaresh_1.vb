' Builds a report form that takes one PM code and fills two image-free grids, an image grid and a
' map. Search clears the image grid and walks each order from a stored procedure, then its
' Archive_Tbl rows, then either Payesh or Sampashi_Shostesho files. Each file becomes a thumbnail
' row in the shared DT_Main. It then binds GridDasturat to the order list and selects the code's
' feature on the map. The fields Tmp_Tarikhe_Sodour and Tmp_Faaliyat carry the current order's
' date and activity down those nested calls, so the calls only make sense inside the order loop.
' Clicking an order runs a PIVOT query whose column list comes from Create_Fields. The code can be
' typed, found from a scanned tag or picked in a dialog.
Imports System.Data
Imports System.Data.SqlClient
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports System.IO
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.SystemUI

Public Class FrmGozaresh_1
    ''' <summary>
    ''' Accumulates one row per image (date, image bytes, file id) across all nested queries. Its
    ''' columns are added once in Load, and rows are added positionally in that same column order.
    ''' </summary>
    Dim DT_Main As New DataTable
    ''' <summary>
    ''' Set per order before descending into its archives and read whenever a row is added to
    ''' DT_Main. It is cleared to an empty string after the order loop.
    ''' </summary>
    Dim Tmp_Tarikhe_Sodour As String = ""
    ''' <summary>
    ''' Activity id of the order being walked. The value 1 selects the Payesh branch for archives.
    ''' It is never reset, so it keeps the last order's value between searches.
    ''' </summary>
    Dim Tmp_Faaliyat As Integer = 1

    Dim m_mapControl As IMapControl3 = Nothing

    ''' <summary>
    ''' Read after FrmScan_Tag closes with OK; only the value "tag_finded" triggers a lookup of
    ''' Scaned_Tag_id.
    ''' </summary>
    Public State As String
    Public Scaned_Tag_id As String
    ''' <summary>
    ''' Read after FrmEntekhabManhool closes with OK and copied into TxtPMcode before searching.
    ''' </summary>
    Public PM_Manhool As String
    Private Sub FrmGozaresh_1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' CurrentProvider is a static setting, so every Telerik grid in the process uses this
        ' Persian provider from now on, not just this form's grids.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP

        ' Columns must exist before any Search runs, because Rows.Add in the nested methods passes
        ' date, bytes and file id by position.
        Dim myColumn As DataColumn = New DataColumn("Tarikhe_Sodour", GetType(System.String))
        myColumn.AllowDBNull = True
        DT_Main.Columns.Add(myColumn)


        Dim myColumn_1 As DataColumn = New DataColumn("Img", GetType(System.Byte()))
        myColumn_1.AllowDBNull = True
        DT_Main.Columns.Add(myColumn_1)

        Dim myColumn_2 As DataColumn = New DataColumn("FileName", GetType(System.String))
        myColumn_2.AllowDBNull = True
        DT_Main.Columns.Add(myColumn_2)

        Try
            m_mapControl = CType(axMapControl1.Object, IMapControl3)
            ' The map folder comes from the VB registry settings. An unset value gives an empty
            ' base, so the .mxd path becomes relative.
            Dim path As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(path & "\Man1GIS-ok\Man1Project.mxd")
            m_mapControl.Extent = m_mapControl.FullExtent

            ' Commands are added before SetBuddyControl so the toolbar hooks them all to the map
            ' control. Any map failure only shows a fixed message, and the form keeps loading.
            ArcGis_Menu()
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try

        ' A caller may fill TxtPMcode before showing the form; the search then runs at once.
        If TxtPMcode.Text <> "" Then
            Me.Cursor = Cursors.WaitCursor
            Search(TxtPMcode.Text)
            Me.Cursor = Cursors.Default
        End If

    End Sub
    ''' <summary>
    ''' Rows are removed one at a time until none remain. The three loads then run in sequence,
    ''' image list first, each catching and showing its own errors.
    ''' </summary>
    Public Sub Search(ByVal PM_Code As String)
        While GridImageList.Rows.Count <> 0
            GridImageList.Rows.RemoveAt(0)
        End While

        Get__Dastour_List__for_each_PM_Code(PM_Code)
        select_all_dasturkar_koli(PM_Code)
        Load_Map_and_Show_Location(PM_Code)
    End Sub
    ''' <summary>
    ''' Fetches the orders for the code, then for each order sets the shared date and activity
    ''' before collecting that order's images into DT_Main.
    ''' </summary>
    Private Sub Get__Dastour_List__for_each_PM_Code(ByVal PM_Code As String)
        Dim DT As New DataTable
        Dim SqlCon As New SqlConnection(ClsConnectionString.MyConnection())
        Dim SqlCmd As SqlCommand = New SqlCommand
        Dim SqlDa As New SqlDataAdapter

        Try
            SqlCon.Open()
            SqlCmd.CommandType = CommandType.StoredProcedure
            SqlCmd.Connection = SqlCon
            SqlCmd.CommandText = "get_list_of_dastuart_for_Special_PMCODE"

            SqlCmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code

            SqlDa.SelectCommand = SqlCmd
            SqlDa.SelectCommand.ExecuteNonQuery()
            SqlDa.Fill(DT)


            For i As Integer = 0 To DT.Rows.Count - 1
                Tmp_Tarikhe_Sodour = DT.Rows(i)("Tarikhe_Sodour").ToString
                ' Val returns 0 for empty or non-numeric text, so an order without a usable
                ' activity id sends its archives down the Sampashi_Shostesho branch.
                Tmp_Faaliyat = Val(DT.Rows(i)("Faaliyat_ID").ToString)

                ' The id is passed as text and parsed to a Guid by the callee. Text that is not a
                ' GUID raises there and is shown as a message, and the remaining orders still run.
                Get__Archive_List__for_each_Dastour(DT.Rows(i)("Dastour_ID").ToString)
            Next

            ' With no work orders the grid is bound to the empty table.
            GridImageList.DataSource = DT_Main

        Catch ex As Exception
            MsgBox(ex.Message())

        Finally
            ' Clearing here keeps a stale date from reaching rows added by any later call. The
            ' Finally runs after errors too.
            Tmp_Tarikhe_Sodour = ""
            If SqlCon.State = ConnectionState.Open Then SqlCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the Type=0 archive rows of one order and routes each one to the matching file loader.
    ''' With no archives, the order still gets one placeholder row in DT_Main.
    ''' </summary>
    Private Sub Get__Archive_List__for_each_Dastour(ByVal Dastour_ID As String)
        Dim DT As New DataTable
        Dim SqlCon As New SqlConnection(ClsConnectionString.MyConnection())
        Dim SqlCmd As SqlCommand = New SqlCommand
        Dim SqlDa As New SqlDataAdapter

        Try
            SqlCon.Open()
            SqlCmd.CommandType = CommandType.Text
            SqlCmd.Connection = SqlCon
            Dim Dastour_ID_gui As New Guid(Dastour_ID)
            SqlCmd.CommandText = "SELECT * FROM Archive_Tbl WHERE Dastour_ID=@Dastour_ID AND  Type=0"
            SqlCmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = Dastour_ID_gui

            SqlDa.SelectCommand = SqlCmd
            SqlDa.SelectCommand.ExecuteNonQuery()
            SqlDa.Fill(DT)

            If DT.Rows.Count = 0 Then
                Dim Imagebinary() As Byte
                ' ReDim with upper bound 1 gives a two-byte zeroed array. The row has no FileName,
                ' so it carries the date without a real image.
                ReDim Imagebinary(1)

                DT_Main.Rows.Add(Tmp_Tarikhe_Sodour, Imagebinary)

                Exit Sub
            End If


            For i As Integer = 0 To DT.Rows.Count - 1
                ' Route: Mane_Darad False with activity 1 goes to Payesh. Every other case goes to
                ' Sampashi_Shostesho. For example, Mane_Darad True with activity 1 still reads
                ' Sampashi_Shostesho files.
                If DT.Rows(i)("Mane_Darad") = False Then
                    If Tmp_Faaliyat = 1 Then
                        Get__Payesh_Info__for_each_Archive(DT.Rows(i)("Archive_ID").ToString)
                    Else
                        Get__Sampashi_Shostesho_Info__for_each_Archive(DT.Rows(i)("Archive_ID").ToString)
                    End If
                Else
                    Get__Sampashi_Shostesho_Info__for_each_Archive(DT.Rows(i)("Archive_ID").ToString)
                End If

            Next

        Catch ex As Exception
            MsgBox(ex.Message())
        Finally
            If SqlCon.State = ConnectionState.Open Then SqlCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Lists the Payesh rows of one archive and hands each Payesh_ID on to collect its files.
    ''' </summary>
    Private Sub Get__Payesh_Info__for_each_Archive(ByVal Archive_ID As String)
        Dim DT As New DataTable
        Dim SqlCon As New SqlConnection(ClsConnectionString.MyConnection())
        Dim SqlCmd As SqlCommand = New SqlCommand
        Dim SqlDa As New SqlDataAdapter

        Try
            SqlCon.Open()
            SqlCmd.CommandType = CommandType.Text
            SqlCmd.Connection = SqlCon

            Dim Archive_ID_gui As New Guid(Archive_ID)
            SqlCmd.CommandText = "SELECT * FROM Payesh_Tbl WHERE Archive_ID=@Archive_ID"
            SqlCmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID_gui


            SqlDa.SelectCommand = SqlCmd
            SqlDa.SelectCommand.ExecuteNonQuery()
            SqlDa.Fill(DT)

            For i As Integer = 0 To DT.Rows.Count - 1
                Get__File_List__for_each_Payesh(DT.Rows(i)("Payesh_ID").ToString)
            Next

        Catch ex As Exception
            MsgBox(ex.Message())
        Finally
            If SqlCon.State = ConnectionState.Open Then SqlCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Adds one DT_Main row per File_Payesh_Tbl row. The file id is both the base name of the .jpg
    ''' loaded by Set_Images and the FileName value used later when a row is double-clicked.
    ''' </summary>
    Private Sub Get__File_List__for_each_Payesh(ByVal Payesh_ID As String)
        Dim DT As New DataTable
        Dim SqlCon As New SqlConnection(ClsConnectionString.MyConnection())
        Dim SqlCmd As SqlCommand = New SqlCommand
        Dim SqlDa As New SqlDataAdapter

        Try
            SqlCon.Open()
            SqlCmd.CommandType = CommandType.Text
            SqlCmd.Connection = SqlCon

            Dim Payesh_ID_gui As New Guid(Payesh_ID)
            SqlCmd.CommandText = "SELECT * FROM File_Payesh_Tbl WHERE Payesh_ID=@Payesh_ID"
            SqlCmd.Parameters.Add("@Payesh_ID", SqlDbType.UniqueIdentifier).Value = Payesh_ID_gui


            SqlDa.SelectCommand = SqlCmd
            SqlDa.SelectCommand.ExecuteNonQuery()
            SqlDa.Fill(DT)

            For i As Integer = 0 To DT.Rows.Count - 1
                ' GetBuffer hands over the stream's backing array. If Set_Images failed, the
                ' stream is empty, and the row is still added with an empty image.
                DT_Main.Rows.Add(Tmp_Tarikhe_Sodour, Set_Images(DT.Rows(i)("File_Payesh_ID").ToString).GetBuffer, DT.Rows(i)("File_Payesh_ID").ToString)
            Next


        Catch ex As Exception
            MsgBox(ex.Message())
        Finally
            If SqlCon.State = ConnectionState.Open Then SqlCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same as the Payesh file loader, but the file rows come from a stored procedure filtered by
    ''' archive and are keyed by File_Sampashi_Shostesho_ID.
    ''' </summary>
    Private Sub Get__Sampashi_Shostesho_Info__for_each_Archive(ByVal Archive_ID As String)
        Dim DT As New DataTable
        Dim SqlCon As New SqlConnection(ClsConnectionString.MyConnection())
        Dim SqlCmd As SqlCommand = New SqlCommand
        Dim SqlDa As New SqlDataAdapter

        Try
            SqlCon.Open()
            SqlCmd.CommandType = CommandType.StoredProcedure
            SqlCmd.Connection = SqlCon

            Dim Archive_ID_gui As New Guid(Archive_ID)
            SqlCmd.CommandText = "list_file_for_each_Sampashi_Shostesho__filter_by_ArchiveID"
            SqlCmd.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_ID_gui

            SqlDa.SelectCommand = SqlCmd
            SqlDa.SelectCommand.ExecuteNonQuery()
            SqlDa.Fill(DT)


            For i As Integer = 0 To DT.Rows.Count - 1
                DT_Main.Rows.Add(Tmp_Tarikhe_Sodour, Set_Images(DT.Rows(i)("File_Sampashi_Shostesho_ID").ToString).GetBuffer, DT.Rows(i)("File_Sampashi_Shostesho_ID").ToString)
            Next

        Catch ex As Exception
            MsgBox(ex.Message())
        Finally
            If SqlCon.State = ConnectionState.Open Then SqlCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads PathFile\Files\&lt;name&gt;.jpg, scales it to a 200x120 thumbnail and returns the
    ''' thumbnail encoded in a new MemoryStream. On any error, such as a missing file, it shows the
    ''' message and returns an empty stream. The Finally disposes both images and both picture
    ''' boxes. The bytes were already written to the stream by then, so the returned stream does not
    ''' depend on them.
    ''' </summary>
    Public Function Set_Images(ByVal Filename As String) As MemoryStream
        Dim PicBox1 As New PictureBox
        Dim ms As New System.IO.MemoryStream
        Dim picbox As New PictureBox

        Try
            ms = New System.IO.MemoryStream
            PicBox1.Dispose()
            PicBox1 = New PictureBox

            Dim path As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
            Using fs As New System.IO.FileStream(path & "\Files\" & Filename & ".jpg", IO.FileMode.Open, IO.FileAccess.Read)
            PicBox1.Image = Image.FromStream(fs)

            picbox.Image = Image_Size(PicBox1.Image)

            ' The format is taken from the decoded file rather than from the resized bitmap, which
            ' exists only in memory. The thumbnail is therefore re-encoded as the source's format,
            ' JPEG for these files.
            picbox.Image.Save(ms, PicBox1.Image.RawFormat)

            fs.Close()
            ' Returning inside Using closes the file stream first; the outer Finally then runs
            ' before the caller gets the stream.
            Return ms
            End Using
        Catch ex As Exception
            MsgBox(ex.Message())
            Return New System.IO.MemoryStream
        Finally
            If picbox.Image IsNot Nothing Then picbox.Image.Dispose()
            If PicBox1.Image IsNot Nothing Then PicBox1.Image.Dispose()
            picbox.Dispose()
            PicBox1.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Sets every image row to 150 px so the 120 px-high thumbnails fit without clipping.
    ''' </summary>
    Private Sub MasterTemplate_RowFormatting(sender As Object, e As Telerik.WinControls.UI.RowFormattingEventArgs) Handles GridImageList.RowFormatting
        Const imageHeight As Integer = 150
        e.RowElement.RowInfo.Height = imageHeight

    End Sub
    ''' <summary>
    ''' The Bitmap(Image, Size) constructor stretches to exactly 200x120 without keeping the aspect
    ''' ratio. For example, a 1000x1000 photo becomes 200x120.
    ''' </summary>
    Private Function Image_Size(ByVal Image As Image) As Image
        Dim size As System.Drawing.Size = New System.Drawing.Size(200, 120)
        Dim bmp As New Bitmap(Image, size)
        Return bmp
    End Function
    Public Sub Load_Map_and_Show_Location(ByVal PM_Code As String)
        Find_Location(PM_Code)
    End Sub
    ''' <summary>
    ''' Appends the stock navigation toolbar plus identify, find and measure tools; -1 means add at
    ''' the end, and True starts a new group. It then builds a menu of page-zoom commands that
    ''' shares the toolbar's command pool and is hooked to the map control.
    ''' </summary>
    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar", -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        Dim TooolbMenu As IToolbarMenu

        TooolbMenu = New ToolbarMenuClass()
        TooolbMenu.CommandPool = axToolbarControl1.CommandPool
        TooolbMenu.SetHook(axMapControl1)
        TooolbMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        TooolbMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        TooolbMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        TooolbMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconAndText)
        TooolbMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
    End Sub

    ''' <summary>
    ''' Clears any previous selection and drawn graphics, then selects features in the first layer
    ''' whose PM_code equals the code and zooms to them. It does nothing more if layer 0 is not a
    ''' feature layer. Errors, such as a map with no layers, show a fixed message.
    ''' </summary>
    Public Sub Find_Location(ByVal PM_Code As String)
        Try
            Dim _Map As IMap = axMapControl1.Map
            _Map.ClearSelection()
            Dim _GraphicsContainer As IGraphicsContainer = _Map
            _GraphicsContainer.DeleteAllElements()
            Dim _ActiveView As IActiveView = _Map
            If TypeOf _Map.Layer(0) Is IFeatureLayer Then
                Dim player As IFeatureLayer = CType(_Map.Layer(0), IFeatureLayer)

                Dim pFS As IFeatureSelection = player
                Dim pQf As IQueryFilter = New QueryFilterClass

                ' Single quotes are doubled so the code stays one string literal; O'12 becomes
                ' 'O''12'.
                pQf.WhereClause = "PM_code = '" & Replace(PM_Code, "'", "''") & "'"

                ' The refresh before selecting invalidates the old selection's drawing, and the
                ' one after draws the new selection.
                _ActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
                pFS.SelectFeatures(pQf, esriSelectionResultEnum.esriSelectionResultNew, False)
                _ActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)

                Dim _UID As New ESRI.ArcGIS.esriSystem.UID
                ' The stock zoom-to-selected command is created against the map control and run at
                ' once. With no matching feature, the selection is empty.
                Dim _Cmd As ICommand = New ControlsZoomToSelectedCommand
                _Cmd.OnCreate(axMapControl1.Object)
                _Cmd.OnClick()

            End If
        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 enables typing a code. Index 1 opens the tag scanner as the inspector user and, on
    ''' OK with a found tag, looks up the code. Index 2 opens the selection dialog and searches its
    ''' code on OK. The default form instances are disposed after use, so the next open gets a fresh
    ''' instance.
    ''' </summary>
    Private Sub RadDropDownList1_SelectedIndexChanged(sender As System.Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles RadDropDownList1.SelectedIndexChanged
        If RadDropDownList1.SelectedIndex = 0 Then
            TxtPMcode.Enabled = True
        ElseIf RadDropDownList1.SelectedIndex = 1 Then
            TxtPMcode.Enabled = False
            FrmScan_Tag.Active_User = FrmScan_Tag.enum_User.بازرس
            FrmScan_Tag.BtnFaghedeTag.Visible = False
            If FrmScan_Tag.ShowDialog = Windows.Forms.DialogResult.OK Then
                Select Case State
                    Case "tag_finded"
                        Get_PMcode_by_Tag(Scaned_Tag_id)
                End Select
            End If
            FrmScan_Tag.Dispose()
        ElseIf RadDropDownList1.SelectedIndex = 2 Then
            If FrmEntekhabManhool.ShowDialog = Windows.Forms.DialogResult.OK Then
                TxtPMcode.Text = PM_Manhool
                FrmEntekhabManhool.Dispose()
                Search(TxtPMcode.Text)
            End If
            TxtPMcode.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Searches whatever code is in the text box; the cursor is restored afterwards because each
    ''' search step catches its own errors.
    ''' </summary>
    Private Sub RadButton1_Click(sender As System.Object, e As System.EventArgs) Handles RadButton1.Click
        Me.Cursor = Cursors.WaitCursor
        Search(TxtPMcode.Text)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Looks up the PM code for a scanned tag; only the first matching row is used. With no match,
    ''' the text box and grids stay as they were.
    ''' </summary>
    Public Sub Get_PMcode_by_Tag(ByVal Tag As String)
        Dim DT As New DataTable
        Dim SqlCon As New SqlConnection(ClsConnectionString.MyConnection())
        Dim SqlCmd As SqlCommand = New SqlCommand
        Dim SqlDa As New SqlDataAdapter

        Try
            SqlCon.Open()
            SqlCmd.CommandType = CommandType.Text
            SqlCmd.Connection = SqlCon

            SqlCmd.CommandText = "SELECT PM_Code FROM Vista_Tag_Tbl WHERE Vista_Tag=@Vista_Tag"

            SqlCmd.Parameters.Add("@Vista_Tag", SqlDbType.NVarChar, 50).Value = Tag

            SqlDa.SelectCommand = SqlCmd
            SqlDa.SelectCommand.ExecuteNonQuery()
            SqlDa.Fill(DT)

            If DT.Rows.Count > 0 Then
                TxtPMcode.Text = DT.Rows(0)("PM_Code").ToString

                Search(TxtPMcode.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message())
        Finally
            If SqlCon.State = ConnectionState.Open Then SqlCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the full-size .jpg for the selected image row. Placeholder rows have a null FileName,
    ''' whose ToString is "". VB treats "" as equal to Nothing, so those rows open nothing.
    ''' </summary>
    Private Sub GridImageList_DoubleClick(sender As System.Object, e As System.EventArgs) Handles GridImageList.DoubleClick
        If GridImageList.CurrentRow IsNot Nothing AndAlso GridImageList.CurrentRow.IsSelected Then
            If GridImageList.CurrentRow.Cells("FileName").Value.ToString <> Nothing Then
                Dim path As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
                FrmShow_selected_image_Bazres.path = path & "\Files\" & GridImageList.CurrentRow.Cells("FileName").Value.ToString & ".jpg"
                FrmShow_selected_image_Bazres.ShowDialog()
                FrmShow_selected_image_Bazres.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Binds GridDasturat to the orders for the code and marks rows whose Vaziyat is 2 with the
    ''' accept icon. It then adds a top summary row with a count over the icon column.
    ''' </summary>
    Private Sub select_all_dasturkar_koli(ByVal PM_Code As String)

        Dim DT As New DataTable
        Dim SqlCon As New SqlConnection(ClsConnectionString.MyConnection())
        Dim SqlCmd As SqlCommand = New SqlCommand
        Dim SqlDa As New SqlDataAdapter

        Try

            ' The extra column is added before Fill. The adapter keeps it and appends the
            ' procedure's columns, so each row has a slot for the icon bytes.
            Dim myColumn As DataColumn = New DataColumn("Img_Vaziyat", GetType(System.Byte()))
            myColumn.AllowDBNull = True
            DT.Columns.Add(myColumn)

            SqlCon.Open()
            SqlCmd.CommandType = CommandType.StoredProcedure
            SqlCmd.Connection = SqlCon

            SqlCmd.CommandText = "select_all_dasturkar_koli_with_CodePM"

            SqlCmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code

            SqlDa.SelectCommand = SqlCmd
            SqlDa.SelectCommand.ExecuteNonQuery()
            SqlDa.Fill(DT)

            ' The connection is closed as soon as the data is read, since the rest is in-memory
            ' work. The Finally checks the state, so closing twice is avoided.
            If SqlCon.State = ConnectionState.Open Then SqlCon.Close()

            For i As Integer = 0 To DT.Rows.Count - 1
                If DT.Rows(i)("Vaziyat").ToString = 2 Then
                    DT.Rows(i)("Img_Vaziyat") = Set_Image_Of_Edit().GetBuffer
                End If
            Next


            GridDasturat.DataSource = DT


            Dim ColumnSummaryItem As New Telerik.WinControls.UI.GridViewSummaryRowItem()
            ' Clearing first keeps repeated searches from stacking summary rows.
            Me.GridDasturat.MasterTemplate.SummaryRowsTop.Clear()
            ColumnSummaryItem.Insert(0, New Telerik.WinControls.UI.GridViewSummaryItem("Img_Vaziyat", "تعداد : {0} ", Telerik.WinControls.UI.GridAggregateFunction.Count))
            Me.GridDasturat.MasterTemplate.SummaryRowsTop.Insert(0, ColumnSummaryItem)

        Catch ex As Exception
            MsgBox(ex.Message())
        Finally
            If SqlCon.State = ConnectionState.Open Then SqlCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Encodes the accept resource image in its own format into a new stream. On failure it shows a
    ''' fixed message and the function returns Nothing.
    ''' </summary>
    Public Function Set_Image_Of_Edit() As MemoryStream
        Dim PicBox1 As New PictureBox
        Dim ms As New System.IO.MemoryStream

        Try
            ms = New System.IO.MemoryStream
            PicBox1 = New PictureBox
            PicBox1.BackgroundImage = My.Resources.accept
            PicBox1.BackgroundImage.Save(ms, PicBox1.BackgroundImage.RawFormat)
            Return ms
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش لیست کارها", MsgBoxStyle.Information, "لیست کارها")
        End Try
    End Function
    ''' <summary>
    ''' Reads the activity id and order GUID by cell position, 11 and 0. GridDasturat's column order
    ''' must keep those values there. A non-GUID in cell 0 throws before show_info runs.
    ''' </summary>
    Private Sub GridDasturat_CellClick(sender As System.Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles GridDasturat.CellClick
        Dim VistaTag As Integer = 0

        Dim Faaliyat_id As Integer = GridDasturat.CurrentRow.Cells(11).Value.ToString
        Dim dastoorID As Guid = New Guid(GridDasturat.CurrentRow.Cells(0).Value.ToString)

        show_info(Faaliyat_id, dastoorID)
    End Sub
    ''' <summary>
    ''' Builds the detail grid for one order and activity. Create_Fields supplies a bracketed list
    ''' such as "[A], [B]", used both as extra SELECT columns and as the PIVOT IN list. Each Field
    ''' value then becomes a column, and MIN(Value) picks one value when several source rows share a
    ''' row and field. With no rows, an empty string is bound to clear the grid.
    ''' </summary>
    Private Sub show_info(ByVal Faaliyat_id As Integer, ByVal dastoorID As Guid)
        Dim DT As New DataTable
        Dim SqlCon As New SqlConnection(ClsConnectionString.MyConnection())
        Dim SqlCmd As SqlCommand = New SqlCommand
        Dim SqlDa As New SqlDataAdapter

        Try
            Dim FaaliyatID As Integer = Faaliyat_id
            SqlCon.Open()
            SqlCmd.CommandType = CommandType.Text
            SqlCmd.Connection = SqlCon

            Dim fieldlist As String = Create_Fields(FaaliyatID)
            ' Nothing comes back only when Create_Fields hit an error. Exit Sub inside Try still
            ' runs the Finally, which closes the connection.
            If fieldlist Is Nothing Then Exit Sub

            SqlCmd.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع'  ," & fieldlist & " FROM " &
                                 "(SELECT *          FROM View_ValueGridShenasname " &
                                 " WHERE Dastour_ID=@Dastour_ID and Faaliyat_ID=@Faaliyat_ID   ) as sq      PIVOT (        " &
                                 "MIN(Value)        FOR Field IN (" & fieldlist & ")           " &
                                 ") as p   order by ID_Sort"
            SqlCmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = FaaliyatID
            SqlCmd.Parameters.Add("@Dastour_ID", SqlDbType.UniqueIdentifier).Value = dastoorID

            SqlDa.SelectCommand = SqlCmd
            SqlDa.SelectCommand.ExecuteNonQuery()
            SqlDa.Fill(DT)

            If DT.Rows.Count > 0 Then
                RadGridView1.DataSource = DT
            Else
                RadGridView1.DataSource = ""
            End If

            Dim ColumnSummaryItem As New Telerik.WinControls.UI.GridViewSummaryRowItem()
            Me.RadGridView1.MasterTemplate.SummaryRowsTop.Clear()
            ColumnSummaryItem.Insert(0, New Telerik.WinControls.UI.GridViewSummaryItem("کد آرشیو", "تعداد : {0} ", Telerik.WinControls.UI.GridAggregateFunction.Count))
            Me.RadGridView1.MasterTemplate.SummaryRowsTop.Insert(0, ColumnSummaryItem)

        Catch ex As Exception
            MsgBox(ex.Message())
        Finally
            If SqlCon.State = ConnectionState.Open Then SqlCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Joins the Field values from StoredProcedure13 into a comma-separated list of bracketed
    ''' names. Each ']' inside a name is doubled so the name stays one identifier; a]b becomes
    ''' [a]]b]. On error it shows the message and returns Nothing.
    ''' </summary>
    Private Function Create_Fields(ByVal Faaliyat_id As Integer) As String
        Dim DT As New DataTable
        Dim SqlCon As New SqlConnection(ClsConnectionString.MyConnection())
        Dim SqlCmd As SqlCommand = New SqlCommand
        Dim SqlDa As New SqlDataAdapter
        Dim resulutString As String
        Dim tempFieldsList As String

        Try

            SqlCon.Open()
            SqlCmd.CommandType = CommandType.StoredProcedure
            SqlCmd.Connection = SqlCon

            SqlCmd.CommandText = "StoredProcedure13"
            SqlCmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id

            SqlDa.SelectCommand = SqlCmd
            SqlDa.SelectCommand.ExecuteNonQuery()
            SqlDa.Fill(DT)

            For i As Integer = 0 To DT.Rows.Count - 1

                ' The list starts as Nothing, which VB compares equal to "", so the first name
                ' gets no leading comma.
                If tempFieldsList = "" Then
                    tempFieldsList = "[" & DT.Rows(i)("Field").ToString.Replace("]", "]]") & "]"
                Else
                    tempFieldsList += ", [" & DT.Rows(i)("Field").ToString.Replace("]", "]]") & "]"
                End If
            Next

            ' Appending "" turns Nothing into an empty string when the procedure returned no rows.
            ' Nothing is therefore kept to signal an error only.
            resulutString = tempFieldsList & ""

            Return resulutString


        Catch ex As Exception
            MsgBox(ex.Message())
        Finally
            If SqlCon.State = ConnectionState.Open Then SqlCon.Close()
        End Try
    End Function
    ''' <summary>
    ''' Cells 0 and 2 are the Archive_id and PM_Code columns, the first and third columns of
    ''' show_info's SELECT list. They are passed to the archive detail dialog, which is disposed
    ''' after it closes.
    ''' </summary>
    Private Sub RadGridView1_CellDoubleClick(sender As System.Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellDoubleClick
        If RadGridView1.SelectedRows.Count > 0 Then
            Me.Cursor = Cursors.WaitCursor

            FrmShow_Selected_Archive_Info_bazres.Archive_ID = RadGridView1.CurrentRow.Cells(0).Value.ToString
            FrmShow_Selected_Archive_Info_bazres.PM_Code = RadGridView1.CurrentRow.Cells(2).Value.ToString
            FrmShow_Selected_Archive_Info_bazres.ShowDialog()
            FrmShow_Selected_Archive_Info_bazres.Dispose()

            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
