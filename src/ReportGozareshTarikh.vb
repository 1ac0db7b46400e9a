' Builds a date-range report for one selected activity. It reads SQL Server rows, pivots each
' activity's own field names into extra grid columns, and can print the grid with header and
' footer text. On load the form fills both date boxes with today's Persian date and binds the
' activity list. The Show button checks the dates, turns them into yyyymmdd strings and calls
' show_info. show_info first gets the bracketed column list from Create_Fields and then places it
' in the query twice. The region scope comes from shared values on MiveRa.FrmBazres. The print
' button fills slots on MyPrintDocument from the text boxes and opens a preview.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Localization

Public Class ReportGozareshTarikh
    ''' <summary>
    ''' Holds the yyyy/mm/dd string from Create_Date, used only to seed both date boxes at load.
    ''' </summary>
    Dim Today_Date As String
    ''' <summary>
    ''' Converts Now.Date into Persian-calendar year, month and day for Create_Date.
    ''' </summary>
    Dim objPersian As New Globalization.PersianCalendar()
    ''' <summary>
    ''' The grid is cleared first because show_info binds only when rows come back, so an empty or
    ''' failed query leaves an empty grid instead of the previous report.
    ''' </summary>
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        RadGridView2.Columns.Clear()
        RadGridView2.DataSource = ""
        ' Expects yyyy/mm/dd, ten characters; length is the only thing tested before the
        ' fixed-position slicing below.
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
        ' Drops the separators, for example "1402/05/09": Left 4 gives "1402", Left 7 then Right 2
        ' gives "05", Right 2 gives "09", so the result is "14020509". The query applies the same
        ' slicing to Tarikhe_Sodour, so fixed-width digit strings compare in date order.
        Dim Date1 As String = Strings.Left(MaskedTextBox1.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox1.Text, 7), 2) & Strings.Right(MaskedTextBox1.Text, 2)
        Dim Date2 As String = Strings.Left(MaskedTextBox2.Text, 4) & Strings.Right(Strings.Left(MaskedTextBox2.Text, 7), 2) & Strings.Right(MaskedTextBox2.Text, 2)
        show_info(Date1, Date2)
        RadGridView2.Font = New Font("B_Mitra", 5)
        ' ********************* ایجاد ستون های خودکار در گرید ه  *******************
        Dim col1 As New GridViewDecimalColumn("item1", "item1")
        ' The row-number column is inserted at index 0 after binding, which shifts every query
        ' column one place to the right.
        col1.HeaderText = "#"
        col1.Width = 50
        col1.ReadOnly = True
        RadGridView2.Columns.Insert(0, col1)
        Dim i As Integer = 0
        ' Numbers rows 1..n in the order they arrived, which is the query's ID_Sort order; with no
        ' bound rows the loop does not run.
        For i = 0 To RadGridView2.Rows.Count - 1
            RadGridView2.Rows(i).Cells("item1").Value = i + 1
        Next

        ' Index 0 is "#" and indices 1 to 11 are the eleven fixed query columns, so index 12
        ' onward are the pivoted field columns.
        For i = 0 To RadGridView2.Columns.Count - 1
            'set autosize for columns
            RadGridView2.Columns(i).BestFit()
            'center content
            RadGridView2.Columns(i).TextAlignment = ContentAlignment.MiddleCenter
            ' From index 2 on, each column loses 20 after BestFit; pivot columns lose another 18,
            ' so one that best-fits at 100 ends at 62.
            If i > 1 Then
                RadGridView2.Columns(i).Width = RadGridView2.Columns(i).Width - 20
            End If
            If i > 11 Then
                RadGridView2.Columns(i).Width = RadGridView2.Columns(i).Width - 18
            End If

        Next
        ' Safe to restore here because show_info catches its own exceptions and always returns.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs one text command whose select list and PIVOT list both come from Create_Fields for the
    ''' chosen activity, then binds the result to RadGridView2.
    ''' </summary>
    Private Sub show_info(ByVal date1 As String, ByVal date2 As String)
        Dim dt As New DataTable
        ' ***************** اتصال به بانک اطلاعاتی  ***************** 
        Dim Mycn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim MyCmd As New SqlClient.SqlCommand
        Try
            ' The activity id comes from the dropdown's ValueMember, Faaliyat_ID, bound in
            ' Show_Faaliyat_List.
            Dim Faaliyat_ID As Integer = CInt(DrpFaaliyat.SelectedValue)
            ' ***************** باز کردن  بانک اطلاعاتی  ***************** 
            Mycn.Open()
            MyCmd.CommandType = CommandType.Text
            MyCmd.Connection = Mycn
            ' Allows up to 300 seconds for the pivot query before it times out.
            MyCmd.CommandTimeout = 300
            ' Col_Field is a comma list like "[A], [B]" spliced both after the fixed columns and
            ' into FOR Field IN. When no fields come back, the command fails and the Catch below
            ' shows the server's message.
            Dim Col_Field As String = Create_Fields(Faaliyat_ID)
            ' "ALL Area" filters by the region (none for region 120). Any other title filters by the current
            ' Navahi_ID.
            If MiveRa.FrmBazres.Current_Navahi_title = "ALL Area" Then

                ' The inner query sq gathers one row per record field. PIVOT then takes MIN(Value)
                ' per Field, grouping on all other sq columns, so each record with its joined
                ' details becomes one row with one column per field. Records without a matching
                ' bazdar Code_Mane_Tbl entry still appear, with an empty Mane_Title. Region 120
                ' disables the Manategh_ID filter.
                MyCmd.CommandText = "SELECT Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع' ,  Tarikhe_Ejra_End as 'تاریخ پایان' ,  Saate_Ejra_End as 'ساعت پایان' ,  Zamane_sarf_Shode_be_Daghighe as 'مدت زمان اجرا' , Name_Peyman as 'نام مجری' , Mane_Title as 'مانع'," & Col_Field & " FROM (SELECT dbo.View_valueGridZaman.Value, dbo.View_valueGridZaman.Archive_ID, dbo.View_valueGridZaman.Field, dbo.View_valueGridZaman.Faaliyate_Title, dbo.View_valueGridZaman.PM_Code, dbo.View_valueGridZaman.Tarikhe_Sodour, dbo.View_valueGridZaman.Faaliyat_ID, dbo.View_valueGridZaman.Saate_Ejra_Start, dbo.View_valueGridZaman.Tarikhe_Ejra_Start, dbo.View_valueGridZaman.ID_Sort, dbo.View_valueGridZaman.Manategh_ID, dbo.View_valueGridZaman.Navahi_ID, dbo.View_valueGridZaman.Mantaghe_Title, dbo.View_valueGridZaman.Nahiye_Title, dbo.View_valueGridZaman.Tarikhe_Ejra_End, dbo.View_valueGridZaman.Saate_Ejra_End, dbo.View_valueGridZaman.Zamane_sarf_Shode_be_Daghighe, dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman , dbo.Archive_Tbl.Nazer, dbo.Archive_Tbl.TozihNazer ,dbo.View_valueGridZaman.NameNazer ,dbo.Code_Mane_Tbl.Mane_Title       FROM dbo.View_valueGridZaman INNER JOIN dbo.Archive_Tbl ON dbo.View_valueGridZaman.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID LEFT OUTER JOIN dbo.Code_Mane_Tbl ON (dbo.Archive_Tbl.Code_Mane_ID = dbo.Code_Mane_Tbl.Code_Mane_ID and dbo.Code_Mane_Tbl.Bazdar=1)   WHERE (left(View_valueGridZaman.Tarikhe_Sodour,4)+right(left(View_valueGridZaman.Tarikhe_Sodour,7),2)+right(View_valueGridZaman.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(View_valueGridZaman.Tarikhe_Sodour,4)+right(left(View_valueGridZaman.Tarikhe_Sodour,7),2)+right(View_valueGridZaman.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and View_valueGridZaman.Faaliyat_ID=@Faaliyat_ID and (@Mantaghe_ID = 120 or View_valueGridZaman.Manategh_ID=@Mantaghe_ID) ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & Col_Field & ")           ) as p   order by ID_Sort"
                MyCmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                MyCmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                MyCmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
                MyCmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = MiveRa.FrmBazres.Current_Manategh_ID
            Else

                ' Same query as the ALL Area branch, except rows are limited to the current
                ' Navahi_ID and not to a region.
                MyCmd.CommandText = "SELECT Faaliyate_Title as 'عنوان فعالیت' ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع' ,  Tarikhe_Ejra_End as 'تاریخ پایان' ,  Saate_Ejra_End as 'ساعت پایان' ,  Zamane_sarf_Shode_be_Daghighe as 'مدت زمان اجرا' , Name_Peyman as 'نام مجری' , Mane_Title as 'مانع'," & Col_Field & " FROM (SELECT dbo.View_valueGridZaman.Value, dbo.View_valueGridZaman.Archive_ID, dbo.View_valueGridZaman.Field, dbo.View_valueGridZaman.Faaliyate_Title, dbo.View_valueGridZaman.PM_Code, dbo.View_valueGridZaman.Tarikhe_Sodour, dbo.View_valueGridZaman.Faaliyat_ID, dbo.View_valueGridZaman.Saate_Ejra_Start, dbo.View_valueGridZaman.Tarikhe_Ejra_Start, dbo.View_valueGridZaman.ID_Sort, dbo.View_valueGridZaman.Manategh_ID, dbo.View_valueGridZaman.Navahi_ID, dbo.View_valueGridZaman.Mantaghe_Title, dbo.View_valueGridZaman.Nahiye_Title, dbo.View_valueGridZaman.Tarikhe_Ejra_End, dbo.View_valueGridZaman.Saate_Ejra_End, dbo.View_valueGridZaman.Zamane_sarf_Shode_be_Daghighe, dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS Name_Peyman , dbo.Archive_Tbl.Nazer, dbo.Archive_Tbl.TozihNazer ,dbo.View_valueGridZaman.NameNazer ,dbo.Code_Mane_Tbl.Mane_Title       FROM dbo.View_valueGridZaman INNER JOIN dbo.Archive_Tbl ON dbo.View_valueGridZaman.Archive_ID = dbo.Archive_Tbl.Archive_ID INNER JOIN dbo.Dastour_Tbl ON dbo.Archive_Tbl.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN dbo.Profile_Tbl ON dbo.Dastour_Tbl.Profile_ID = dbo.Profile_Tbl.Profile_ID INNER JOIN dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID LEFT OUTER JOIN dbo.Code_Mane_Tbl ON (dbo.Archive_Tbl.Code_Mane_ID = dbo.Code_Mane_Tbl.Code_Mane_ID and dbo.Code_Mane_Tbl.Bazdar=1)   WHERE (left(View_valueGridZaman.Tarikhe_Sodour,4)+right(left(View_valueGridZaman.Tarikhe_Sodour,7),2)+right(View_valueGridZaman.Tarikhe_Sodour,2))>=@Tarikhe_Sodour1 and (left(View_valueGridZaman.Tarikhe_Sodour,4)+right(left(View_valueGridZaman.Tarikhe_Sodour,7),2)+right(View_valueGridZaman.Tarikhe_Sodour,2))<=@Tarikhe_Sodour2 and View_valueGridZaman.Faaliyat_ID=@Faaliyat_ID and View_valueGridZaman.Navahi_ID=@Navahi_ID  ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & Col_Field & ")           ) as p   order by ID_Sort"

                MyCmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                MyCmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2

                MyCmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_ID
                MyCmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = MiveRa.FrmBazres.Current_Navahi_ID
            End If


            ' Fill opens no second connection here because Mycn is already open, and it leaves it
            ' open for the Finally block to close.
            Dim Da As New SqlClient.SqlDataAdapter(MyCmd)
            Da.Fill(dt)
            If dt.Rows.Count > 0 Then
                RadGridView2.DataSource = dt
            End If
        Catch ex As Exception
            ' Any failure, including a bad SQL text built from Col_Field, surfaces only as a
            ' message box, and the grid stays cleared.
            MsgBox(ex.Message)
        Finally
            ' ***************** بستن  بانک اطلاعاتی  ***************** 
            If Mycn.State = ConnectionState.Open Then Mycn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets the grid's localization provider before anything shows, then seeds both dates with
    ''' today so the default range covers a single day.
    ''' </summary>
    Private Sub ReportGozareshTarikh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Telerik.WinControls.Localization.LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()
        DrpFaaliyat.SelectedIndex = 0
        Today_Date = Create_Date()
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date

        ' Binds the activity list after the dates are set; BtnShow_Click reads
        ' DrpFaaliyat.SelectedValue from this binding.
        Show_Faaliyat_List()
    End Sub
    ''' <summary>
    ''' Pads month and day to two digits so the result is always ten characters and passes the
    ''' length checks in BtnShow_Click. For example, year 1402, month 5, day 9 gives "1402/05/09".
    ''' If an exception occurs, the message is shown and the function returns Nothing.
    ''' </summary>
    Public Function Create_Date() As String
        Try
            Dim value As String
            Dim Month As String
            Dim Day As String

            value = objPersian.GetYear(Now.Date) & "/"
            Month = objPersian.GetMonth(Now.Date)
            ' Month holds the number as a string, so length 1 means a single-digit month that
            ' needs a leading zero.
            If Month.ToString.Length < 2 Then
                value = value & "0" & Month & "/"
            Else
                value = value & Month & "/"
            End If
            Day = objPersian.GetDayOfMonth(Now.Date)
            ' The same padding rule as for the month: day 7 becomes "07".
            If Day.ToString.Length < 2 Then
                value = value & "0" & Day
            Else
                value = value & Day
            End If

            Return value
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Loads every activity through ClsFaaliyat_Tbl and binds it to the dropdown, showing titles
    ''' while exposing Faaliyat_ID as the value.
    ''' </summary>
    Private Sub Show_Faaliyat_List()
        ' ایجاد یک وهله از کلاس ماوراء داده ها
        Dim MyFaaliyat As New ClsFaaliyat_Tbl
        Dim Dt As New DataTable
        Try
            ' خواندن اطلاعات فعالیت ها
            Dt = MyFaaliyat.Fun_Faaliyat_Tbl_Select_ALL()
            ' نمایش اطلاعات در لیست کشویی
            DrpFaaliyat.DataSource = Dt
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the activity's field names as a bracketed, comma-separated list for the pivot in
    ''' show_info, or Nothing on error or when there are no rows.
    ''' </summary>
    Private Function Create_Fields(ByVal Faaliyat_id As Integer) As String
        Dim Dt As New DataTable
        Dim Mycn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection)
        Dim MyCmd As New SqlClient.SqlCommand
        Dim MyDa As New SqlClient.SqlDataAdapter
        Dim i As Integer
        Dim sname As String
        Try
            Mycn.Open()
            MyCmd.CommandType = CommandType.StoredProcedure
            MyCmd.Connection = Mycn

            MyCmd.CommandText = "StoredProcedure13"
            MyCmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            MyDa.SelectCommand = MyCmd
            ' The procedure executes once here and again inside Fill; only the result set from
            ' Fill is used.
            MyDa.SelectCommand.ExecuteNonQuery()
            MyDa.Fill(Dt)
            ' sname starts as Nothing, which VB treats as equal to "", so the first name has no
            ' leading comma. Rows A, B, C give "[A], [B], [C]"; the brackets let names with spaces
            ' or Persian text act as column identifiers.
            For i = 0 To Dt.Rows.Count - 1
                If sname = "" Then
                    sname = "[" & Dt.Rows(i)("Field").ToString & "]"
                Else
                    sname = sname & ", [" & Dt.Rows(i)("Field").ToString & "]"
                End If
            Next
            Return sname
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Mycn.State = ConnectionState.Open Then Mycn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Only when sender's type name matches GridHeaderCellElement is it cast. Its text is then
    ''' turned vertical with auto sizing, and all other cells keep default formatting.
    ''' </summary>
    Private Sub RadGridView2_ViewCellFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.CellFormattingEventArgs) Handles RadGridView2.ViewCellFormatting
        Dim text As String
        text = sender.ToString
        If text = "Telerik.WinControls.UI.GridHeaderCellElement" Then
            Dim headerCell As GridHeaderCellElement = sender
            If headerCell IsNot Nothing Then

                headerCell.TextOrientation = System.Windows.Forms.Orientation.Vertical
                headerCell.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.Auto
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies only to the printed output: header rows get wrapped text, height 70, centered text
    ''' and an AliceBlue fill, and summary rows get a white fill. Data rows are left as they are.
    ''' </summary>
    Private Sub RadGridView2_PrintCellFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.PrintCellFormattingEventArgs) Handles RadGridView2.PrintCellFormatting
        e.Column.AutoSizeMode = BestFitColumnMode.DisplayedCells
        If TypeOf e.Row Is GridViewTableHeaderRowInfo Then
            ' change fonts and backcolor of the header rows
            e.Column.WrapText = True
            e.Row.Height = 70
            e.PrintCell.TextAlignment = ContentAlignment.MiddleCenter
            e.PrintCell.DrawFill = True
            e.PrintCell.BackColor = Color.AliceBlue
        ElseIf TypeOf e.Row Is GridViewSummaryRowInfo Then
            ' change backcolor of the summary rows
            e.PrintCell.DrawFill = True
            e.PrintCell.BackColor = Color.White
            e.PrintCell.TextAlignment = ContentAlignment.MiddleCenter

        End If
    End Sub

    ''' <summary>
    ''' Prints the current grid contents as shown, so BtnShow_Click must have run first for the
    ''' printout to hold report data.
    ''' </summary>
    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        RadGridView2.PrintStyle.FitWidthMode = PrintFitWidthMode.FitPageWidth
        RadGridView2.PrintStyle.PrintHeaderOnEachPage = True
        ' Print fonts are set separately from the on-screen grid font set in BtnShow_Click.
        RadGridView2.PrintStyle.HeaderCellFont = New Font("Arial", 4, FontStyle.Bold)
        RadGridView2.PrintStyle.CellFont = New Font("B mitra", 5)
        Dim printDoc As New MyPrintDocument
        printDoc.HeaderHeight = 120
        printDoc.FooterHeight = 150
        ' Landscape together with FitPageWidth makes all pivot columns fit on one page width.
        printDoc.Landscape = True
        printDoc.AssociatedObject = RadGridView2
        ' The logo is read from 01.jpg next to the executable; if the file cannot be loaded,
        ' Image.FromFile throws here and no preview opens.
        printDoc.Logo = Image.FromFile(IO.Path.Combine(Application.StartupPath, "01.jpg"))
        printDoc.RightHeader = "[Logo]"

        ' Label5 is reused for every header and footer slot: each block sets its font and text,
        ' then reads Label5.Width into the matching Tool property. Each width must be read before
        ' the next block overwrites the label, and Label5 is left showing the last footer text.
        Label5.Font = New Font("B Mitra", 12, FontStyle.Bold)
        Label5.Text = "I-T0-FO- کد مدرک : 14"
        printDoc.LeftUpperText = Label5.Text
        printDoc.LeftUpperFont = New Font("B Mitra", 12, FontStyle.Bold)
        printDoc.ToolLeftUpperText = Label5.Width

        Label5.Font = New Font("B Mitra", 12)
        ' The header values come from text boxes on the form that are not part of the query; empty
        ' boxes print just the caption.
        Label5.Text = MaskedTextBox3.Text & " : تاریخ دستور / ابلاغ کار"
        printDoc.LeftMiddleText = Label5.Text
        printDoc.LeftMiddleFont = New Font("B Mitra", 12)
        printDoc.ToolLeftMiddleText = Label5.Width

        Label5.Font = New Font("B Mitra", 12)
        Label5.Text = RadTextBox3.Text & " : شماره دستور / ابلاغ کار"
        printDoc.LeftLowerText = Label5.Text
        printDoc.LeftLowerFont = New Font("B Mitra", 12)
        printDoc.ToolLeftLowerText = Label5.Width


        Label5.Font = New Font("B Mitra", 12, FontStyle.Bold)
        Label5.Text = "سازمان نمونه"
        printDoc.RightUpperText = Label5.Text
        printDoc.RightUpperFont = New Font("B Mitra", 12, FontStyle.Bold)
        printDoc.ToolRightUpperText = Label5.Width

        Label5.Font = New Font("B Mitra", 14, FontStyle.Bold)
        Label5.Text = "فرم گزارش کار نگهداری و تعمیرات فاضلاب"
        printDoc.MiddleUpperText = Label5.Text
        printDoc.MiddleUpperFont = New Font("B Mitra", 14, FontStyle.Bold)
        printDoc.ToolMiddleUpperText = Label5.Width

        Label5.Font = New Font("B Mitra", 12)
        Label5.Text = RadTextBox1.Text & " : شماره شیت نقشه GIS"
        printDoc.MiddleMiddleText = Label5.Text
        printDoc.MiddleMiddleFont = New Font("B Mitra", 12)
        printDoc.ToolMiddleMiddleText = Label5.Width


        Label5.Font = New Font("B Mitra", 12)
        Label5.Text = RadTextBox2.Text & " :کدنقشه GIS"
        printDoc.MiddleLowerText = Label5.Text
        printDoc.MiddleLowerFont = New Font("B Mitra", 12)
        printDoc.ToolMiddleLowerText = Label5.Width


        Label5.Font = New Font("B Mitra", 12)
        ' The footer slots combine a fixed Persian caption with the name typed into the matching
        ' text box, using the same measure-then-assign pattern as the header.
        Label5.Text = "مدیر بهره برداری : " & RadTextBox6.Text
        printDoc.FooterMiddleLowerText = Label5.Text
        printDoc.FooterMiddleLowerFont = New Font("B Mitra", 12)
        printDoc.ToolFooterMiddleLowerText = Label5.Width

        Label5.Font = New Font("B Mitra", 12)
        Label5.Text = "کارشناس پی ام: " & RadTextBox5.Text
        printDoc.FooterMiddleUpperText = Label5.Text
        printDoc.FooterMiddleUpperFont = New Font("B Mitra", 12)
        printDoc.ToolFooterMiddleUpperText = Label5.Width

        Label5.Font = New Font("B Mitra", 12)
        Label5.Text = "رئیس بهره برداری : " & RadTextBox7.Text
        printDoc.FooterRightLowerText = Label5.Text
        printDoc.FooterRightLowerFont = New Font("B Mitra", 12)
        printDoc.ToolFooterRightLowerText = Label5.Width


        Label5.Font = New Font("B Mitra", 12)
        Label5.Text = "نماینده پیمانکار : " & RadTextBox4.Text
        printDoc.FooterRightUpperText = Label5.Text
        printDoc.FooterRightUpperFont = New Font("B Mitra", 12)
        printDoc.ToolFooterRightUpperText = Label5.Width

        Label5.Font = New Font("B Mitra", 12)
        Label5.Text = "ناظر مقیم : " & RadTextBox8.Text
        printDoc.FooterLeftLowerText = Label5.Text
        printDoc.FooterLeftLowerFont = New Font("B Mitra", 12)
        printDoc.ToolFooterLeftLowerText = Label5.Width

        Label5.Font = New Font("B Mitra", 12)
        Label5.Text = "در صورت تاخیر علت آن ذکر گردد: " & RadTextBox9.Text
        printDoc.FooterLeftUpperText = Label5.Text
        printDoc.FooterLeftUpperFont = New Font("B Mitra", 12)
        printDoc.ToolFooterLeftUpperText = Label5.Width


        ' Margins are in the print document's units and leave room beside the 120-high header and
        ' 150-high footer set above.
        printDoc.Margins.Left = 50
        printDoc.Margins.Right = 50
        printDoc.Margins.Top = 20
        printDoc.Margins.Bottom = 20
        ' The preview dialog shows printDoc and lets the user print from there; this method itself
        ' sends nothing to a printer.
        Dim PrintPreview As New RadPrintPreviewDialog(printDoc)
        PrintPreview.ShowDialog()
    End Sub
End Class
