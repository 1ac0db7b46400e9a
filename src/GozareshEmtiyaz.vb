' Shows a score report from View_Arzyabi in the master grid, RadGridView2, limited by the region
' or subregion held on FrmBazres. For the clicked record it lists the defects in the detail grid,
' RadGridView1. Load runs the master query, and a cell click stores the row's PM code and fills
' the detail grid. A right mouse-up after a data-cell click opens a context menu. Its items open
' other forms with the stored PM code or the selected rows, or export the master grid. The
' form-level fields carry state between handlers, so menu actions depend on an earlier click.
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI


Public Class GozareshEmtiyaz
    ''' <summary>
    ''' Set by CellClick: True only when the click landed on a data cell; MouseUp reads it to decide
    ''' whether the context menu may appear.
    ''' </summary>
    Dim click_check As Boolean = False
    ''' <summary>
    ''' PM code (master column 1) of the last clicked data row; header clicks leave it unchanged,
    ''' and the first menu item passes it on.
    ''' </summary>
    Dim PM_Code_Grid As String
    ''' <summary>
    ''' Result slot of Get_Vista_Tag: reset to "" on every call, so callers must read it right after
    ''' calling.
    ''' </summary>
    Dim Vista_Tag_id As String
    ''' <summary>
    ''' Binds the master grid and adds a top row-count summary. All three queries return the same
    ''' ten columns under Persian headers, skip rows with a null PersonalIDNazer and sort by Emtiyaz
    ''' descending. Later code reads cells by position: 0 archive ID, 1 PM code, 5 Mane_Title, 9
    ''' ManeEmtiyaz, so the column order must stay.
    ''' </summary>
    Private Sub show_info_Emtiyaz()
        Dim dt As New DataTable
        Dim cn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Try
            cn.Open()

            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            ' Allows the report query up to 300 seconds before the command times out.
            cmd.CommandTimeout = 300
            ' Region 120 gets no area filter. Any other region is filtered by region ID when the
            ' subregion title is "ALL Area", and by subregion ID otherwise.
            If FrmBazres.Current_Manategh_ID <> 120 Then
                If FrmBazres.Current_Navahi_title = "ALL Area" Then
                    cmd.CommandText = "SELECT " &
                        "Archive_ID as 'کد آرشیو'," +
                        "PM_Code as 'کد PM'," &
                        "Emtiyaz as 'امتیاز'," &
                        "Mantaghe_Title as 'منطقه'," &
                        "Nahiye_Title as 'ناحیه'," &
                        "Mane_Title as 'عنوان کد مانع'," &
                        "Mojri as 'مجری'," &
                        "NameNazer as 'نام ناظر'," &
                        "Sherkat_Title as 'عنوان شرکت'," &
                        "ManeEmtiyaz as 'امتیاز مانع'" &
                        " from View_Arzyabi  " &
                        "WHERE PersonalIDNazer is not null and " +
                        " View_Arzyabi.Manategh_ID = @Mantaghe_ID " &
                        " order by Emtiyaz desc"
                    cmd.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
                Else '****** ALL TAHET SAREPARAST ******
                    cmd.CommandText = "SELECT " &
                        "Archive_ID as 'کد آرشیو'," &
                        "PM_Code as 'کد PM'," &
                        "Emtiyaz as 'امتیاز'," &
                        "Mantaghe_Title as 'منطقه'," &
                        "Nahiye_Title as 'ناحیه'," &
                        "Mane_Title as 'عنوان کد مانع'," &
                        "Mojri as 'مجری'," &
                        "NameNazer as 'نام ناظر'," &
                        "Sherkat_Title as 'عنوان شرکت'," &
                        "ManeEmtiyaz as 'امتیاز مانع'" &
                        " from View_Arzyabi   " &
                        "WHERE  PersonalIDNazer is not null and " +
                        "View_Arzyabi.Navahi_ID=@Navahi_ID " &
                        " order by Emtiyaz desc"
                    cmd.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID
                End If
            Else ' ****** ALL ******
                cmd.CommandText = "SELECT " &
                        "Archive_ID as 'کد آرشیو'," &
                        "PM_Code as 'کد PM'," &
                        "Emtiyaz as 'امتیاز'," &
                        "Mantaghe_Title as 'منطقه'," &
                        "Nahiye_Title as 'ناحیه'," &
                        "Mane_Title as 'عنوان کد مانع'," &
                        "Mojri as 'مجری'," &
                        "NameNazer as 'نام ناظر'," &
                        "Sherkat_Title as 'عنوان شرکت'," &
                        "ManeEmtiyaz as 'امتیاز مانع'" &
                        " from View_Arzyabi where " &
                        "PersonalIDNazer is not null " &
                        " order by Emtiyaz desc"
            End If
            ' The connection is already open, so Fill uses it and leaves it open; the Finally
            ' block closes it.
            Dim ad As New SqlDataAdapter(cmd)
            ad.Fill(dt)
            ' With no rows the grid is bound to the empty result and shows none.
            RadGridView2.DataSource = dt

            Dim summaryRowTop As New GridViewSummaryRowItem()

            ' Clearing first keeps a repeated call from stacking a second summary row on top of
            ' the old one.
            RadGridView2.MasterTemplate.SummaryRowsTop.Clear()

            ' Counts the archive-ID column; with 42 rows the summary reads "تعداد : 42 ".
            summaryRowTop.Insert(0, New GridViewSummaryItem("کد آرشیو", "تعداد : {0} ", GridAggregateFunction.Count))
            RadGridView2.MasterTemplate.SummaryRowsTop.Insert(0, summaryRowTop)

        Catch ex As Exception
            ' On any failure the message is shown and the grid keeps whatever it was bound to
            ' before.
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Sub

    Private Sub GozareshEmtiyaz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        show_info_Emtiyaz()
    End Sub

    Private Sub RadGridView2_CellClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView2.CellClick
        click_check = False
        Dim Current_Archive_Select_ID As Integer = 0
        ' Header and filter rows report negative indexes, so clicks there reset click_check and
        ' load no detail.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            click_check = True
            PM_Code_Grid = RadGridView2.Rows(e.RowIndex).Cells(1).Value.ToString
            ' Column 0 of the current row must hold a GUID string for the Guid constructor to
            ' accept it.
            Dim ArchiveSelectID As New Guid(RadGridView2.CurrentRow.Cells(0).Value.ToString)
            show_Archive_select_Join(ArchiveSelectID)
        Else
            click_check = False
        End If
    End Sub
    ''' <summary>
    ''' Fills the detail grid with the defects recorded for one archive: rows whose Value is '1'. It
    ''' then appends the master row's obstacle as an extra row and sorts the grid by score.
    ''' </summary>
    Private Sub show_Archive_select_Join(ArchiveSelectID As Guid)
        Dim cn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Dim ad As New SqlDataAdapter
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        Try
            Dim _ArchiveSelectID = ArchiveSelectID
            cn.Open()

            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            cmd.CommandText =
            "SELECT Field as 'عنوان عیوب', Value as 'گزارش', Emtiyaz as 'امتیاز'" &
            " FROM View_AkharinVaziyatPeymayesh" &
            " where Value = '1' and Archive_ID = @ArchiveID"
            cmd.Parameters.Add("@ArchiveID", SqlDbType.UniqueIdentifier).Value = _ArchiveSelectID
            ad.SelectCommand = cmd
            ad.SelectCommand.ExecuteNonQuery()
            ad.Fill(dt)

            ' An empty result is replaced by a table with the same three headers. The obstacle row
            ' below then has columns to fill, and Columns(2) exists for the sort.
            If dt.Rows.Count > 0 Then
                RadGridView1.DataSource = dt
            Else
                dt2.Columns.Add("عنوان عیوب")
                dt2.Columns.Add("گزارش")
                dt2.Columns.Add("امتیاز")
                RadGridView1.DataSource = dt2
            End If

            ' Cell 5 is the obstacle title; a null cell gives "" through ToString, so no obstacle
            ' row is added.
            Dim Maneh_Emtiyaz_str = RadGridView2.CurrentRow.Cells(5).Value.ToString()
            If Maneh_Emtiyaz_str <> "" Then
                Dim newRow() As String = New String() {"text1", "text2", "text3"}
                ' The added row is title, the report value "1", and the obstacle score from cell
                ' 9. For example, title T with score 5 becomes {T, "1", "5"}.
                newRow = New String() {Maneh_Emtiyaz_str, "1", CStr(RadGridView2.CurrentRow.Cells(9).Value)}

                RadGridView1.Rows.Add(newRow)
            End If
            ' Sorts by the score column with the highest score on top, so the added obstacle row
            ' lands among the defects by its score.
            RadGridView1.Columns(2).Sort(Telerik.WinControls.UI.RadSortOrder.Descending, True)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Sub

    Private Sub RadGridView2_MouseUp(sender As Object, e As MouseEventArgs) Handles RadGridView2.MouseUp
        ' The menu opens only on a right button after a data-cell click; any other mouse-up hides
        ' it.
        If click_check = True Then
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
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
    ''' Opens the report form with its dropdown on the first entry and the stored PM code filled in.
    ''' Disposing after the modal dialog closes makes the next access create a fresh default
    ''' instance.
    ''' </summary>
    Private Sub ToolStripMenuItem01_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem01.Click
        FrmGozaresh_1.RadDropDownList1.SelectedIndex = 0
        FrmGozaresh_1.TxtPMcode.Text = PM_Code_Grid
        FrmGozaresh_1.ShowDialog()
        FrmGozaresh_1.Dispose()
    End Sub

    ''' <summary>
    ''' For each selected master row, looks up the row's tag and adds {tag, PM code, archive ID} to
    ''' FrmDastourManhoolMap's grid, then shows that form modally. A row without a tag gets an error
    ''' message and is left out.
    ''' </summary>
    Private Sub ToolStripMenuItem02_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem02.Click
        FrmDastourManhoolMap.Dastour_Dobare = 0
        Dim newRow_Maneh() As String = New String() {"text1", "text2", "text3"}
        Dim dt_Dastour_Grid As New DataTable
        ' Walks every row and tests IsSelected, so multi-row selection works; each selected row
        ' costs one database lookup.
        For i As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(i).IsSelected = True Then
                Get_Vista_Tag(RadGridView2.Rows(i).Cells(1).Value.ToString)
                If Vista_Tag_id <> "" Then
                    newRow_Maneh = New String() {Vista_Tag_id, RadGridView2.Rows(i).Cells(1).Value.ToString, RadGridView2.Rows(i).Cells(0).Value.ToString}
                    FrmDastourManhoolMap.GridViewAmaliyateManhool_Tbl.Rows.Add(newRow_Maneh)
                Else
                    MsgBox("برای منهول مورد نظر تگی نصب نشده است", MsgBoxStyle.Critical, "یافت نشد")
                    Continue For
                End If
            End If
        Next
        FrmDastourManhoolMap.ShowDialog()
        FrmDastourManhoolMap.Dispose()
    End Sub
    ''' <summary>
    ''' Reads the tag for a PM code from Vista_Tag_Tbl into Vista_Tag_id. With several matches the
    ''' first returned row wins. With no match or an error the field stays "".
    ''' </summary>
    Sub Get_Vista_Tag(ByVal PM_Code As String)
        Dim cn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim cmd As New SqlCommand
        Dim ad As New SqlDataAdapter
        Dim dt As New DataTable
        Vista_Tag_id = ""
        Try
            cn.Open()
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            cmd.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"
            cmd.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            ad.SelectCommand = cmd
            ad.SelectCommand.ExecuteNonQuery()

            ad.Fill(dt)
            ' Closes as soon as the data is read; the Finally block checks the state, so it never
            ' closes twice.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            If dt.Rows.Count > 0 Then
                Vista_Tag_id = CStr(dt.Rows(0).Item(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Exports the master grid to Excel XML including the summary row, then opens the file with the
    ''' program associated with its extension.
    ''' </summary>
    Private Sub ToolStripMenuItemExcelExport_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemExcelExport.Click
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "Excel (*.xls)|*.xls"

        If (dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Dim exp As New Telerik.WinControls.UI.Export.ExportToExcelML(RadGridView2)
            exp.SheetName = "Vista_Export"
            exp.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exp.ExportVisualSettings = True
            exp.RunExport(dlg.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(dlg.FileName)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the Excel export but writes a PDF, keeping the grid's visual settings.
    ''' </summary>
    Private Sub ToolStripMenuItemPdfExport_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemPdfExport.Click
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "PDF (*.pdf)|*.pdf"

        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim exp As New Telerik.WinControls.UI.Export.ExportToPDF(RadGridView2)
            exp.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exp.ExportVisualSettings = True
            exp.RunExport(dlg.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(dlg.FileName)
        End If
    End Sub

    ''' <summary>
    ''' CSV export includes summaries but no visual settings, since CSV holds plain values only.
    ''' </summary>
    Private Sub ToolStripMenuItemCSVExport_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemCSVExport.Click
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "CSV (*.csv)|*.csv"

        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim exp As New Telerik.WinControls.UI.Export.ExportToCSV(RadGridView2)
            exp.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exp.RunExport(dlg.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(dlg.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other exports, the HTML file is written but not opened afterwards.
    ''' </summary>
    Private Sub ToolStripMenuItemHTMLExport_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemHTMLExport.Click
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "HTML (*.Html)|*.html"

        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim exp As New Telerik.WinControls.UI.Export.ExportToHTML(RadGridView2)
            exp.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
            exp.RunExport(dlg.FileName)
            MsgBox("گزارش با موفقیت تهیه شد")
        End If
    End Sub

End Class
