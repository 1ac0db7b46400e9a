' Builds a report form that lists work-order records for one chosen activity between two
' Persian-calendar dates, then prints them with a custom header and footer. On load it sets the
' grid's Persian localization, fills both date boxes with today's date from Create_Date, and binds
' the activity list. BtnShow_Click checks and compacts the two dates, and show_info queries the
' database into RadGridView2. The click handler then adds a row-number column and a duration
' column taken from RadTextBox10. RadButton1_Click copies the text boxes into a MyPrintDocument
' whose preview prints the grid, while PrintCellFormatting styles the header and summary rows.
Imports Telerik.WinControls
Imports Telerik.WinControls.Localization
Imports Telerik.WinControls.UI.Localization
Imports Telerik.WinControls.UI.Export
Imports Telerik.WinControls.UI
Imports System.Windows.Forms

Public Class ReportDastourKar
    ''' <summary>
    ''' Today's Persian date in the yyyy/mm/dd form that Create_Date returns; it is set once on load
    ''' and only seeds the two range boxes.
    ''' </summary>
    Dim Today_Date As String
    ''' <summary>
    ''' Used by Create_Date to split the current date into Persian year, month and day.
    ''' </summary>
    Dim objPersian As New System.Globalization.PersianCalendar
    Private Sub ReportDastourKar_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Set before any grid content is built, so RadGridView2's built-in text comes from
        ' PersianRGLP.
        LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP
        DrpFaaliyat.SelectedIndex = 0
        Today_Date = Create_Date()
        ' Both boxes start on the same day, so a first click on BtnShow covers just today.
        MaskedTextBox1.Text = Today_Date
        MaskedTextBox2.Text = Today_Date
        Show_Faaliyat_List()
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        ' Clearing columns and data first means an empty or failed query leaves an empty grid
        ' rather than the previous result, and it resets the column count tested below.
        RadGridView2.Columns.Clear()
        RadGridView2.DataSource = ""

        Dim i As Integer = 0
        ' Only the length is checked: each box must hold exactly ten characters, the yyyy/mm/dd
        ' shape the slicing below relies on.
        If (Not (MaskedTextBox1.Text.Length = 10)) Then
            MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox1.Focus()
            Exit Sub
        ElseIf (Not (MaskedTextBox2.Text.Length = 10)) Then
            MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
            MaskedTextBox2.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Drops the separators. For text AAAA/BB/CC, Left 4 gives AAAA, the last two of the first
        ' seven give BB, and the last two give CC, so Date1 is AAAABBCC. Zero-padded yyyymmdd
        ' strings sort in date order as plain text, which the query comparison depends on.
        Dim Date1 As String = Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 4) + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 7), 2) + Microsoft.VisualBasic.Right(MaskedTextBox1.Text, 2)
        Dim Date2 As String = Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 4) + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 7), 2) + Microsoft.VisualBasic.Right(MaskedTextBox2.Text, 2)

        show_info(Date1, Date2)

        RadGridView2.Font = New System.Drawing.Font("B_Mitra", 10)

        Dim GridViewDecimalColumn1 As New Telerik.WinControls.UI.GridViewDecimalColumn("item1", "item1")
        GridViewDecimalColumn1.HeaderText = "#"
        GridViewDecimalColumn1.Width = 50
        GridViewDecimalColumn1.ReadOnly = True

        Dim GridViewDecimalColumn2 As New Telerik.WinControls.UI.GridViewTextBoxColumn("item2", "item2")
        GridViewDecimalColumn2.HeaderText = "مدت زمان فعالیت"
        GridViewDecimalColumn2.Width = 60
        GridViewDecimalColumn2.ReadOnly = True
        ' The query returns eight columns, so Count reaches 8 only when show_info bound rows.
        ' Inserting at 8 appends the duration column at the end, and inserting at 0 afterwards
        ' shifts everything right so the row number comes first. With no rows both inserts are
        ' skipped and the loop below has nothing to fill.
        If RadGridView2.Columns.Count >= 8 Then
            RadGridView2.Columns.Insert(8, GridViewDecimalColumn2)

            RadGridView2.Columns.Insert(0, GridViewDecimalColumn1)
        End If

        ' Row numbers start at 1, and every row gets the same duration text from RadTextBox10 as
        ' it reads at click time.
        For i = 0 To RadGridView2.Rows.Count - 1
            RadGridView2.Rows(i).Cells("item1").Value = i + 1
            RadGridView2.Rows(i).Cells("item2").Value = RadTextBox10.Text
        Next

        ' Runs after the two added columns exist, so they are sized and centered too.
        For i = 0 To RadGridView2.Columns.Count - 1
            RadGridView2.Columns(i).BestFit()
            RadGridView2.Columns(i).TextAlignment = ContentAlignment.MiddleCenter
        Next

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs the report query for the yyyymmdd bounds and the activity chosen in DrpFaaliyat, and
    ''' binds the result to RadGridView2 only when it has rows. Errors, including CInt failing on a
    ''' non-numeric SelectedValue, are shown in a message box and leave the grid as BtnShow_Click
    ''' cleared it.
    ''' </summary>
    Private Sub show_info(ByVal date1 As String, ByVal date2 As String)
        Dim dt As New System.Data.DataTable
        Dim mycn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
        Dim cmd As New SqlClient.SqlCommand

        Try
            Dim Faaliyat_id As Integer = CInt(DrpFaaliyat.SelectedValue)

            mycn.Open()

            cmd.CommandType = CommandType.Text
            cmd.Connection = mycn

            ' Allows the query up to 300 seconds before SqlClient stops waiting.
            cmd.CommandTimeout = 300

            ' "ALL Area" limits rows to the region (none for region 120). Any other value limits rows to
            ' FrmBazres.Current_Navahi_ID.
            If My.Forms.FrmBazres.Current_Navahi_title = "ALL Area" Then

                ' The WHERE clause rebuilds each Tarikhe_Sodour into yyyymmdd with the same
                ' slicing as BtnShow_Click, so both bounds are inclusive text comparisons. Both
                ' date columns in the result show Tarikhe_Sodour, and rows come back in ID_Sort
                ' order.
                cmd.CommandText = "SELECT Faaliyat_Tbl.Faaliyate_Title as 'شرح دستور', dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS 'نام مجری', Dastour_Tbl.PM_Code AS 'کد PM', Dastour_Tbl.Tarikhe_Sodour AS 'تاریخ شروع', Dastour_Tbl.Tarikhe_Sodour AS 'تاریخ پایان', dbo.Sherkat_Tbl.Sherkat_Title  as 'عنوان شرکت', dbo.Mantaghe_Tbl.Mantaghe_Title as 'منطقه', dbo.Nahiye_Tbl.Nahiye_Title as 'ناحیه' FROM            dbo.Nahiye_Tbl INNER JOIN  dbo.Vista_Tag_Tbl INNER JOIN  dbo.Profile_Tbl INNER JOIN   dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID INNER JOIN  dbo.Gajet_Tbl INNER JOIN  dbo.Dastour_Tbl ON dbo.Gajet_Tbl.Gajet_ID = dbo.Dastour_Tbl.Gajet_ID INNER JOIN   dbo.Faaliyat_Tbl ON dbo.Dastour_Tbl.Faaliyat_ID = dbo.Faaliyat_Tbl.Faaliyat_ID ON dbo.Profile_Tbl.Profile_ID = dbo.Dastour_Tbl.Profile_ID INNER JOIN dbo.Sherkat_Tbl ON dbo.Profile_Tbl.Sherkat_ID = dbo.Sherkat_Tbl.Sherkat_ID ON dbo.Vista_Tag_Tbl.PM_Code = dbo.Dastour_Tbl.PM_Code INNER JOIN  dbo.Mantaghe_Tbl ON dbo.Vista_Tag_Tbl.Manategh_ID = dbo.Mantaghe_Tbl.Mantaghe_ID ON dbo.Nahiye_Tbl.Nahiye_ID = dbo.Vista_Tag_Tbl.Navahi_ID WHERE        (left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) >= @Tarikhe_Sodour1 and left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) <= @Tarikhe_Sodour2 and  Dastour_Tbl.Faaliyat_ID=@Faaliyat_ID and (@Mantaghe_ID = 120 or Vista_Tag_Tbl.Manategh_ID = @Mantaghe_ID)) order by Dastour_Tbl.ID_Sort"

                cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
                cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = My.Forms.FrmBazres.Current_Manategh_ID

            Else
                ' Uses the same joins, columns and date test as the other branch, with the region
                ' test replaced by Navahi_ID = @Navahi_ID.
                cmd.CommandText = "SELECT Faaliyat_Tbl.Faaliyate_Title as 'شرح دستور', dbo.Personal_Tbl.Fname + ' ' + dbo.Personal_Tbl.Lname AS 'نام مجری', Dastour_Tbl.PM_Code AS 'کد PM', Dastour_Tbl.Tarikhe_Sodour AS 'تاریخ شروع', Dastour_Tbl.Tarikhe_Sodour AS 'تاریخ پایان', dbo.Sherkat_Tbl.Sherkat_Title  as 'عنوان شرکت', dbo.Mantaghe_Tbl.Mantaghe_Title as 'منطقه', dbo.Nahiye_Tbl.Nahiye_Title as 'ناحیه' FROM         dbo.Nahiye_Tbl INNER JOIN  dbo.Vista_Tag_Tbl INNER JOIN  dbo.Profile_Tbl INNER JOIN   dbo.Personal_Tbl ON dbo.Profile_Tbl.Personal_ID = dbo.Personal_Tbl.Personal_ID INNER JOIN  dbo.Gajet_Tbl INNER JOIN  dbo.Dastour_Tbl ON dbo.Gajet_Tbl.Gajet_ID = dbo.Dastour_Tbl.Gajet_ID INNER JOIN   dbo.Faaliyat_Tbl ON dbo.Dastour_Tbl.Faaliyat_ID = dbo.Faaliyat_Tbl.Faaliyat_ID ON dbo.Profile_Tbl.Profile_ID = dbo.Dastour_Tbl.Profile_ID INNER JOIN dbo.Sherkat_Tbl ON dbo.Profile_Tbl.Sherkat_ID = dbo.Sherkat_Tbl.Sherkat_ID ON dbo.Vista_Tag_Tbl.PM_Code = dbo.Dastour_Tbl.PM_Code INNER JOIN  dbo.Mantaghe_Tbl ON dbo.Vista_Tag_Tbl.Manategh_ID = dbo.Mantaghe_Tbl.Mantaghe_ID ON dbo.Nahiye_Tbl.Nahiye_ID = dbo.Vista_Tag_Tbl.Navahi_ID WHERE        Navahi_ID = @Navahi_ID and (left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) >= @Tarikhe_Sodour1 and left(Dastour_Tbl.Tarikhe_Sodour,4)+right(left(Dastour_Tbl.Tarikhe_Sodour,7),2)+right(Dastour_Tbl.Tarikhe_Sodour,2) <= @Tarikhe_Sodour2 and  Dastour_Tbl.Faaliyat_ID=@Faaliyat_ID) order by Dastour_Tbl.ID_Sort"

                cmd.Parameters.Add("@Tarikhe_Sodour1", SqlDbType.NVarChar).Value = date1
                cmd.Parameters.Add("@Tarikhe_Sodour2", SqlDbType.NVarChar).Value = date2
                cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = My.Forms.FrmBazres.Current_Navahi_ID
                cmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            End If

            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)

            ' The connection is closed here once filled. The Finally block repeats the check, so
            ' the connection is also closed when Open or Fill throws.
            If (mycn.State = ConnectionState.Open) Then mycn.Close()

            If (dt.Rows.Count > 0) Then
                RadGridView2.DataSource = dt
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If mycn.State = ConnectionState.Open Then
                mycn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns today's date on the Persian calendar as yyyy/mm/dd, with month and day padded to two
    ''' digits (month 7 becomes 07). The year is not padded. If anything throws, a message box
    ''' appears and the function returns Nothing.
    ''' </summary>
    Public Function Create_Date() As String
        Dim Form_Date As String
        Dim day As String
        Dim month As String
        Dim year As String

        Try
            year = objPersian.GetYear(Now.Date)


            month = objPersian.GetMonth(Now.Date)
            If month.ToString.Length < 2 Then
                Form_Date = "0" & month
            Else
                Form_Date = month
            End If

            ' The day of month is read into the month variable and padded the same way before it
            ' is stored in day.
            month = objPersian.GetDayOfMonth(Now.Date)
            If month.ToString.Length < 2 Then
                day = "0" & month
            Else
                day = month
            End If


            Create_Date = year + "/" + Form_Date + "/" + day

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Fills DrpFaaliyat from the table that Fun_Faaliyat_Tbl_Select_ALL returns. It shows
    ''' Faaliyate_Title and keeps Faaliyat_ID as the value show_info passes to the query. Any
    ''' failure only shows a message and leaves the list unbound.
    ''' </summary>
    Private Sub Show_Faaliyat_List()
        Dim clsFaaliyat_Tbl As New ClsFaaliyat_Tbl
        Dim dt As New DataTable
        Try
            dt = clsFaaliyat_Tbl.Fun_Faaliyat_Tbl_Select_ALL
            DrpFaaliyat.DataSource = dt
            DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            DrpFaaliyat.ValueMember = "Faaliyat_ID"
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub
    ''' <summary>
    ''' Calls StoredProcedure13 for one activity and joins its Field column into a bracketed,
    ''' comma-separated list; rows A and B give [A], [B]. ExecuteNonQuery runs the procedure once,
    ''' and Fill runs it again to read the rows. With no rows, or on an error, the result is
    ''' Nothing.
    ''' </summary>
    Private Function Create_Fields(ByVal Faaliyat_id As Integer) As String
        Dim dt As New System.Data.DataTable
        Dim mycn As New SqlClient.SqlConnection(ClsConnectionString.MyConnection())
        Dim mycmd As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim SqL As String
        Dim list As String

        Try
            mycn.Open()
            mycmd.CommandType = CommandType.StoredProcedure
            mycmd.Connection = mycn
            mycmd.CommandText = "StoredProcedure13"
            mycmd.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            da.SelectCommand = mycmd
            da.SelectCommand.ExecuteNonQuery()
            da.Fill(dt)

            For i As Integer = 0 To dt.Rows.Count - 1
                ' list starts as Nothing, which VB treats as equal to an empty string, so the
                ' first field goes in without a leading comma.
                If list = "" Then
                    list = "[" & dt.Rows(i)("Field").ToString & "]"
                Else
                    list = list & ", [" & dt.Rows(i)("Field").ToString & "]"
                End If
            Next
            SqL = list
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If mycn.State = ConnectionState.Open Then
                mycn.Close()
            End If
        End Try
        Return SqL
    End Function
    Private Sub RadGridView2_ViewCellFormatting(sender As Object, e As Telerik.WinControls.UI.CellFormattingEventArgs) Handles RadGridView2.ViewCellFormatting


    End Sub
    ''' <summary>
    ''' Called for each cell as the grid prints. Header cells wrap, get a row height of 70, centered
    ''' text and an AliceBlue fill. Summary cells get a white fill and centered text. Other cells
    ''' keep the grid's print style.
    ''' </summary>
    Private Sub RadGridView2_PrintCellFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.PrintCellFormattingEventArgs) Handles RadGridView2.PrintCellFormatting
        e.Column.AutoSizeMode = Telerik.WinControls.UI.BestFitColumnMode.DisplayedDataCells
        If TypeOf e.Row Is Telerik.WinControls.UI.GridViewTableHeaderRowInfo Then
            e.Column.WrapText = True
            e.Row.Height = 70
            e.PrintCell.TextAlignment = ContentAlignment.MiddleCenter
            e.PrintCell.DrawFill = True
            e.PrintCell.BackColor = Drawing.Color.AliceBlue

        ElseIf TypeOf e.Row Is Telerik.WinControls.UI.GridViewSummaryRowInfo Then
            e.PrintCell.DrawFill = True
            e.PrintCell.BackColor = Drawing.Color.White
            e.PrintCell.TextAlignment = ContentAlignment.MiddleCenter


        End If

    End Sub
    ''' <summary>
    ''' Builds the printed page on landscape paper: the grid fills the body, and the text boxes feed
    ''' labelled slots in a 120-high header and a 150-high footer. It then opens a preview from
    ''' which the user prints.
    ''' </summary>
    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click

        RadGridView2.PrintStyle.FitWidthMode = Telerik.WinControls.UI.PrintFitWidthMode.NoFit
        RadGridView2.PrintStyle.PrintHeaderOnEachPage = True
        RadGridView2.PrintStyle.HeaderCellFont = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)

        RadGridView2.PrintStyle.CellFont = New System.Drawing.Font("B mitra", 10)
        Dim PrintDoc1 As New MyPrintDocument


        PrintDoc1.HeaderHeight = 120
        PrintDoc1.FooterHeight = 150
        PrintDoc1.Landscape = True
        PrintDoc1.AssociatedObject = RadGridView2
        ' Image.FromFile throws if 01.jpg is missing from the startup folder or is not an image.
        PrintDoc1.Logo = Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "01.jpg"))
        PrintDoc1.RightHeader = "[Logo]"
        ' MyPrintDocument draws every slot with its font; the left upper slot has no text here.
        PrintDoc1.LeftUpperFont = New Font("B Mitra", 12)

        ' Label5 serves as a measuring surface. For each slot it gets the same text and font as
        ' the slot, and its Width is passed to that slot's Tool property. This repeats for every
        ' slot below, so text and font must change together in both places.
        Label5.Font = New System.Drawing.Font("B Mitra", 12)
        Label5.Text = MaskedTextBox3.Text + " : تاریخ دستور / ابلاغ کار"
        PrintDoc1.LeftMiddleText = MaskedTextBox3.Text + " : تاریخ دستور / ابلاغ کار"
        PrintDoc1.LeftMiddleFont = New Font("B Mitra", 12)
        PrintDoc1.ToolLeftMiddleText = Label5.Width

        Label5.Font = New System.Drawing.Font("B Mitra", 12)
        Label5.Text = RadTextBox3.Text + " : شماره دستور / ابلاغ کار"
        PrintDoc1.LeftLowerText = RadTextBox3.Text + " : شماره دستور / ابلاغ کار"
        PrintDoc1.LeftLowerFont = New Font("B Mitra", 12)
        PrintDoc1.ToolLeftLowerText = Label5.Width

        ' This slot is bold and the title below is bold at size 14, so Label5 gets the matching
        ' font before its width is read.
        Label5.Font = New System.Drawing.Font("B Mitra", 12, FontStyle.Bold)
        Label5.Text = "سازمان نمونه"
        PrintDoc1.RightUpperText = "سازمان نمونه"
        PrintDoc1.RightUpperFont = New Font("B Mitra", 12, FontStyle.Bold)
        PrintDoc1.ToolRightUpperText = Label5.Width

        Label5.Font = New System.Drawing.Font("B Mitra", 14, FontStyle.Bold)
        Label5.Text = "فرم دستور کار/ابلاغ کارعملیات نگهداری و تعمیرات"
        PrintDoc1.MiddleUpperText = "فرم دستور کار/ابلاغ کارعملیات نگهداری و تعمیرات"
        PrintDoc1.MiddleUpperFont = New Font("B Mitra", 14, FontStyle.Bold)
        PrintDoc1.ToolMiddleUpperText = Label5.Width


        Label5.Font = New System.Drawing.Font("B Mitra", 12)
        Label5.Text = RadTextBox1.Text + " : شماره قرارداد"
        PrintDoc1.MiddleMiddleText = RadTextBox1.Text + " : شماره قرارداد"
        PrintDoc1.MiddleMiddleFont = New Font("B Mitra", 12)
        PrintDoc1.ToolMiddleMiddleText = Label5.Width


        Label5.Font = New System.Drawing.Font("B Mitra", 12)
        Label5.Text = RadTextBox2.Text + " : تاریخ قرارداد"
        PrintDoc1.MiddleLowerText = RadTextBox2.Text + " : تاریخ قرارداد"
        PrintDoc1.MiddleLowerFont = New Font("B Mitra", 12)
        PrintDoc1.ToolMiddleLowerText = Label5.Width

        ' Footer slots put the caption before the typed value, while the header slots above append
        ' the caption after it.
        Label5.Font = New System.Drawing.Font("B Mitra", 12)
        Label5.Text = "کنترل پروژه : " + RadTextBox8.Text
        PrintDoc1.FooterMiddleLowerText = "کنترل پروژه : " + RadTextBox8.Text
        PrintDoc1.FooterMiddleLowerFont = New Font("B Mitra", 12)
        PrintDoc1.ToolFooterMiddleLowerText = Label5.Width

        Label5.Font = New System.Drawing.Font("B Mitra", 12)
        Label5.Text = "رئیس بهره برداری : " + RadTextBox5.Text
        PrintDoc1.FooterMiddleUpperText = "رئیس بهره برداری : " + RadTextBox5.Text
        PrintDoc1.FooterMiddleUpperFont = New Font("B Mitra", 12)
        PrintDoc1.ToolFooterMiddleUpperText = Label5.Width

        Label5.Font = New System.Drawing.Font("B Mitra", 12)
        Label5.Text = "مدیر بهره برداری : " + RadTextBox6.Text
        PrintDoc1.FooterRightLowerText = "مدیر بهره برداری : " + RadTextBox6.Text
        PrintDoc1.FooterRightLowerFont = New Font("B Mitra", 12)
        PrintDoc1.ToolFooterRightLowerText = Label5.Width

        Label5.Font = New System.Drawing.Font("B Mitra", 12)
        Label5.Text = "کارشناس پی ام : " + RadTextBox4.Text
        PrintDoc1.FooterRightUpperText = "کارشناس پی ام : " + RadTextBox4.Text
        PrintDoc1.FooterRightUpperFont = New Font("B Mitra", 12)
        PrintDoc1.ToolFooterRightUpperText = Label5.Width

        Label5.Font = New System.Drawing.Font("B Mitra", 12)
        Label5.Text = "ناظر مجری : " + RadTextBox9.Text
        PrintDoc1.FooterLeftLowerText = "ناظر مجری : " + RadTextBox9.Text
        PrintDoc1.FooterLeftLowerFont = New Font("B Mitra", 12)
        PrintDoc1.ToolFooterLeftLowerText = Label5.Width

        Label5.Font = New System.Drawing.Font("B Mitra", 12)
        Label5.Text = "کارشناس HSE : " + RadTextBox7.Text
        PrintDoc1.FooterLeftUpperText = "کارشناس HSE : " + RadTextBox7.Text
        PrintDoc1.FooterLeftUpperFont = New Font("B Mitra", 12)
        PrintDoc1.ToolFooterLeftUpperText = Label5.Width


        PrintDoc1.Margins.Left = 50
        PrintDoc1.Margins.Right = 50

        PrintDoc1.Margins.Top = 20
        PrintDoc1.Margins.Bottom = 20
        ' The preview renders PrintDoc1 with whatever rows BtnShow_Click last bound to
        ' RadGridView2.
        Dim printPreview As RadPrintPreviewDialog = New RadPrintPreviewDialog(PrintDoc1)

        printPreview.ShowDialog()


    End Sub
End Class
