' Loads the work orders for one date and profile from a stored procedure into a Telerik grid and
' shows an ArcGIS map with a navigation toolbar. Rows whose Vaziyat is 2 get an image and a pale
' green background. On load the grid is filled first, then the map document is opened from a
' folder path kept in the user's settings. When the show button is clicked, the PM_code values of
' the selected grid rows are joined into one OR where-clause. That clause selects the matching
' features in the map's first layer and zooms to them.
Imports Telerik.WinControls.UI.Localization
Imports Telerik.WinControls
Imports Telerik.WinControls.Localization
Imports Telerik.WinControls.UI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.esriSystem
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports ESRI.ArcGIS.Display
Imports System.Data.SqlClient



Public Class FrmNamayeshDastouratPersonel

    Private m_mapControl As IMapControl3 = Nothing
    ''' <summary>
    ''' The caller must set this and profile_ID_Select before the form loads, since the Load handler
    ''' passes both straight to the stored procedure.
    ''' </summary>
    Public taskdate As String = ""
    Public profile_ID_Select As Integer = -1

    Private Sub FrmNamayeshDastouratPersonel_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The Persian grid localization is set before the grid is filled, so the grid's own texts
        ' appear in Persian.
        LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()
        Call select_all_dasturkar_koli(taskdate, profile_ID_Select)

        Call Load_Map_and_Show_Location()
    End Sub

#Region "Load ArcMap and Show a Location"
    Sub Load_Map_and_Show_Location()
        Try


            m_mapControl = DirectCast(axMapControl1.Object, IMapControl3)
            Dim Document As String
            ' The map path is read from the settings stored by GetSetting under
            ' Vista_proj_1/MySettings/PathMap. A missing or unreadable map document ends in the
            ' catch block's message, so the form still opens with the grid.
            Document = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(Document & "\Man1GIS-ok\Man1Project.mxd")
            ' Starts at the full extent so every feature is visible before any search.
            m_mapControl.Extent = m_mapControl.FullExtent
            Call ArcGis_Menu()
            ' The toolbar is bound to the map control so its navigation, identify, find and
            ' measure tools act on this map.
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه", MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub
    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar")
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)

        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand")
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool")

        Dim tToolbarMenu As IToolbarMenu = New ToolbarMenuClass
        tToolbarMenu.CommandPool = axToolbarControl1.CommandPool
        tToolbarMenu.SetHook(axMapControl1)
        tToolbarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand")
        tToolbarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand")
        tToolbarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand")
        tToolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconAndText)
        tToolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand")

    End Sub

#End Region

#Region "********** Find Location **********"
    Public Sub Find_Location(ByVal QueryTxt As String)
        Try
            Dim pmap As IMap = axMapControl1.Map
            ' Clears the earlier selection and all graphics, so only the results of this query
            ' stay highlighted.
            pmap.ClearSelection()

            Dim pgraphiccontainer As IGraphicsContainer
            pgraphiccontainer = pmap
            pgraphiccontainer.DeleteAllElements()

            Dim pactiview As IActiveView
            pactiview = pmap


            ' Only layer 0 is searched. If it is not a feature layer, the method returns without
            ' any message.
            If Not TypeOf pmap.Layer(0) Is IFeatureLayer Then Exit Sub
            Dim pFeatureLayer As IFeatureLayer
            pFeatureLayer = pmap.Layer(0)
            Dim pfselect As IFeatureSelection = pFeatureLayer

            Dim pQueryfilter As IQueryFilter = New QueryFilter

            pQueryfilter.WhereClause = QueryTxt

            ' The selection draw phase is refreshed both before and after SelectFeatures: the
            ' first refresh erases the old highlight and the second draws the new one.
            pactiview.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
            pfselect.SelectFeatures(pQueryfilter, esriSelectionResultEnum.esriSelectionResultNew, False)
            pactiview.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)


            Dim command_zoomat As ICommand
            Dim pUID As New UIDClass
            ' The built-in zoom-to-selected command is created against this map control and run
            ' directly, so the view zooms to the features just selected.
            command_zoomat = New ControlsZoomToSelectedCommand
            command_zoomat.OnCreate(axMapControl1.Object)
            command_zoomat.OnClick()
        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان", MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub


#End Region

