' Shows a pivoted report of archive records for one chosen activity within a range of
' Persian-calendar issue dates, and lets the user locate, inspect, approve, reject or export the
' listed rows. On load the form sets the grid localization, fills both date boxes with today's
' Persian date, binds the activity list and loads a map document into the ArcGIS map control.
' BtnShow_Click turns the two masked dates into eight-character keys and hands them to show_info.
' show_info asks Create_Fields for the activity's field names, builds a PIVOT query that turns
' each field into its own column, and binds the result to RadGridView2. Grid cell 0 holds the
' archive id and cell 2 the PM code, and the map selection, detail dialog, context menu, tag
' lookup and approval updates all read those two cells; the approval handlers reload the grid
' through show_info afterwards.
Imports System.Data
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Display
Imports System.IO
Imports Telerik.WinControls
Imports Telerik.WinControls.UI.Export
Imports Telerik.WinControls.UI.Localization

Public Class FrmGozareshParakandegi_Zaman
    ''' <summary>
    ''' Set once in the Load handler and used only to seed both date boxes.
    ''' </summary>
    Dim Today_Date As String
    ''' <summary>
    ''' Converts the system clock's Gregorian date into Persian year, month and day for Create_Date.
    ''' </summary>
    Dim objPersian As New System.Globalization.PersianCalendar
    ''' <summary>
    ''' Interface view of axMapControl1, assigned in Load_Map_and_Show_Location; it stays Nothing if
    ''' that method throws before the cast.
    ''' </summary>
    Dim m_mapControl As IMapControl3 = Nothing
    ''' <summary>
    ''' The date boxes are filled before the activity list and map are loaded. The map is loaded
    ''' last, and it catches its own errors, so a map failure does not stop the other steps.
    ''' </summary>
    Private Sub FrmGozareshParakandegi_Zaman_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' CurrentProvider is a shared static setting, so every RadGridView created after this
        ' point uses the Persian provider, not only this form's grid.
        Localization.LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP

        DrpFaaliyat.SelectedIndex = 0
        Today_Date = Create_Date()
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date
        Show_Faaliyat_List()
        Load_Map_and_Show_Location()
    End Sub

    ''' <summary>
    ''' Builds today's Persian date as year/month/day text with two-digit month and day. With a
    ''' four-digit year the result is ten characters, which is the length BtnShow_Click requires and
    ''' the shape its Left/Right slicing expects. On an exception it shows the message and returns
    ''' Nothing.
    ''' </summary>
    Public Function Create_Date() As String
        Dim Malah_month, Malah_year, Malah_day As String
        Try

            ' GetYear returns an Integer, and it is converted to text when assigned to the String
            ' variable.
            Malah_year = objPersian.GetYear(Date.Now.Date)

            Malah_month = objPersian.GetMonth(Date.Now.Date)
            ' Zero-padding keeps the date text sortable as a string, so month 7 becomes "07" while
            ' month 11 stays "11".
            If (Malah_month.ToString.Length < 2) Then
                Malah_month = "0" & Malah_month
            End If
            Malah_day = objPersian.GetDayOfMonth(Date.Now.Date)
            If (Malah_day.ToString.Length < 2) Then
                Malah_day = "0" & Malah_day
            End If

            Return (Malah_year & "/" & Malah_month & "/" & Malah_day)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Binds the full activity table to DrpFaaliyat. The ValueMember is Faaliyat_ID, and show_info
    ''' reads it back through SelectedValue, so these column names must match what
    ''' Fun_Faaliyat_Tbl_Select_ALL returns.
    ''' </summary>
    Private Sub Show_Faaliyat_List()
        Dim cls As New ClsFaaliyat_Tbl
        Dim DT As New DataTable
        Try
            DT = cls.Fun_Faaliyat_Tbl_Select_ALL()
            DrpFaaliyat.DataSource = DT
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub

    ''' <summary>
    ''' Checks both date boxes, converts them to slash-free keys and runs the report under a wait
    ''' cursor.
    ''' </summary>
    Private Sub BtnShow_Click(sender As System.Object, e As System.EventArgs) Handles BtnShow.Click
        Dim Count_of_DGV2 As Integer = 0

        ' Only the length is checked. Ten characters is the year/month/day shape that the slicing
        ' below depends on.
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

        Dim Date1, Date2 As String
        ' Takes characters 1–4, 6–7 and 9–10 and drops both slashes, so text shaped "AAAA/BB/CC"
        ' becomes "AAAABBCC". Because every part is zero-padded, comparing these keys as strings
        ' gives the same order as comparing the dates.
        Date1 = Strings.Left(MaskedTextBox1.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox1.Text, 7), 2) & Strings.Right(MaskedTextBox1.Text, 2)
        Date2 = Strings.Left(MaskedTextBox2.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox2.Text, 7), 2) & Strings.Right(MaskedTextBox2.Text, 2)


        ' show_info catches its own exceptions, so the cursor is always reset on the next line.
        show_info(Date1, Date2)

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs the pivot report for the selected activity between two eight-character date keys. The
    ''' area filter depends on the current inspector context held in FrmBazres. The result and a top
    ''' summary row are bound to RadGridView2. On any error it shows the exception text, and the
    ''' connection is closed in Finally.
    ''' </summary>
    Private Sub show_info(ByVal date1 As String, ByVal date2 As String)
        Dim DT As New DataTable
        Dim Cnn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlCommand
        Try
            ' SelectedValue is the Faaliyat_ID bound in Show_Faaliyat_List, converted implicitly
            ' to Integer.
            Dim Faaliyat_ID As Integer = DrpFaaliyat.SelectedValue
            Cnn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Cnn
            ' The timeout is 5 * 60 = 300 seconds, because the pivot over the joined view can run
            ' long.
            Cmd.CommandTimeout = 5 * 60

            ' The same list is used twice, once as selected columns and once as the PIVOT IN list,
            ' so both always match. If the activity has no fields, the text is not valid SQL, the
            ' execute throws, and the catch below shows the message.
            Dim All_Fields As String = Create_Fields(Faaliyat_ID)

            ' There are three branches. Any other Manategh_ID with the title "ALL Area" filters by
            ' region. Any other Manategh_ID with a different title filters by the current
            ' Navahi_ID. When Current_Manategh_ID is 120, no area filter is applied at all.
            If FrmBazres.Current_Manategh_ID <> 120 Then
                If (FrmBazres.Current_Navahi_title = "ALL Area") Then
                    ' The inner query joins the view to Archive_Tbl, Dastour_Tbl, Profile_Tbl and
                    ' Personal_Tbl to get the executor's full name and the supervisor columns.
                    ' WHERE rebuilds Tarikhe_Sodour into the same eight-character key as
                    ' date1/date2 and compares the keys as strings. PIVOT MIN(Value) FOR Field
                    ' turns each field row into a column, and MIN picks one value when an archive
                    ' has several for a field. The quoted aliases become grid header texts.
                    Cmd.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' " _
                         & ",PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه'" _
                         & ",Nahiye_Title as 'ناحیه'" _
                          & ",Tarikhe_Sodour as 'تاریخ' , " _
                          & " Saate_Ejra_Start as 'ساعت شروع' , " _
                          & " Tarikhe_Ejra_End as 'تاریخ پایان' , " _
                          & " Saate_Ejra_End as 'ساعت پایان' , " _
                          & " Zamane_sarf_Shode_be_Daghighe as 'مدت زمان اجرا' , Name_Peyman as 'نام مجری',Nazer as 'نظر ناظر',TozihNazer as 'توضیحات ناظر',NameNazer as 'نام ناظر'," _
                          & All_Fields & " FROM (SELECT     dbo.View_valueGridZaman.Value, dbo.View_valueGridZaman.Archive_ID, dbo.View_valueGridZaman.Field,dbo.View_valueGridZaman.Faaliyate_Title, dbo.View_valueGridZaman.PM_Code, " _
                            & "dbo.View_valueGridZaman.Tarikhe_Sodour, dbo.View_valueGridZaman.Faaliyat_ID, dbo.View_valueGridZaman.Saate_Ejra_Start, dbo.View_valueGridZaman.Tarikhe_Ejra_Start, " _
                            & "dbo.View_valueGridZaman.ID_Sort, " _
                            & "dbo.View_valueGridZaman.Manategh_ID, dbo.View_valueGridZaman.Navahi_ID, dbo.View_valueGridZaman.Mantaghe_Title, dbo.View_valueGridZaman.Nahiye_Title, " _
                            & "dbo.View_valueGridZaman.Tarikhe_Ejra_End, dbo.View_valueGridZaman.Saate_Ejra_End, dbo.View_valueGridZaman.Zamane_sarf_Shode_be_Daghighe, " _
                            & "dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman,dbo.Archive_Tbl.Nazer, dbo.Archive_Tbl.TozihNazer,dbo.View_valueGridZaman.NameNazer" _
                            & " FROM dbo.View_valueGridZaman INNER JOIN" _
                            & " dbo.Archive_Tbl ON dbo.View_valueGridZaman.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN" _
                             & " dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN" _
                            & " dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN" _
                            & " dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID " _
                            & " WHERE  (left(View_valueGridZaman.Tarikhe_Sodour,4)+right(left(View_valueGridZaman.Tarikhe_Sodour,7),2)+right(View_valueGridZaman.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(View_valueGridZaman.Tarikhe_Sodour,4)+right(left(View_valueGridZaman.Tarikhe_Sodour,7),2)+right(View_valueGridZaman.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and View_valueGridZaman.Faaliyat_ID=@Faaliyat_ID  and View_valueGridZaman.Mantaghe_ID = @Mantaghe_ID  ) as sq " _
                          & "     PIVOT ( " _
                          & "       MIN(Value) " _
                          & "       FOR Field IN (" _
                          & All_Fields _
                          & ") " _
                          & "          ) as p " _
                          & "  order by ID_Sort"
                    ' The dates are sent as NVarChar so that the comparison with the rebuilt keys
                    ' is a string comparison, which matches the zero-padded layout.
                    Cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                    Cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                    Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
                    Cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID

                Else
                    ' This query is the same as the region branch except that it filters on
                    ' Navahi_ID instead of the region id.
                    Cmd.CommandText = "SELECT Archive_id as 'کد آرشیو' ,Faaliyate_Title as 'عنوان فعالیت' " _
                         & ",PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه'" _
                         & ",Nahiye_Title as 'ناحیه'" _
                          & ",Tarikhe_Sodour as 'تاریخ' , " _
                          & " Saate_Ejra_Start as 'ساعت شروع' , " _
                          & " Tarikhe_Ejra_End as 'تاریخ پایان' , " _
                          & " Saate_Ejra_End as 'ساعت پایان' , " _
                          & " Zamane_sarf_Shode_be_Daghighe as 'مدت زمان اجرا' , Name_Peyman as 'نام مجری',Nazer as 'نظر ناظر',TozihNazer as 'توضیحات ناظر',NameNazer as 'نام ناظر'," _
                          & All_Fields & " FROM (SELECT     dbo.View_valueGridZaman.Value, dbo.View_valueGridZaman.Archive_ID, dbo.View_valueGridZaman.Field,dbo.View_valueGridZaman.Faaliyate_Title, dbo.View_valueGridZaman.PM_Code, " _
                            & "dbo.View_valueGridZaman.Tarikhe_Sodour, dbo.View_valueGridZaman.Faaliyat_ID, dbo.View_valueGridZaman.Saate_Ejra_Start, dbo.View_valueGridZaman.Tarikhe_Ejra_Start, " _
                            & "dbo.View_valueGridZaman.ID_Sort, " _
                            & "dbo.View_valueGridZaman.Manategh_ID, dbo.View_valueGridZaman.Navahi_ID, dbo.View_valueGridZaman.Mantaghe_Title, dbo.View_valueGridZaman.Nahiye_Title, " _
                            & "dbo.View_valueGridZaman.Tarikhe_Ejra_End, dbo.View_valueGridZaman.Saate_Ejra_End, dbo.View_valueGridZaman.Zamane_sarf_Shode_be_Daghighe, " _
                            & "dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman,dbo.Archive_Tbl.Nazer, dbo.Archive_Tbl.TozihNazer,dbo.View_valueGridZaman.NameNazer" _
                            & " FROM dbo.View_valueGridZaman INNER JOIN" _
                            & " dbo.Archive_Tbl ON dbo.View_valueGridZaman.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN" _
                               & " dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN" _
                            & " dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN" _
                            & " dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID " _
                            & " WHERE  (left(View_valueGridZaman.Tarikhe_Sodour,4)+right(left(View_valueGridZaman.Tarikhe_Sodour,7),2)+right(View_valueGridZaman.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(View_valueGridZaman.Tarikhe_Sodour,4)+right(left(View_valueGridZaman.Tarikhe_Sodour,7),2)+right(View_valueGridZaman.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and View_valueGridZaman.Faaliyat_ID=@Faaliyat_ID and View_valueGridZaman.Navahi_ID=@Navahi_ID  ) as sq " _
                          & "     PIVOT ( " _
                          & "       MIN(Value) " _
                          & "       FOR Field IN (" _
                          & All_Fields _
                          & ") " _
                          & "          ) as p " _
                          & "  order by ID_Sort"
                    Cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                    Cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                    Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
                    Cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID
                End If
            Else
                ' This query has no area filter, so it returns every region and subregion for the
                ' activity and date range.
                Cmd.CommandText = "SELECT Archive_id as 'کد آرشیو',Faaliyate_Title as 'عنوان فعالیت'  " _
                          & ",PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه'" _
                          & ",Nahiye_Title as 'ناحیه'" _
                          & ",Tarikhe_Sodour as 'تاریخ' , " _
                          & " Saate_Ejra_Start as 'ساعت شروع' , " _
                          & " Tarikhe_Ejra_End as 'تاریخ پایان' , " _
                          & " Saate_Ejra_End as 'ساعت پایان' , " _
                          & " Zamane_sarf_Shode_be_Daghighe as 'مدت زمان اجرا' , Name_Peyman as 'نام مجری',Nazer as 'نظر ناظر',TozihNazer as 'توضیحات ناظر',NameNazer as 'نام ناظر'," _
                          & All_Fields & " FROM (SELECT     dbo.View_valueGridZaman.Value, dbo.View_valueGridZaman.Archive_ID, dbo.View_valueGridZaman.Field,dbo.View_valueGridZaman.Faaliyate_Title, dbo.View_valueGridZaman.PM_Code, " _
                            & "dbo.View_valueGridZaman.Tarikhe_Sodour, dbo.View_valueGridZaman.Faaliyat_ID, dbo.View_valueGridZaman.Saate_Ejra_Start, dbo.View_valueGridZaman.Tarikhe_Ejra_Start, " _
                            & "dbo.View_valueGridZaman.ID_Sort, " _
                            & "dbo.View_valueGridZaman.Manategh_ID, dbo.View_valueGridZaman.Navahi_ID, dbo.View_valueGridZaman.Mantaghe_Title, dbo.View_valueGridZaman.Nahiye_Title, " _
                            & "dbo.View_valueGridZaman.Tarikhe_Ejra_End, dbo.View_valueGridZaman.Saate_Ejra_End, dbo.View_valueGridZaman.Zamane_sarf_Shode_be_Daghighe, " _
                            & "dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman,dbo.Archive_Tbl.Nazer, dbo.Archive_Tbl.TozihNazer,dbo.View_valueGridZaman.NameNazer" _
                            & " FROM dbo.View_valueGridZaman INNER JOIN" _
                             & " dbo.Archive_Tbl ON dbo.View_valueGridZaman.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN" _
                             & " dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN" _
                            & " dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN" _
                            & " dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID " _
                            & " WHERE  (left(View_valueGridZaman.Tarikhe_Sodour,4)+right(left(View_valueGridZaman.Tarikhe_Sodour,7),2)+right(View_valueGridZaman.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(View_valueGridZaman.Tarikhe_Sodour,4)+right(left(View_valueGridZaman.Tarikhe_Sodour,7),2)+right(View_valueGridZaman.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and View_valueGridZaman.Faaliyat_ID=@Faaliyat_ID ) as sq " _
                          & "     PIVOT ( " _
                          & "       MIN(Value) " _
                          & "       FOR Field IN (" _
                          & All_Fields _
                          & ") " _
                          & "          ) as p " _
                          & "  order by ID_Sort"
                Cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                Cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID

            End If
            ' The connection is already open, so Fill uses it and leaves it open. The Finally
            ' block closes it.
            Dim da As New SqlDataAdapter(Cmd)
            da.Fill(DT)
            ' With no rows the grid is bound to the empty result and shows none.
            RadGridView2.DataSource = DT


            ' The summary row counts the archive code column and averages the duration column.
            ' Each summary names its column by the exact alias used in the query text, so changing
            ' an alias there silently detaches the summary. The old summary rows are cleared first
            ' so repeated reports do not stack them.
            Dim summaryItem As New GridViewSummaryRowItem
            RadGridView2.MasterTemplate.SummaryRowsTop.Clear()
            summaryItem.Insert(0, New GridViewSummaryItem("کد آرشیو", "تعداد : {0} ", GridAggregateFunction.Count))
            summaryItem.Insert(1, New GridViewSummaryItem("مدت زمان اجرا", "متوسط زمان : {0} ", GridAggregateFunction.Avg))
            RadGridView2.MasterTemplate.SummaryRowsTop.Insert(0, summaryItem)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' This runs after both success and failure, so the connection opened at the start of
            ' the method is not left open.
            If Cnn.State = ConnectionState.Open Then
                Cnn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Runs the stored procedure for the activity and joins its "Field" values into a
    ''' bracket-quoted, comma-separated list. Each "]" is doubled so a name stays a single
    ''' identifier, so rows "A" and "B]x" give "[A], [B]]x]". With no rows it returns Nothing; on
    ''' error it shows the message and also returns Nothing.
    ''' </summary>
    Private Function Create_Fields(Faaliyat_id As Integer) As String
        Dim Fields As String
        Dim DT As New DataTable
        Dim Cnn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlCommand
        Dim DA As New SqlDataAdapter
        Try
            Cnn.Open()
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Connection = Cnn
            Cmd.CommandText = "StoredProcedure13"
            Cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            DA.SelectCommand = Cmd
            DA.SelectCommand.ExecuteNonQuery()
            DA.Fill(DT)
            For i As Integer = 0 To DT.Rows.Count - 1
                ' Fields starts as Nothing, and VB's = treats Nothing as equal to an empty string,
                ' so the first row takes this branch and gets no leading comma.
                If Fields = "" Then
                    Fields = "[" & DT.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"
                Else
                    Fields = Fields & ", [" & DT.Rows(i).Item("Field").ToString.Replace("]", "]]") & "]"
                End If

            Next
            Return Fields
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Cnn.State = ConnectionState.Open Then
                Cnn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Reads the map folder from the per-user setting PathMap and opens the fixed project document
    ''' under it. It then zooms to the full extent and builds the toolbar. Any failure shows one
    ''' generic message, and the steps after the failing one are skipped.
    ''' </summary>
    Sub Load_Map_and_Show_Location()
        Try

            ' The ActiveX wrapper's Object property is cast to IMapControl3 to reach LoadMxFile
            ' and the extent properties.
            m_mapControl = CType(axMapControl1.Object, IMapControl3)
            Dim path As String
            path = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(path & "\Man1GIS-ok\Man1Project.mxd")
            m_mapControl.Extent = m_mapControl.FullExtent
            ArcGis_Menu()
            ' Binding the toolbar to the map control lets the tools added in ArcGis_Menu act on
            ' this map.
            axToolbarControl1.SetBuddyControl(axMapControl1)

        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub

    ''' <summary>
    ''' Adds the stock navigation toolbar plus identify, find and measure tools. The True
    ''' begin-group flag puts a separator before identify. It also builds a page-zoom ToolbarMenu
    ''' that shares the toolbar's command pool and is hooked to the map control.
    ''' </summary>
    Private Sub ArcGis_Menu()

        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar", -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool", -1, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)

        Dim pToolbarMenu As IToolbarMenu
        pToolbarMenu = New ToolbarMenu
        pToolbarMenu.CommandPool = axToolbarControl1.CommandPool
        pToolbarMenu.SetHook(axMapControl1)

        pToolbarMenu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)
        ' Begin-group True starts a new group, with a separator, before the two extent-history
        ' commands.
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, esriCommandStyles.esriCommandStyleIconAndText)
        pToolbarMenu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, esriCommandStyles.esriCommandStyleIconAndText)

    End Sub

    ''' <summary>
    ''' Selects features on the map's first layer that match an attribute where clause and zooms to
    ''' them. Existing selection and graphics are cleared first. If layer 0 is not a feature layer,
    ''' the method returns without doing anything. An invalid clause or an empty map ends in the
    ''' generic error message.
    ''' </summary>
    Sub Find_Location(QueryTxt As String)
        Try

            Dim pMap As IMap = axMapControl1.Map
            pMap.ClearSelection()
            Dim pGraphicContainer As IGraphicsContainer = pMap
            pGraphicContainer.DeleteAllElements()
            Dim pActiveView As IActiveView = pMap

            If TypeOf pMap.Layer(0) Is IFeatureLayer = False Then
                Exit Sub

            Else
                Dim pFL As IFeatureLayer = pMap.Layer(0)
                Dim pFS As IFeatureSelection = pFL
                Dim pQueryFilter As IQueryFilter = New QueryFilter
                pQueryFilter.WhereClause = QueryTxt
                ' The geography phase is redrawn before selecting, and the selection phase after,
                ' so old highlights disappear and the new ones are drawn.
                pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeography, Nothing, Nothing)
                pFS.SelectFeatures(pQueryFilter, esriSelectionResultEnum.esriSelectionResultNew, False)
                pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
                Dim pUid As UID = New UIDClass
                Dim pCommand As ICommand = New ControlsZoomToSelectedCommand
                ' OnCreate hooks the command to this map control; without it OnClick would not
                ' know which map to zoom.
                pCommand.OnCreate(axMapControl1.Object)
                pCommand.OnClick()
            End If
        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try

    End Sub

    Private Sub BtnShowAllPoint_Click(sender As System.Object, e As System.EventArgs) Handles BtnShowAllPoint.Click
        multiselection()
    End Sub
    ''' <summary>
    ''' Builds an OR clause from the PM code cell of each selected row and shows the number of
    ''' selected rows. Single quotes are doubled, so codes P1 and O'K give "PM_code = 'P1' or
    ''' PM_code = 'O''K'". With no selection, the count shows 0 and the map keeps its previous
    ''' selection.
    ''' </summary>
    Private Sub multiselection()

        Dim Count As Integer = 0
        Dim Query As String = ""
        For i As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(i).IsSelected = True Then
                Count = Count + 1
                If Query = "" Then
                    Query = Query & "PM_code = '" & RadGridView2.Rows(i).Cells(2).Value.ToString.Replace("'", "''") & "'"
                Else
                    Query = Query & " or PM_code = '" & RadGridView2.Rows(i).Cells(2).Value.ToString.Replace("'", "''") & "'"
                End If


            End If
        Next
        CountSelection.Text = Count.ToString
        If Query <> "" Then
            Find_Location(Query)
        End If


    End Sub

    ''' <summary>
    ''' Reads CurrentRow rather than the clicked e.RowIndex, and passes the archive id and PM code
    ''' to the detail form's default instance. Disposing after the modal dialog makes the next
    ''' access create a fresh default instance.
    ''' </summary>
    Private Sub RadGridView2_CellDoubleClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView2.CellDoubleClick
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
    ''' These are set by CellClick and read by MouseUp, which decides whether to show the menu, and
    ''' by ToolStripMenuItem01, which uses the PM code.
    ''' </summary>
    Dim click_check As Boolean = False
    Dim PM_Code_Grid As String
    Private Sub RadGridView2_CellClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView2.CellClick
        click_check = False
        ' Header and other non-data cells have negative indexes, so only a click on a data cell
        ' arms the context menu and records its PM code.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            click_check = True
            PM_Code_Grid = RadGridView2.Rows(e.RowIndex).Cells(2).Value.ToString
        Else
            click_check = False
        End If
    End Sub

    ''' <summary>
    ''' The menu opens at the cursor only for a right-button release that follows a data-cell click.
    ''' Any other release hides it.
    ''' </summary>
    Private Sub RadGridView2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles RadGridView2.MouseUp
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

    ''' <summary>
    ''' Opens the report form preset to its first option and the PM code of the last clicked data
    ''' cell. The form is disposed after closing, so the next opening starts from a new default
    ''' instance.
    ''' </summary>
    Private Sub ToolStripMenuItem01_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem01.Click
        FrmGozaresh_1.RadDropDownList1.SelectedIndex = 0
        FrmGozaresh_1.TxtPMcode.Text = PM_Code_Grid
        FrmGozaresh_1.ShowDialog()
        FrmGozaresh_1.Dispose()
    End Sub
    ''' <summary>
    ''' This is the output of Get_Vista_Tag; callers read it right after the call.
    ''' </summary>
    Dim Vista_Tag_id As String
    ''' <summary>
    ''' Looks up the Vista tag for a PM code and stores the first matching row's value in
    ''' Vista_Tag_id. The field is reset first, so it stays "" when there is no match or when an
    ''' error occurs (the message is shown).
    ''' </summary>
    Public Sub Get_Vista_Tag(ByVal PM_Code As String)
        Dim DT As New DataTable
        Dim Cnn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlCommand
        Dim DA As New SqlDataAdapter
        Vista_Tag_id = ""


        Try

            Cnn.Open()
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Cnn
            Cmd.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"
            Cmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            DA.SelectCommand = Cmd
            DA.SelectCommand.ExecuteNonQuery()
            DA.Fill(DT)

            If Cnn.State = ConnectionState.Open Then
                Cnn.Close()
            End If
            If DT.Rows.Count > 0 Then
                Vista_Tag_id = DT.Rows(0)(0)
            End If
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Cnn.State = ConnectionState.Open Then
                Cnn.Close()
            End If

        End Try

    End Sub
    ''' <summary>
    ''' For each selected row it looks up the tag. Rows that have a tag are added to the map-order
    ''' form's grid as tag, PM code, archive id; rows without one produce a message each and are
    ''' skipped. The form is then shown modally and disposed, so those added rows do not carry into
    ''' the next opening.
    ''' </summary>
    Private Sub ToolStripMenuItem02_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem02.Click
        FrmDastourManhoolMap.Dastour_Dobare = 0
        Dim row As String()
        Dim GS_Dastour As DataTable
        row = New String(2) {"text1", "text2", "text3"}
        GS_Dastour = New DataTable
        For i As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(i).IsSelected = True Then
                Get_Vista_Tag(RadGridView2.Rows(i).Cells(2).Value.ToString)
                If Vista_Tag_id <> "" Then
                    row = New String(2) {Vista_Tag_id, RadGridView2.Rows(i).Cells(2).Value.ToString, RadGridView2.Rows(i).Cells(0).Value.ToString}
                    FrmDastourManhoolMap.GridViewAmaliyateManhool_Tbl.Rows.Add(row)
                Else
                    MsgBox("برای منهول مورد نظر تگی نصب نشده است", MsgBoxStyle.Critical, "یافت نشد")
                End If

            End If
        Next
        FrmDastourManhoolMap.ShowDialog()
        FrmDastourManhoolMap.Dispose()
    End Sub

    ''' <summary>
    ''' Exports the grid, including summaries and visual styling, in ExcelML format under the .xls
    ''' filter, then opens the file with its associated application.
    ''' </summary>
    Private Sub ToolStripMenuItemExcelExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemExcelExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "Excel (*.xls)|*.xls"
        ' The empty branch means a cancelled dialog exports nothing.
        If dialog.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
        Else
            Dim exporter As New ExportToExcelML(RadGridView2)
            exporter.SheetName = "Vista_Export"
            exporter.SummariesExportOption = SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(dialog.FileName)

            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(dialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Works like the Excel export but writes a PDF of the grid.
    ''' </summary>
    Private Sub ToolStripMenuItemPdfExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemPdfExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "PDF (*.pdf)|*.pdf"
        If dialog.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
        Else
            Dim exporter As New ExportToPDF(RadGridView2)
            exporter.SummariesExportOption = SummariesOption.ExportAll
            exporter.ExportVisualSettings = True
            exporter.RunExport(dialog.FileName)

            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(dialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Writes the grid and its summaries as CSV without visual settings, then opens the file.
    ''' </summary>
    Private Sub ToolStripMenuItemCSVExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemCSVExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "CSV (*.csv)|*.csv"
        If dialog.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
        Else
            Dim exporter As New ExportToCSV(RadGridView2)
            exporter.SummariesExportOption = SummariesOption.ExportAll
            exporter.RunExport(dialog.FileName)

            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(dialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Writes the grid and its summaries as HTML. This export does not open the file afterwards.
    ''' </summary>
    Private Sub ToolStripMenuItemHTMLExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemHTMLExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "HTML (*.Html)|*.html"
        If dialog.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
        Else
            Dim exporter As New ExportToHTML(RadGridView2)
            exporter.SummariesExportOption = SummariesOption.ExportAll
            exporter.RunExport(dialog.FileName)

            MsgBox("گزارش با موفقیت تهیه شد")
        End If

    End Sub

    ''' <summary>
    ''' Marks each selected row as approved: it writes the fixed approval text to Nazer, clears
    ''' TozihNazer and records the current user's Personal_ID. Each row is updated on its own
    ''' connection and committed separately, with no catch, so an error part-way leaves the earlier
    ''' rows updated and ends the handler.
    ''' </summary>
    Private Sub TayidNazerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TayidNazerToolStripMenuItem.Click
        Dim DT As New DataTable
        Dim Cnn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlCommand
        Dim DA As New SqlDataAdapter

        Cnn.Open()
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Cnn
        Cnn.Close()
        Me.Cursor = Cursors.WaitCursor
        For I As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(I).IsSelected = True Then

                Dim Archive_id As Guid
                ' Cell 0 holds the Archive_id value and must parse as a Guid to match the
                ' uniqueidentifier parameter.
                Archive_id = New Guid(RadGridView2.Rows(I).Cells(0).Value.ToString)

                Dim Cnn_grid As New SqlConnection(ClsConnectionString.MyConnection)
                Dim Cmd_grid As New SqlCommand
                Cmd_grid = New SqlCommand

                Cnn_grid.Open()
                Cmd_grid.CommandType = CommandType.Text
                Cmd_grid.Connection = Cnn_grid

                Cmd_grid.CommandText = "UPDATE Archive_Tbl SET Nazer=N'تایید ناظر',TozihNazer = N'',PersonalIDNazer=@PersonalIDNazer WHERE Archive_ID=@Archive_ID"
                Cmd_grid.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_id
                Cmd_grid.Parameters.Add("@PersonalIDNazer", SqlDbType.BigInt).Value = FrmBazres.Current_Personal_ID

                Cmd_grid.ExecuteNonQuery()

                If Cnn_grid.State = ConnectionState.Open Then
                    Cnn_grid.Close()
                End If
            End If
        Next
        ' The grid is unbound before reloading so the updated supervisor columns are read fresh by
        ' show_info.
        RadGridView2.DataSource = ""

        Dim Date1, Date2 As String
        ' This is the same slash-dropping conversion as BtnShow_Click, but it is applied without
        ' the length check.
        Date1 = Strings.Left(MaskedTextBox1.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox1.Text, 7), 2) & Strings.Right(MaskedTextBox1.Text, 2)
        Date2 = Strings.Left(MaskedTextBox2.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox2.Text, 7), 2) & Strings.Right(MaskedTextBox2.Text, 2)
        show_info(Date1, Date2)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Marks each selected row as not approved, together with a reason the user must type. An empty
    ''' or cancelled input box skips all updates, but the grid is still reloaded. As in the approval
    ''' handler, rows are committed one at a time.
    ''' </summary>
    Private Sub AdamTayidNazerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AdamTayidNazerToolStripMenuItem.Click
        Dim DT As New DataTable
        Dim Cnn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim Cmd As New SqlCommand
        Dim DA As New SqlDataAdapter

        Cnn.Open()
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = Cnn
        Cnn.Close()

        Dim Tozih As String = InputBox("علت عدم تایید خود را وارد نمایید", "عدم تایید")
        If Tozih = "" Then
            MsgBox("باید علت عدم تایید را وارد نمایید", MsgBoxStyle.Critical, "اشکال")
        Else
            Me.Cursor = Cursors.WaitCursor
            For I As Integer = 0 To RadGridView2.Rows.Count - 1
                If RadGridView2.Rows(I).IsSelected = True Then

                    Dim Archive_id As Guid
                    Archive_id = New Guid(RadGridView2.Rows(I).Cells(0).Value.ToString)

                    Dim Cnn_grid As New SqlConnection(ClsConnectionString.MyConnection)
                    Dim Cmd_grid As New SqlCommand
                    Cmd_grid = New SqlCommand

                    Cnn_grid.Open()
                    Cmd_grid.CommandType = CommandType.Text
                    Cmd_grid.Connection = Cnn_grid

                    Cmd_grid.CommandText = "UPDATE Archive_Tbl SET Nazer=N'عدم تایید ناظر',TozihNazer=@TozihNazer,PersonalIDNazer=@PersonalIDNazer WHERE Archive_ID=@Archive_ID"
                    Cmd_grid.Parameters.Add("@Archive_ID", SqlDbType.UniqueIdentifier).Value = Archive_id
                    Cmd_grid.Parameters.Add("@PersonalIDNazer", SqlDbType.BigInt).Value = FrmBazres.Current_Personal_ID
                    ' The parameter size is 255, so a longer reason is cut to 255 characters when
                    ' it is sent.
                    Cmd_grid.Parameters.Add("@TozihNazer", SqlDbType.NVarChar, 255).Value = Tozih

                    Cmd_grid.ExecuteNonQuery()

                    If Cnn_grid.State = ConnectionState.Open Then
                        Cnn_grid.Close()
                    End If
                End If
            Next
        End If

        ' This runs whether or not any update was made, so the grid always reflects the current
        ' date boxes afterwards.
        RadGridView2.DataSource = ""
        Dim Date1, Date2 As String
        Date1 = Strings.Left(MaskedTextBox1.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox1.Text, 7), 2) & Strings.Right(MaskedTextBox1.Text, 2)
        Date2 = Strings.Left(MaskedTextBox2.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox2.Text, 7), 2) & Strings.Right(MaskedTextBox2.Text, 2)
        show_info(Date1, Date2)

        Me.Cursor = Cursors.Default
    End Sub
End Class
