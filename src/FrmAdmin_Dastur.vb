' Lists orders from a stored procedure for a date range entered on the form, and locates selected
' rows on an ArcGIS map. On load, today's Persian date fills both date boxes, then the grid is
' filled and the map document is loaded. Selecting rows and pressing BtnShowAllPoint builds a
' PM_code filter that Find_Location uses to select map features and zoom to them. A double-click
' opens a detail form for the current row, and the value of User decides which form opens. The
' grid's PM_Code column is what links it to the map features.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Localization
Imports System.Globalization

Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Geometry

Public Class FrmAdmin_Dastur
#Region "MyHeader"
    Private m_mapControl As IMapControl3 = Nothing
    Private PM_Code As String
    Public Enum Enum_user As Short
        بازرس = 1
        مدیر = 2
    End Enum
    ''' <summary>
    ''' Defaults to the مدیر branch of the double-click handler unless another value is assigned
    ''' before the grid is used.
    ''' </summary>
    Public User As Enum_user = Enum_user.مدیر
    Private Today_Date As String
    ''' <summary>
    ''' Shared by Create_Date so every date string is built from the same Persian calendar.
    ''' </summary>
    Dim objPersian As New PersianCalendar
#End Region

    Public Sub New()
        InitializeComponent()
        ' Wired here rather than with Handles, so the handler below carries no Handles clause.
        AddHandler GridDasturat.DoubleClick, AddressOf GridDasturat_DoubleClick
    End Sub

#Region "General"
    ''' <summary>
    ''' Builds year/month/day with zero-padded month and day, so month 7 becomes "07" and the result
    ''' always has a four-digit year and ten characters. BtnShow_Click relies on that length. If an
    ''' exception is caught, the function returns Nothing after the message.
    ''' </summary>
    Public Function Create_Date() As String
        Dim str_month, str_day, str_year As String
        Try
            str_year = objPersian.GetYear(Now.Date)
            str_month = objPersian.GetMonth(Now.Date)
            If str_month.ToString().Length < 2 Then
                str_month = "0" + str_month
            End If
            str_day = objPersian.GetDayOfMonth(Now.Date)
            If str_day.ToString().Length < 2 Then
                str_day = "0" + str_day
            End If
            Create_Date = str_year + "/" + str_month + "/" + str_day
        Catch ex As Exception
            [MsgBox](ex.Message)
        End Try
    End Function
    Private Sub FrmShow_ALL_Dasturat_1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before the grid is filled so its built-in texts come from PersianRGLP.
        Telerik.WinControls.Localization.LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()
        Today_Date = Create_Date()
        ' Both boxes must hold dates before Show_All_Dasturat runs, because the query reads its
        ' range from them.
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date

        Show_All_Dasturat()
        Load_Map_and_Show_Location()
    End Sub
    ''' <summary>
    ''' Sends every file in the Temp folder under the startup path to the recycle bin with all
    ''' dialogs shown. The loop sits inside one Try, so the first failure stops the remaining
    ''' deletions.
    ''' </summary>
    Private Sub Delete_Image_in_Temp()
        ' Specify folder path
        Dim dinfo As New IO.DirectoryInfo(Application.StartupPath & "\Temp\")

        Dim files() As IO.FileInfo = dinfo.GetFiles()

        Try
            For Each Myfile As IO.FileInfo In files
                My.Computer.FileSystem.DeleteFile(Myfile.FullName.ToString(), _
                Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, _
                Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
            Next
        Catch ex As Exception
            [MsgBox](ex.Message)
        End Try

    End Sub
    Private Sub Show_All_Dasturat()
        Dim Dtable As New DataTable
        Dim CMD As SqlClient.SqlCommand
        Dim Connect As SqlClient.SqlConnection
        Dim MyAdapter As SqlClient.SqlDataAdapter
        Connect = New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        CMD = New SqlClient.SqlCommand

        Try
            Connect.Open()
            CMD.CommandType = CommandType.StoredProcedure
            CMD.Connection = Connect
            ' The two parameters below are the start and end of the issue-date range, passed as
            ' text in the same format the boxes hold.
            CMD.CommandText = "StoredProcedure15"

            CMD.Parameters.Add("@Tarikhe_SodourEB", SqlDbType.NVarChar, 50).Value = MaskedTextBox1.Text
            CMD.Parameters.Add("@Tarikhe_SodourEN", SqlDbType.NVarChar, 50).Value = MaskedTextBox2.Text

            MyAdapter = New SqlClient.SqlDataAdapter(CMD)
            MyAdapter.Fill(Dtable)
            ' The grid's column names, such as PM_Code, Archive_ID and Dastour_ID, come from this
            ' result set, and the other handlers read cells by those names.
            GridDasturat.DataSource = Dtable

        Catch ex As Exception
            [MsgBox](ex.Message)
        Finally
            ' Runs whether or not the fill succeeded, so a failed query does not leave the
            ' connection open.
            If Connect.State = ConnectionState.Open Then
                Connect.Close()
            End If
        End Try

    End Sub

    Public Sub Load_Map_and_Show_Location()
        Try
            m_mapControl = CType(axMapControl1.Object, IMapControl3)

            ' The base folder is read from the VB registry settings with an empty default, and the
            ' fixed relative path to the .mxd file is appended to it.
            Dim PathMap As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(PathMap & "\Man1GIS-ok\Man1Project.mxd")
            m_mapControl.Extent = m_mapControl.FullExtent()

            'ArcGis_Menu
            ArcGis_Menu()
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            [MsgBox]("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub

    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar")
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleTextOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleTextOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleTextOnly)

        Dim toolbarMenu As IToolbarMenu = New ToolbarMenu

        toolbarMenu.CommandPool = Me.axToolbarControl1.CommandPool
        toolbarMenu.SetHook(Me.axMapControl1)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, _
        esriCommandStyles.esriCommandStyleIconOnly)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, _
        esriCommandStyles.esriCommandStyleIconOnly)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, _
        esriCommandStyles.esriCommandStyleIconOnly)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, _
        True, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, _
        False, esriCommandStyles.esriCommandStyleIconOnly)

    End Sub
    ''' <summary>
    ''' QueryTxt is used directly as the where clause on the first map layer only. If that layer is
    ''' not a feature layer, the method returns without a message.
    ''' </summary>
    Public Sub Find_Location(ByVal QueryTxt As String)
        Try
            Dim currentMap As IMap
            currentMap = axMapControl1.Map
            currentMap.ClearSelection()
            Dim grafik As IGraphicsContainer
            grafik = currentMap
            ' Removes graphics from the previous search before the new selection is drawn.
            grafik.DeleteAllElements()
            Dim myView As IActiveView
            myView = currentMap
            Dim myLayer As ILayer
            myLayer = currentMap.Layer(0)
            If Not TypeOf myLayer Is IFeatureLayer Then Exit Sub

            Dim myFeatureLayer As IFeatureLayer
            myFeatureLayer = CType(myLayer, IFeatureLayer)

            Dim mySelection As IFeatureSelection
            mySelection = CType(myFeatureLayer, IFeatureSelection)


            Dim myFilter As IQueryFilter
            myFilter = New QueryFilter

            myFilter.WhereClause = QueryTxt
            ' Refreshing the selection phase before and after SelectFeatures clears the old
            ' highlight and then draws the new one.
            myView.PartialRefresh(esriViewDrawPhase.esriViewGraphicSelection, Nothing, Nothing)
            ' esriSelectionResultNew replaces any earlier selection rather than adding to it.
            mySelection.SelectFeatures(myFilter, esriSelectionResultEnum.esriSelectionResultNew, False)
            myView.PartialRefresh(esriViewDrawPhase.esriViewGraphicSelection, Nothing, Nothing)



            Dim uid As IUID
            Dim Extent_command As ICommand
            uid = New UID
            ' The command is created, hooked to the map control and clicked in code, which zooms
            ' the map to the features just selected.
            Extent_command = New ESRI.ArcGIS.Controls.ControlsZoomToSelectedCommand()
            Extent_command.OnCreate(axMapControl1.Object)
            Extent_command.OnClick()

        Catch ex As Exception
            [MsgBox]("بروز مشکل در پیدا کردن مکان")
        End Try
    End Sub
#End Region
#Region "Button"

    Private Sub BtnShowAllPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowAllPoint.Click
        Dim txt As String
        txt = ""
        Dim i As Integer

        ' Joins selected rows with "or". With codes A1 and B'2 the result is PM_code = 'A1' or
        ' PM_code = 'B''2', because each single quote is doubled.
        For i = 0 To GridDasturat.Rows.Count - 1
            If GridDasturat.Rows(i).IsSelected Then
                If txt = "" Then
                    txt = txt & "PM_code = '" & GridDasturat.Rows(i).Cells("PM_Code").Value.ToString.Replace("'", "''") & "'"
                Else
                    txt = txt & " or PM_code = '" & GridDasturat.Rows(i).Cells("PM_Code").Value.ToString.Replace("'", "''") & "'"
                End If

            End If
        Next
        ' If no row is selected, the map is left unchanged.
        If txt <> "" Then
            Find_Location(txt)
        End If

    End Sub

    Private Sub GridDasturat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Ignores double-clicks that are not on a data row.
        If GridDasturat.CurrentRow Is Nothing OrElse GridDasturat.CurrentRow.Index < 0 Then Exit Sub
        ' The inspector checks the executed order in the field: the row hands the field-check
        ' window its order, the executor's record and activity. The manager sees its documents.
        If User = Enum_user.بازرس Then
            ' Empties Temp before the field-check form opens.
            Delete_Image_in_Temp()
            FrmAdminKontrolMeydani_info.Dastour_ID = GridDasturat.CurrentRow.Cells("Dastour_ID").Value
            FrmAdminKontrolMeydani_info.mojri_Archive_ID = GridDasturat.CurrentRow.Cells("Archive_ID").Value
            FrmAdminKontrolMeydani_info.This_Faaliyat_ID = GridDasturat.CurrentRow.Cells("Faaliyat_ID").Value
            FrmAdminKontrolMeydani_info.Tedade_Akse_Morede_niyaz = GridDasturat.CurrentRow.Cells("Tedade_Akse_Morede_niyaz").Value
            FrmAdminKontrolMeydani_info.Form_Title = GridDasturat.CurrentRow.Cells("Faaliyate_Title").Value.ToString
            FrmAdminKontrolMeydani_info.PM_Code = GridDasturat.CurrentRow.Cells("PM_Code").Value.ToString
            FrmAdminKontrolMeydani_info.ShowDialog()
            ' Disposing the default form instance after its modal run means the next double-click
            ' works with a new instance whose values are set again.
            FrmAdminKontrolMeydani_info.Dispose()
            Exit Sub
        End If
        ' The manager branch passes only the archive id and PM code.
        FrmShow_Selected_Archive_Info_bazres.Archive_ID = GridDasturat.CurrentRow.Cells("Archive_ID").Value.ToString
        FrmShow_Selected_Archive_Info_bazres.PM_Code = GridDasturat.CurrentRow.Cells("PM_Code").Value.ToString
        FrmShow_Selected_Archive_Info_bazres.ShowDialog()
        FrmShow_Selected_Archive_Info_bazres.Dispose()
    End Sub

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        ' Only the length is checked, matching the ten-character yyyy/mm/dd form produced by
        ' Create_Date. The content of the text is not validated.
        If MaskedTextBox1.Text.Length <> 10 Then
            [MsgBox]("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox1.Focus()
            Exit Sub
        End If
        If MaskedTextBox2.Text.Length <> 10 Then
            [MsgBox]("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox2.Focus()
            Exit Sub
        End If

        Show_All_Dasturat()
    End Sub
#End Region

End Class