#Region " اکسل "

    Private Sub BtnImport_Click(sender As System.Object, e As System.EventArgs)
        Excel_File_Import.ShowDialog()
        Excel_File_Import.Dispose()
        ' Reloads the grid after the import dialog closes, so imported orders appear at once.
        Call select_all_dasturkar_koli(taskdate, profile_ID_Select)
    End Sub

    Private Sub select_all_dasturkar_koli(ByVal tarikh As String, ByVal profil As Integer)
        Dim dt As DataTable = New DataTable()
        Dim cn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Try

            ' Img_Vaziyat is added before Fill, so the procedure's columns are appended next to
            ' it. AllowDBNull lets rows without an image stay empty.
            Dim col_img As New DataColumn("Img_Vaziyat", GetType(Byte()))
            col_img.AllowDBNull = True
            dt.Columns.Add(col_img)


            cn.Open()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = cn
            cmd.CommandText = "select_all_dasturkar_SelectProfileID"
            cmd.Parameters.Add("@Tarikhe_Sodour", SqlDbType.NVarChar, 10).Value = tarikh
            cmd.Parameters.Add("@Profile_ID", SqlDbType.Int).Value = profil
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)

            da.Fill(dt)
            If cn.State = ConnectionState.Open Then cn.Close()


            For i = 0 To dt.Rows.Count - 1
                ' The cell text is compared with the number 2 through VB's implicit conversion.
                ' Each matching row gets its own byte array from a fresh stream.
                If dt.Rows(i)("Vaziyat").ToString() = 2 Then dt.Rows(i)("Img_Vaziyat") = Set_Image_Of_Edit().GetBuffer()
            Next


            GridDasturat.DataSource = dt

            Dim summaryRowItem As New Telerik.WinControls.UI.GridViewSummaryRowItem()
            ' Clearing first keeps repeated reloads from stacking duplicate count rows.
            GridDasturat.MasterTemplate.SummaryRowsTop.Clear()
            ' Counts the rows through the Img_Vaziyat column and shows the result as "تعداد : n"
            ' above the grid.
            summaryRowItem.Insert(0, New GridViewSummaryItem("Img_Vaziyat", "تعداد : {0} ", GridAggregateFunction.Count))

            GridDasturat.MasterTemplate.SummaryRowsTop.Insert(0, summaryRowItem)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes the accept resource image into a new stream in its original format. On failure it
    ''' shows a message and returns Nothing.
    ''' </summary>
    Function Set_Image_Of_Edit() As IO.MemoryStream
        Dim A As New IO.MemoryStream
        Dim pic1 As New PictureBox

        Try
            A = New IO.MemoryStream
            pic1 = New PictureBox
            pic1.BackgroundImage = My.Resources.accept
            pic1.BackgroundImage.Save(A, pic1.BackgroundImage.RawFormat)
            Return A


        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش لیست کارها", MsgBoxStyle.Information, "لیست کارها")
        End Try

    End Function

    Private Sub GridDasturat_RowFormatting(sender As Object, e As Telerik.WinControls.UI.RowFormattingEventArgs) Handles GridDasturat.RowFormatting

        ' Uses the same Vaziyat = 2 test as the image column. The Else branch resets the local
        ' fill settings because Telerik reuses row elements while scrolling, and without the reset
        ' the green color would carry over to other rows.
        If e.RowElement.RowInfo.Cells("Vaziyat").Value.ToString() = 2 Then
            e.RowElement.DrawFill = True
            e.RowElement.GradientStyle = Telerik.WinControls.GradientStyles.Solid
            e.RowElement.BackColor = Color.PaleGreen
        Else
            e.RowElement.ResetValue(Telerik.WinControls.VisualElement.BackColorProperty, Telerik.WinControls.ValueResetFlags.Local)
            e.RowElement.ResetValue(Telerik.WinControls.UI.LightVisualElement.GradientStyleProperty, Telerik.WinControls.ValueResetFlags.Local)
            e.RowElement.ResetValue(Telerik.WinControls.UI.LightVisualElement.DrawFillProperty, Telerik.WinControls.ValueResetFlags.Local)
        End If

    End Sub

#End Region


    Private Sub BtnShowAllPoint_Click(sender As System.Object, e As System.EventArgs) Handles BtnShowAllPoint.Click
        multiselection()
    End Sub

    ''' <summary>
    ''' Builds the where-clause from column 6 of each selected row and doubles any single quote. For
    ''' example, the codes A1 and B'2 give PM_code = 'A1' or PM_code = 'B''2'.
    ''' </summary>
    Private Sub multiselection()
        Dim cont As Integer = 0

        Dim str As String = ""
        For i As Integer = 0 To GridDasturat.Rows.Count - 1
            If GridDasturat.Rows(i).IsSelected = True Then
                cont += 1
                If str = "" Then
                    str += "PM_code = '" & GridDasturat.Rows(i).Cells(6).Value.ToString().Replace("'", "''") & "'"
                Else
                    str += " or PM_code = '" & GridDasturat.Rows(i).Cells(6).Value.ToString().Replace("'", "''") & "'"
                End If
            End If
        Next

        ' When no row is selected the string stays empty, and the map is left unchanged.
        If str <> "" Then
            Call Find_Location(str)
        End If

    End Sub

End Class
