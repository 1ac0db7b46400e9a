' Reports, for one activity picked from a dropdown and a range of Persian-calendar dates, the
' archive records and their per-activity field values, shows them in a grid and marks the matching
' points on an ArcGIS map. On load the form fills both date boxes with today's date, binds the
' activity list and loads the map document and its toolbar. The Show button turns both dates into
' YYYYMMDD strings and calls show_info. show_info gets the activity's field names from
' Create_Fields and runs a pivot query. After a fill every row is selected, and multiselection
' turns the PM codes of the selected rows into a where clause that Find_Location selects and zooms
' to. Right-clicking a cell opens a context menu whose items open other forms for the clicked or
' selected rows, or export the grid to a file.
Imports telerik.WinControls.UI
Imports Telerik.WinControls.UI.Localization
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.ADF
Imports System.Data
Imports System.Data.SqlClient
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Controls
Imports System.Runtime.InteropServices
Imports telerik.WinControls.UI.Export
Public Class FrmGozareshCodeMane
    ''' <summary>
    ''' Holds the text from Create_Date and is used only to prefill both date boxes on load.
    ''' </summary>
    Dim Today_Date As String
    ''' <summary>
    ''' Used only by Create_Date to split the current date into Persian year, month and day.
    ''' </summary>
    Dim objPersian As New System.Globalization.PersianCalendar
    ''' <summary>
    ''' Set from the map control's Object in Load_Map_and_Show_Location, and stays Nothing if that
    ''' step fails before the cast.
    ''' </summary>
    Private m_mapControl As IMapControl3 = Nothing
    ''' <summary>
    ''' Set by RadGridView2_CellClick when a click lands on a data cell, and read by
    ''' RadGridView2_MouseUp to decide whether the context menu may open.
    ''' </summary>
    Dim click_check As Boolean = False
    ''' <summary>
    ''' The PM code (grid column 3) of the row last clicked, which ToolStripMenuItem01_Click passes
    ''' to the report form.
    ''' </summary>
    Dim PM_Code_Grid As String
    ''' <summary>
    ''' Written by Get_Vista_Tag and read right after each call in ToolStripMenuItem02_Click; an
    ''' empty value means the PM code has no tag row.
    ''' </summary>
    Dim Vista_Tag_id As String


    ''' <summary>
    ''' The grid localization provider is set before any grid is filled, and the map is loaded last,
    ''' after the activity list is bound.
    ''' </summary>
    Private Sub FrmGozareshCodeMane_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'ایجاد یک شی برای نگه داری زبان
        RadGridLocalizationProvider.CurrentProvider = New PersianRGLP()

        Today_Date = Create_Date()
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date
        DrpFaaliyat.SelectedIndex = 0
        Show_Faaliyat_List()
        Load_Map_and_Show_Location()
    End Sub

    ''' <summary>
    ''' Builds "YYYY/MM/DD" with the month and day padded to two digits, so the text is exactly the
    ''' 10 characters that BtnShow_Click requires. For example, month 7 and day 5 become "07" and
    ''' "05". If an exception is caught, the message is shown and the function returns Nothing.
    ''' </summary>
    Public Function Create_Date() As String
        Try

            ' The year is converted to text as is and is not padded.
            Dim Current_Y As String = objPersian.GetYear(Now.Date)
            Dim Current_M As String = objPersian.GetMonth(Now.Date)
            Dim Current_M_str As String
            If Current_M.ToString.Length < 2 Then
                Current_M_str = "0" & Current_M
            Else : Current_M_str = Current_M
            End If

            Dim Current_D As String = objPersian.GetDayOfMonth(Now.Date)
            Dim Current_D_str As String
            If Current_D.ToString.Length < 2 Then
                Current_D_str = "0" & Current_D
            Else : Current_D_str = Current_D
            End If

            Return Current_Y & "/" & Current_M_str & "/" & Current_D_str

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Binds the activity dropdown to every row from ClsFaaliyat_Tbl, so SelectedValue later yields
    ''' the Faaliyat_ID that show_info filters on.
    ''' </summary>
    Private Sub Show_Faaliyat_List()
        Dim Faaliyat_Class As New ClsFaaliyat_Tbl
        Dim dt As New DataTable
        Try
            dt = Faaliyat_Class.Fun_Faaliyat_Tbl_Select_ALL()

            DrpFaaliyat.DataSource = dt
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"   'this is what I see in the dropdown
            DrpFaaliyat.ValueMember = "Faaliyat_ID"     'this is what is contained in the SelectedValue field
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try

    End Sub

    ''' <summary>
    ''' Only the length of each date box is checked, not whether the digits form a real date; a
    ''' wrong length refocuses that box and stops before any query runs.
    ''' </summary>
    Private Sub BtnShow_Click(sender As System.Object, e As System.EventArgs) Handles BtnShow.Click
        Dim Page_Count As Integer = 0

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

        ' Turns "YYYY/MM/DD" into "YYYYMMDD": Left 4 gives YYYY, Left 7 gives "YYYY/MM" whose last
        ' 2 characters are MM, and Right 2 gives DD. The SQL applies the same rearrangement to
        ' Tarikhe_Sodour, so both sides are fixed-width digit strings whose text order matches
        ' date order.
        Dim date1 As String = Strings.Left(MaskedTextBox1.Text, 4) & (Strings.Right(Strings.Left(MaskedTextBox1.Text, 7), 2)) & Strings.Right(MaskedTextBox1.Text, 2)
        Dim date2 As String = Strings.Left(MaskedTextBox2.Text, 4) & (Strings.Right(Strings.Left(MaskedTextBox2.Text, 7), 2)) & Strings.Right(MaskedTextBox2.Text, 2)
        show_info(date1, date2)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs one of three pivot queries for the selected activity and the date range, binds the
    ''' result to RadGridView2 and updates the map and the count summary; any failure only shows a
    ''' message box, and the connection is closed in Finally.
    ''' </summary>
    Private Sub show_info(date1 As String, date2 As String)


        Dim dt = New DataTable
        Dim myconnection = New SqlConnection(ClsConnectionString.MyConnection())
        Dim Mycommand = New SqlCommand
        Try

            ' The value comes from ValueMember Faaliyat_ID and is converted implicitly to Integer.
            Dim Faaliyat_id As Integer = DrpFaaliyat.SelectedValue
            myconnection.Open()
            Mycommand.CommandType = CommandType.Text
            Mycommand.Connection = myconnection
            ' Allows the pivot query up to 300 seconds before the command times out.
            Mycommand.CommandTimeout = 300
            ' Query_Str is a comma-separated list of bracketed field names. It is pasted into both
            ' the SELECT list and the PIVOT IN list, so each field becomes a column after the nine
            ' fixed ones, headed by its own name.
            Dim Query_Str As String = Create_Fields(Faaliyat_id)
            ' The three branches differ only in the region filter: area, sub-area, or none when
            ' Current_Manategh_ID is 120.
            If Not FrmBazres.Current_Manategh_ID = 120 Then
                ' When the sub-area title is "ALL Area", rows are filtered by the whole area
                ' (Manategh_ID) instead of one Navahi_ID.
                If FrmBazres.Current_Navahi_title = "ALL Area" Then

                    ' The inner query joins each field/value row to its archive, order, profile
                    ' and person to get the executor's full name. PIVOT then turns the Field/Value
                    ' pairs into columns, grouped by every other column of sq. MIN(Value) keeps
                    ' one value when a group has more than one row for the same field.
                    Mycommand.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Mane_Title as 'مانع',Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع' , Name_Peyman as 'نام مجری' ," & Query_Str &
                       " FROM (SELECT dbo.View_ValueGridCodeMane.Mane_Title,dbo.View_ValueGridCodeMane.Value, dbo.View_ValueGridCodeMane.Archive_ID, dbo.View_ValueGridCodeMane.Field, dbo.View_ValueGridCodeMane.Faaliyate_Title, dbo.View_ValueGridCodeMane.PM_Code, dbo.View_ValueGridCodeMane.Tarikhe_Sodour, dbo.View_ValueGridCodeMane.Faaliyat_ID, dbo.View_ValueGridCodeMane.Saate_Ejra_Start, dbo.View_ValueGridCodeMane.Tarikhe_Ejra_Start, dbo.View_ValueGridCodeMane.ID_Sort, dbo.View_ValueGridCodeMane.Manategh_ID, dbo.View_ValueGridCodeMane.Navahi_ID, dbo.View_ValueGridCodeMane.Mantaghe_Title, dbo.View_ValueGridCodeMane.Nahiye_Title, dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman          FROM dbo.View_ValueGridCodeMane INNER JOIN dbo.Archive_Tbl ON dbo.View_ValueGridCodeMane.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN  dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID  WHERE (left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,4)+right(left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,7),2)+right(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,4)+right(left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,7),2)+right(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and dbo.View_ValueGridCodeMane.Faaliyat_ID=@Faaliyat_ID and dbo.View_ValueGridCodeMane.Manategh_ID = @Manategh_ID  ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & Query_Str & ")           ) as p   order by ID_Sort"
                    Mycommand.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                    Mycommand.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                    Mycommand.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id

                    Mycommand.Parameters.Add("@Manategh_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
                Else

                    Mycommand.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Mane_Title as 'مانع',Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع' , Name_Peyman as 'نام مجری' ," & Query_Str &
                       " FROM (SELECT dbo.View_ValueGridCodeMane.Mane_Title,dbo.View_ValueGridCodeMane.Value, dbo.View_ValueGridCodeMane.Archive_ID, dbo.View_ValueGridCodeMane.Field, dbo.View_ValueGridCodeMane.Faaliyate_Title, dbo.View_ValueGridCodeMane.PM_Code, dbo.View_ValueGridCodeMane.Tarikhe_Sodour, dbo.View_ValueGridCodeMane.Faaliyat_ID, dbo.View_ValueGridCodeMane.Saate_Ejra_Start, dbo.View_ValueGridCodeMane.Tarikhe_Ejra_Start, dbo.View_ValueGridCodeMane.ID_Sort, dbo.View_ValueGridCodeMane.Manategh_ID, dbo.View_ValueGridCodeMane.Navahi_ID, dbo.View_ValueGridCodeMane.Mantaghe_Title, dbo.View_ValueGridCodeMane.Nahiye_Title, dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman          FROM dbo.View_ValueGridCodeMane INNER JOIN dbo.Archive_Tbl ON dbo.View_ValueGridCodeMane.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN  dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID  WHERE (left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,4)+right(left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,7),2)+right(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,4)+right(left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,7),2)+right(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and dbo.View_ValueGridCodeMane.Faaliyat_ID=@Faaliyat_ID and dbo.View_ValueGridCodeMane.Navahi_ID=@Navahi_ID  ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & Query_Str & ")           ) as p   order by ID_Sort"
                    Mycommand.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                    Mycommand.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                    Mycommand.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id

                    Mycommand.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID
                End If
            Else
                ' No area or sub-area filter here; only the dates and the activity restrict the
                ' rows.
                Mycommand.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Mane_Title as 'مانع',Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع' , Name_Peyman as 'نام مجری' ," & Query_Str &
                   " FROM (SELECT dbo.View_ValueGridCodeMane.Mane_Title,dbo.View_ValueGridCodeMane.Value, dbo.View_ValueGridCodeMane.Archive_ID, dbo.View_ValueGridCodeMane.Field, dbo.View_ValueGridCodeMane.Faaliyate_Title, dbo.View_ValueGridCodeMane.PM_Code, dbo.View_ValueGridCodeMane.Tarikhe_Sodour, dbo.View_ValueGridCodeMane.Faaliyat_ID, dbo.View_ValueGridCodeMane.Saate_Ejra_Start, dbo.View_ValueGridCodeMane.Tarikhe_Ejra_Start, dbo.View_ValueGridCodeMane.ID_Sort, dbo.View_ValueGridCodeMane.Manategh_ID, dbo.View_ValueGridCodeMane.Navahi_ID, dbo.View_ValueGridCodeMane.Mantaghe_Title, dbo.View_ValueGridCodeMane.Nahiye_Title, dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman          FROM dbo.View_ValueGridCodeMane INNER JOIN dbo.Archive_Tbl ON dbo.View_ValueGridCodeMane.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN  dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID  WHERE (left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,4)+right(left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,7),2)+right(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,4)+right(left(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,7),2)+right(dbo.View_ValueGridCodeMane.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and dbo.View_ValueGridCodeMane.Faaliyat_ID=@Faaliyat_ID   ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & Query_Str & ")           ) as p   order by ID_Sort"
                Mycommand.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                Mycommand.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                Mycommand.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            End If

            ' The adapter uses the already open connection, so Fill leaves it open for the Finally
            ' block to close.
            Dim Adapter = New SqlDataAdapter(Mycommand)

            Adapter.Fill(dt)
            ' With no rows, the grid, the count and the map selection are cleared. Otherwise every
            ' row is selected so that multiselection marks all of them on the map.
            RadGridView2.DataSource = dt
            If dt.Rows.Count > 0 Then

                ' Selection is applied to grid rows rather than table rows, so multiselection,
                ' which reads IsSelected, sees every returned record.
                For i As Integer = 0 To RadGridView2.Rows.Count - 1
                    RadGridView2.Rows(i).IsSelected = True

                Next
                multiselection()
            Else
                CountSelection.Text = "0"
                axMapControl1.Map.ClearSelection()
                DirectCast(axMapControl1.Map, IGraphicsContainer).DeleteAllElements()
                DirectCast(axMapControl1.Map, IActiveView).Refresh()
            End If
            ' The top summary rows are cleared before a new count row is inserted, so repeated
            ' Show clicks do not stack summaries; the count is taken over the archive-code column.
            Dim result2 As GridViewSummaryRowItem = New GridViewSummaryRowItem()
            RadGridView2.MasterTemplate.SummaryRowsTop.Clear()
            result2.Insert(0, New GridViewSummaryItem("کد آرشیو", "تعداد : {0} ", GridAggregateFunction.Count))
            RadGridView2.MasterTemplate.SummaryRowsTop.Insert(0, result2)

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            ' Runs on success and on error, so the connection opened above is always closed when
            ' it was left open.
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Calls the StoredProcedure13 procedure for the activity and joins the "Field" column of its
    ''' rows into a bracketed, comma-separated list. For example, fields Depth and x]y become
    ''' "[Depth], [x]]y]". On error it shows the message and returns Nothing.
    ''' </summary>
    Private Function Create_Fields(ByVal Faaliyat_id As Integer) As String
        Dim dt = New DataTable
        Dim myconnection = New SqlConnection(ClsConnectionString.MyConnection())
        Dim Mycommand = New SqlCommand
        Dim Adapter = New SqlDataAdapter()
        Try

            myconnection.Open()
            Mycommand.CommandType = CommandType.StoredProcedure
            Mycommand.Connection = myconnection
            Mycommand.CommandText = "StoredProcedure13"
            Mycommand.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id

            Adapter.SelectCommand = Mycommand
            ' The procedure is executed here, and Fill runs it again; only the rows from Fill are
            ' used.
            Adapter.SelectCommand.ExecuteNonQuery()

            Adapter.Fill(dt)
            Dim Str As String
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Str starts as Nothing, which VB treats as equal to "", so the first row is
                ' written without a leading comma.
                If Str = "" Then
                    ' Closing brackets inside a name are doubled so that each field name stays a
                    ' single quoted SQL identifier within the pivot list.
                    Str = "[" & dt.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"
                Else
                    Str = Str & ", [" & dt.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"
                End If
            Next
            Return Str

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If
        End Try

    End Function

    Private Sub RadGridView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Loads the map document from a folder under the path stored in the PathMap setting, zooms to
    ''' its full extent, then builds the toolbar. Any failure shows one generic message.
    ''' </summary>
    Public Sub Load_Map_and_Show_Location()
        Try
            m_mapControl = DirectCast(axMapControl1.Object, IMapControl3)
            ' GetSetting reads the value the application stored under the app name "Vista_proj_1",
            ' section "MySettings", key "PathMap".
            Dim Path_Str As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(Path_Str & "\Man1GIS-ok\Man1Project.mxd")

            m_mapControl.Extent = m_mapControl.FullExtent
            ArcGis_Menu()
            ' Making the map control the toolbar's buddy lets the toolbar's navigation, identify,
            ' find and measure tools act on this map.
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try

    End Sub
    ''' <summary>
    ''' Adds the standard map navigation toolbar and the identify, find and measure tools. It also
    ''' builds a page-zoom context menu that shares the toolbar's command pool and is hooked to the
    ''' map control.
    ''' </summary>
    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar")
        ' The -1, -1 arguments take the default subtype and append at the end. True starts a new
        ' group, and the tool shows as text only.
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleTextOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand")
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool")
        Dim toolbarMenu As IToolbarMenu

        toolbarMenu = New ToolbarMenuClass()
        toolbarMenu.CommandPool = axToolbarControl1.CommandPool

        toolbarMenu.SetHook(axMapControl1)
        ' Add other items that will be included in the context menu.
        toolbarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconOnly)
        ' True starts a new group in the menu before the back/forward extent commands.
        toolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconOnly)
        toolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconOnly)
    End Sub
    ''' <summary>
    ''' Selects on the map's first layer the features that match the attribute where clause
    ''' QueryTxt, then zooms the map to that selection. Errors, including an invalid clause, show
    ''' one generic message.
    ''' </summary>
    Public Sub Find_Location(ByVal QueryTxt As String)
        Try
            Dim m_Map As IMap
            Dim pActiveView As IActiveView
            Dim pGraphicsContainer As IGraphicsContainer
            Dim pFeatureLayer As IFeatureLayer
            Dim pFeatureSelection As IFeatureSelection
            Dim pQueryFilter As IQueryFilter

            m_Map = axMapControl1.Map
            ' The previous selection and all graphics are cleared first, so only the new matches
            ' stay marked.
            m_Map.ClearSelection()
            pGraphicsContainer = m_Map
            pGraphicsContainer.DeleteAllElements()
            pActiveView = m_Map
            ' Only layer 0 is queried; if it is not a feature layer, the method returns with the
            ' map already cleared.
            If Not TypeOf m_Map.Layer(0) Is IFeatureLayer Then Exit Sub

            pFeatureLayer = m_Map.Layer(0)
            pFeatureSelection = pFeatureLayer
            pQueryFilter = New QueryFilterClass
            pQueryFilter.WhereClause = QueryTxt
            ' Redrawing the selection phase before and after SelectFeatures erases the old
            ' highlight and then draws the new one, without a full map refresh.
            pActiveView.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
            ' esriSelectionResultNew replaces any existing selection, and False selects every
            ' matching feature instead of one.
            pFeatureSelection.SelectFeatures(pQueryFilter, esriSelectionResultEnum.esriSelectionResultNew, False)
            pActiveView.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)

            Dim pCommand As ESRI.ArcGIS.SystemUI.ICommand
            Dim pUID As ESRI.ArcGIS.esriSystem.IUID

            pUID = New ESRI.ArcGIS.esriSystem.UID
            ' The zoom-to-selected command is created against the map control and run directly, as
            ' if its button had been clicked.
            pCommand = New ESRI.ArcGIS.Controls.ControlsZoomToSelectedCommandClass
            pCommand.OnCreate(axMapControl1.Object)
            pCommand.OnClick()


        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try

    End Sub

    ''' <summary>
    ''' Re-marks on the map whatever rows are currently selected in the grid.
    ''' </summary>
    Private Sub BtnShowAllPoint_Click(sender As System.Object, e As System.EventArgs) Handles BtnShowAllPoint.Click
        multiselection()
    End Sub

    ''' <summary>
    ''' Counts the selected grid rows and joins their PM codes (column 3, following the select
    ''' order) into an OR clause. For example, codes A1 and B'2 give "PM_code = 'A1' or PM_code =
    ''' 'B''2'". With no selection the count shows 0 and the map is left unchanged.
    ''' </summary>
    Private Sub multiselection()
        Dim total_select As Integer = 0
        Dim QueryTxt As String = ""
        For i As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(i).IsSelected = True Then
                total_select = total_select + 1
                If QueryTxt = "" Then
                    QueryTxt = QueryTxt & "PM_code = '" & RadGridView2.Rows(i).Cells(3).Value.ToString.Replace("'", "''") & "'"
                Else
                    QueryTxt = QueryTxt & " or PM_code = '" & RadGridView2.Rows(i).Cells(3).Value.ToString.Replace("'", "''") & "'"
                End If

            End If
        Next
        CountSelection.Text = total_select.ToString

        If Not QueryTxt = "" Then
            Find_Location(QueryTxt)
        End If

    End Sub

    ''' <summary>
    ''' Opens the detail form for the current row with its archive ID (column 0) and PM code (column
    ''' 3). Disposing the default instance after the dialog closes means the next double-click gets
    ''' a fresh form.
    ''' </summary>
    Private Sub RadGridView2_CellDoubleClick(sender As System.Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView2.CellDoubleClick
        If RadGridView2.SelectedRows.Count > 0 Then
            Me.Cursor = Cursors.WaitCursor
            FrmShow_Selected_Archive_Info_bazres.Archive_ID = RadGridView2.CurrentRow.Cells(0).Value.ToString
            FrmShow_Selected_Archive_Info_bazres.PM_Code = RadGridView2.CurrentRow.Cells(3).Value.ToString
            FrmShow_Selected_Archive_Info_bazres.ShowDialog()
            FrmShow_Selected_Archive_Info_bazres.Dispose()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' A click on a header or other non-data area gives a negative index and clears click_check, so
    ''' the context menu will not open for it.
    ''' </summary>
    Private Sub RadGridView2_CellClick(sender As System.Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView2.CellClick
        click_check = False
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            click_check = True

            PM_Code_Grid = RadGridView2.Rows(e.RowIndex).Cells(3).Value.ToString
        Else
            click_check = False
        End If
    End Sub

    ''' <summary>
    ''' The context menu opens at the cursor only for a right-button release after a click on a data
    ''' cell; any other release hides it.
    ''' </summary>
    Private Sub RadGridView2_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles RadGridView2.MouseUp
        If click_check = True Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ContextMenuStrip1.Show(System.Windows.Forms.Cursor.Position)
                ContextMenuStrip1.Visible = True
            Else
                ContextMenuStrip1.Hide()
                ContextMenuStrip1.Visible = False
            End If 'if button right
        Else
            ContextMenuStrip1.Hide()
            ContextMenuStrip1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Opens the report form with its first list option selected and the PM code kept from the last
    ''' cell click; the form is disposed after closing so its default instance is rebuilt next time.
    ''' </summary>
    Private Sub ToolStripMenuItem01_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem01.Click
        FrmGozaresh_1.RadDropDownList1.SelectedIndex = 0
        FrmGozaresh_1.TxtPMcode.Text = PM_Code_Grid
        FrmGozaresh_1.ShowDialog()
        FrmGozaresh_1.Dispose()
    End Sub

    ''' <summary>
    ''' Looks up the tag for one PM code and leaves it in Vista_Tag_id, or leaves Vista_Tag_id empty
    ''' when there is no row or the lookup fails.
    ''' </summary>
    Public Sub Get_Vista_Tag(ByVal PM_Code As String)
        Dim dt = New DataTable
        Dim myconnection = New SqlConnection(ClsConnectionString.MyConnection())
        Dim Mycommand = New SqlCommand
        Dim Adapter = New SqlDataAdapter()
        Vista_Tag_id = ""

        Try
            myconnection.Open()
            Mycommand.CommandType = CommandType.Text
            Mycommand.Connection = myconnection
            Mycommand.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"
            Mycommand.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            Adapter.SelectCommand = Mycommand
            Adapter.SelectCommand.ExecuteNonQuery()
            Adapter.Fill(dt)

            ' The connection is closed as soon as the rows are read. The Finally block checks the
            ' state again, so it does not close twice.
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If

            If dt.Rows.Count > 0 Then
                ' Only the first column of the first row is used when a PM code has several tag
                ' rows.
                Vista_Tag_id = dt.Rows(0).Item(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' For each selected grid row that has a tag, adds a row with the tag, PM code and archive ID
    ''' to the target form's grid, then shows that form.
    ''' </summary>
    Private Sub ToolStripMenuItem02_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem02.Click
        FrmDastourManhoolMap.Dastour_Dobare = 0
        ' These starting values are replaced before any row is added; each added row is built
        ' fresh from the grid.
        Dim strArray() As String = {"text1", "text2", "text3"}
        Dim dt1 As DataTable
        dt1 = New DataTable()

        For i As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(i).IsSelected = True Then
                Get_Vista_Tag(RadGridView2.Rows(i).Cells(3).Value.ToString)
                If Not Vista_Tag_id = "" Then
                    ' Values go in the order tag, PM code, archive ID.
                    strArray = New String() {Vista_Tag_id, RadGridView2.Rows(i).Cells(3).Value.ToString, RadGridView2.Rows(i).Cells(0).Value.ToString}
                    FrmDastourManhoolMap.GridViewAmaliyateManhool_Tbl.Rows.Add(DirectCast(strArray, Object()))
                Else
                    ' A row without a tag only produces this message; the loop goes on with the
                    ' remaining selected rows.
                    MsgBox("برای منهول مورد نظر تگی نصب نشده است", MsgBoxStyle.Critical, "یافت نشد")
                End If
            End If
        Next


        ' The dialog opens even if no row was added, and it is disposed afterwards so the default
        ' instance starts empty next time.
        FrmDastourManhoolMap.ShowDialog()
        FrmDastourManhoolMap.Dispose()
    End Sub

    ''' <summary>
    ''' Exports the grid, including its count summary and visual styling, as an ExcelML sheet, then
    ''' opens the file with the program Windows associates with it.
    ''' </summary>
    Private Sub ToolStripMenuItemExcelExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemExcelExport.Click
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "Excel (*.xls)|*.xls"

        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim exporter As New ExportToExcelML(RadGridView2)
            exporter.SheetName = "Vista_Export"
            exporter.SummariesExportOption = SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(dlg.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            System.Diagnostics.Process.Start(dlg.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Excel export, writing a PDF with summaries and visual styling.
    ''' </summary>
    Private Sub ToolStripMenuItemPdfExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemPdfExport.Click
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "PDF (*.pdf)|*.pdf"

        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim exporter As New ExportToPDF(RadGridView2)

            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(dlg.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            System.Diagnostics.Process.Start(dlg.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Writes the grid and its summaries as comma-separated text; no visual settings apply to this
    ''' format.
    ''' </summary>
    Private Sub ToolStripMenuItemCSVExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemCSVExport.Click
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "CSV (*.csv)|*.csv"

        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim exporter As New ExportToCSV(RadGridView2)
            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.RunExport(dlg.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            System.Diagnostics.Process.Start(dlg.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Writes an HTML file with summaries; unlike the other exports, the file is not opened
    ''' afterwards.
    ''' </summary>
    Private Sub ToolStripMenuItemHTMLExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemHTMLExport.Click
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "HTML (*.Html)|*.html"

        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToHTML(RadGridView2)
            exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exporter.RunExport(dlg.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
        End If
    End Sub

End Class
