' Shows a latest-status report for one fixed activity as a SQL PIVOT whose column list is first
' fetched from a stored procedure, and lets the user drill into, hand off and export the rows. On
' load, show_info calls Create_Fields for the bracketed field list, splices it into a query
' filtered by the current region or area from FrmBazres, and binds the master grid RadGridView2
' with count and average summaries. Clicking a data cell stores that row's PM code, loads its
' details into RadGridView1 and arms the right-click menu, whose items open other forms or export
' RadGridView2. Get_Vista_Tag returns its result through the shared Vista_Tag_id field, so callers
' read that field right after the call.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI.Export
Imports Telerik.WinControls.UI
Imports Telerik.WinControls


Public Class GozareshAkhrinVaziyat
    ''' <summary>
    ''' Set only by a click on a real data cell (row and column index both zero or more) and read by
    ''' RadGridView2_MouseUp, so the context menu appears only after such a click and not after a
    ''' header click.
    ''' </summary>
    Private click_check As Boolean = False
    ''' <summary>
    ''' PM code of the last clicked master row, taken from cell 1 (the PM_Code column of the report
    ''' query); ToolStripMenuItem01 passes it on to FrmGozaresh_1.
    ''' </summary>
    Dim PM_Code_Grid As String
    ''' <summary>
    ''' Builds and runs the pivot report into RadGridView2. Any failure is shown in a message box,
    ''' and the grid keeps whatever it showed before.
    ''' </summary>
    Private Sub show_info()
        Dim table As New DataTable
        Dim Connection As New SqlConnection(ClsConnectionString.MyConnection)
        Dim command As New SqlCommand
        Try

            ' Fixed activity id passed to Create_Fields, so the pivot columns always come from
            ' this one activity.
            Dim Faaliyat_id As Integer = 38
            Connection.Open()

            command.CommandType = CommandType.Text

            command.Connection = Connection
            ' Five minutes, in seconds; the pivot over the whole view can run well past the
            ' default timeout.
            command.CommandTimeout = 300
            ' The same list is used twice below, as extra SELECT columns and as the PIVOT IN list,
            ' so every pivoted field appears as its own column after the fixed ones.
            Dim SelectStr As String = Create_Fields(Faaliyat_id) ' فیلد های پویا جهت درج در کوئری گزارش 
            ' Three branches choose the filter: when the current region id is 120 the query has no
            ' WHERE and covers the whole view; otherwise "ALL Area" filters by region, and any
            ' other area title filters by area id.
            If Not FrmBazres.Current_Manategh_ID = 120 Then
                If FrmBazres.Current_Navahi_title = "ALL Area" Then


                    ' Inner query sq keeps the fixed columns plus Field and Value; PIVOT turns
                    ' each distinct Field into a column holding MIN(Value), grouping on all the
                    ' remaining columns, so a record with fields X and Y becomes one row with
                    ' columns [X] and [Y].
                    command.CommandText = "SELECT Archive_id as 'کد آرشیو'  ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Mane_Title as 'مانع',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع' ,  Tarikhe_Ejra_End as 'تاریخ پایان' ,  Saate_Ejra_End as 'ساعت پایان' ,  Zamane_sarf_Shode_be_Daghighe as 'مدت زمان اجرا' , Mojri as 'نام مجری',Nazer as 'نظر ناظر',TozihNazer as 'توضیحات ناظر',NameNazer as 'نام ناظر'," & SelectStr & _
                    " FROM (SELECT     dbo.View_AkharinVaziyatPeymayesh.Value, dbo.View_AkharinVaziyatPeymayesh.Archive_ID, dbo.View_AkharinVaziyatPeymayesh.Field,dbo.View_AkharinVaziyatPeymayesh.Mane_Title, dbo.View_AkharinVaziyatPeymayesh.PM_Code, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Sodour, dbo.View_AkharinVaziyatPeymayesh.Faaliyat_ID, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.ID_Sort, dbo.View_AkharinVaziyatPeymayesh.Manategh_ID, dbo.View_AkharinVaziyatPeymayesh.Navahi_ID, dbo.View_AkharinVaziyatPeymayesh.Mantaghe_Title, dbo.View_AkharinVaziyatPeymayesh.Nahiye_Title, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Zamane_sarf_Shode_be_Daghighe, dbo.View_AkharinVaziyatPeymayesh.Mojri ,dbo.View_AkharinVaziyatPeymayesh.Nazer, dbo.View_AkharinVaziyatPeymayesh.TozihNazer,dbo.View_AkharinVaziyatPeymayesh.NameNazer FROM View_AkharinVaziyatPeymayesh  " & _
                    "WHERE   View_AkharinVaziyatPeymayesh.Manategh_ID = @Mantaghe_ID  ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & SelectStr & ")           ) as p   order by ID_Sort"
                    ' Ids are sent as typed BigInt parameters; only the field list, which
                    ' Create_Fields brackets, is concatenated into the text.
                    command.Parameters.Add("@Mantaghe_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Manategh_ID
                Else


                    command.CommandText = "SELECT Archive_id as 'کد آرشیو'  ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Mane_Title as 'مانع',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع' ,  Tarikhe_Ejra_End as 'تاریخ پایان' ,  Saate_Ejra_End as 'ساعت پایان' ,  Zamane_sarf_Shode_be_Daghighe as 'مدت زمان اجرا' , Mojri as 'نام مجری',Nazer as 'نظر ناظر',TozihNazer as 'توضیحات ناظر',NameNazer as 'نام ناظر'," & SelectStr & _
                    " FROM (SELECT     dbo.View_AkharinVaziyatPeymayesh.Value, dbo.View_AkharinVaziyatPeymayesh.Archive_ID, dbo.View_AkharinVaziyatPeymayesh.Field,dbo.View_AkharinVaziyatPeymayesh.Mane_Title ,dbo.View_AkharinVaziyatPeymayesh.PM_Code, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Sodour, dbo.View_AkharinVaziyatPeymayesh.Faaliyat_ID, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.ID_Sort, dbo.View_AkharinVaziyatPeymayesh.Manategh_ID, dbo.View_AkharinVaziyatPeymayesh.Navahi_ID, dbo.View_AkharinVaziyatPeymayesh.Mantaghe_Title, dbo.View_AkharinVaziyatPeymayesh.Nahiye_Title, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Zamane_sarf_Shode_be_Daghighe, dbo.View_AkharinVaziyatPeymayesh.Mojri ,dbo.View_AkharinVaziyatPeymayesh.Nazer, dbo.View_AkharinVaziyatPeymayesh.TozihNazer,dbo.View_AkharinVaziyatPeymayesh.NameNazer FROM View_AkharinVaziyatPeymayesh  " & _
                    "WHERE   View_AkharinVaziyatPeymayesh.Navahi_ID=@Navahi_ID  ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & SelectStr & ")           ) as p   order by ID_Sort"
                    command.Parameters.Add("@Navahi_ID", SqlDbType.BigInt).Value = FrmBazres.Current_Navahi_ID


                End If
            Else
                ' Same pivot with no WHERE clause, so no parameter is added in this branch.
                command.CommandText = "SELECT Archive_id as 'کد آرشیو'  ,PM_Code as 'کد pm' ,Mantaghe_Title as 'منطقه',Nahiye_Title as 'ناحیه',Mane_Title as 'مانع',Tarikhe_Sodour as 'تاریخ' ,  Saate_Ejra_Start as 'ساعت شروع' ,  Tarikhe_Ejra_End as 'تاریخ پایان' ,  Saate_Ejra_End as 'ساعت پایان' ,  Zamane_sarf_Shode_be_Daghighe as 'مدت زمان اجرا' , Mojri as 'نام مجری',Nazer as 'نظر ناظر',TozihNazer as 'توضیحات ناظر',NameNazer as 'نام ناظر'," & SelectStr & _
      " FROM (SELECT     dbo.View_AkharinVaziyatPeymayesh.Value, dbo.View_AkharinVaziyatPeymayesh.Archive_ID, dbo.View_AkharinVaziyatPeymayesh.Field,dbo.View_AkharinVaziyatPeymayesh.Mane_Title ,dbo.View_AkharinVaziyatPeymayesh.PM_Code, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Sodour, dbo.View_AkharinVaziyatPeymayesh.Faaliyat_ID, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_Start, dbo.View_AkharinVaziyatPeymayesh.ID_Sort, dbo.View_AkharinVaziyatPeymayesh.Manategh_ID, dbo.View_AkharinVaziyatPeymayesh.Navahi_ID, dbo.View_AkharinVaziyatPeymayesh.Mantaghe_Title, dbo.View_AkharinVaziyatPeymayesh.Nahiye_Title, dbo.View_AkharinVaziyatPeymayesh.Tarikhe_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Saate_Ejra_End, dbo.View_AkharinVaziyatPeymayesh.Zamane_sarf_Shode_be_Daghighe, dbo.View_AkharinVaziyatPeymayesh.Mojri ,dbo.View_AkharinVaziyatPeymayesh.Nazer, dbo.View_AkharinVaziyatPeymayesh.TozihNazer,dbo.View_AkharinVaziyatPeymayesh.NameNazer FROM View_AkharinVaziyatPeymayesh   " & _
      " ) as sq      PIVOT (        MIN(Value)        FOR Field IN (" & SelectStr & ")           ) as p   order by ID_Sort"
            End If

            Dim Adpter As New SqlDataAdapter(command)
            Adpter.Fill(table)
            ' An empty result is bound too, so the grid shows no rows.
            RadGridView2.DataSource = table

            Dim mv As New Telerik.WinControls.UI.GridViewSummaryRowItem

            ' Cleared before inserting so repeated calls don't stack summary rows.
            Me.RadGridView2.MasterTemplate.SummaryRowsTop.Clear()

            ' Summary items refer to columns by the aliases given in the SELECT: a count over the
            ' Archive_id column and, next line, an average over the execution-time column.
            mv.Insert(0, New GridViewSummaryItem("کد آرشیو", "تعداد : {0} ", GridAggregateFunction.Count))
            mv.Insert(1, New GridViewSummaryItem("مدت زمان اجرا", "متوسط زمان : {0} ", GridAggregateFunction.Avg))

            Me.RadGridView2.MasterTemplate.SummaryRowsTop.Insert(0, mv)


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns the pivot column list for an activity as "[A], [B], ..." from the Field column of
    ''' StoredProcedure13, in the order the procedure returns rows. With no rows, or on an error
    ''' (which is shown in a message box), it returns Nothing.
    ''' </summary>
    Private Function Create_Fields(ByVal Faaliyat_id As Integer) As String
        Dim table As New DataTable
        Dim Connection As New SqlConnection(ClsConnectionString.MyConnection)
        Dim command As New SqlCommand
        Dim Adapter As New SqlDataAdapter
        Dim Result_str, Form_field As String
        Try
            Connection.Open()
            command.CommandType = CommandType.StoredProcedure
            command.Connection = Connection
            command.CommandText = "StoredProcedure13"
            command.Parameters.Add("@Faaliyat_ID", SqlDbType.BigInt).Value = Faaliyat_id
            Adapter.SelectCommand = command
            Adapter.SelectCommand.ExecuteNonQuery()
            Adapter.Fill(table)
            For i As Integer = 0 To table.Rows.Count - 1
                ' In VB a Nothing string equals "", so the first pass takes this branch and the
                ' loop needs no initial value.
                If Form_field = "" Then
                    ' Each name is wrapped in brackets with any ] doubled, so the field "A]B"
                    ' becomes "[A]]B]"; this keeps odd names valid as column identifiers in the
                    ' PIVOT.
                    Form_field = "[" & table.Rows(i)("Field").ToString.Replace("]", "]]") & "]"
                Else
                    ' Later names are joined with ", ": fields X and Y give "[X], [Y]".
                    Form_field = Form_field & ", " & "[" & table.Rows(i)("Field").ToString.Replace("]", "]]") & "]"
                End If
            Next
            Result_str = Form_field
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If
        End Try
        Return Result_str
    End Function
    ''' <summary>
    ''' The report loads once when the form opens; nothing else here calls show_info again.
    ''' </summary>
    Private Sub GozareshAkhrinVaziyat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        show_info()
    End Sub
    ''' <summary>
    ''' Opens FrmGozaresh_1 modally with its drop-down reset to the first item and its PM code box
    ''' set to the last clicked row, then disposes the form once the dialog closes.
    ''' </summary>
    Private Sub ToolStripMenuItem01_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem01.Click
        FrmGozaresh_1.RadDropDownList1.SelectedIndex = 0
        FrmGozaresh_1.TxtPMcode.Text = PM_Code_Grid
        FrmGozaresh_1.ShowDialog()
        FrmGozaresh_1.Dispose()
    End Sub
    ''' <summary>
    ''' Records the clicked row for the menu items and loads its details. Header or row-header
    ''' clicks (negative index) leave click_check False, so no menu appears.
    ''' </summary>
    Private Sub RadGridView2_CellClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView2.CellClick
        click_check = False
        Dim rownumber As Integer = 0

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            click_check = True

            ' PM code is read from the clicked row by index, while the archive id on the next line
            ' comes from CurrentRow; cell 0 holds Archive_id from the report query.
            PM_Code_Grid = RadGridView2.Rows(e.RowIndex).Cells(1).Value.ToString
            ' The Guid constructor needs the cell text to be in GUID format.
            Dim ArchiveCode As New Guid(RadGridView2.CurrentRow.Cells(0).Value.ToString)


            show_Archive_select_Join(ArchiveCode)

        Else
            click_check = False

        End If
    End Sub
    ''' <summary>
    ''' Loads into RadGridView1 the activity, issue date, company, issue, timing and supervisor
    ''' fields of the orders joined to the given archive id, then adds a count summary row.
    ''' </summary>
    Private Sub show_Archive_select_Join(ByVal ArchiveSelectID As Guid)
        Dim table As New DataTable
        Dim Connection As New SqlConnection(ClsConnectionString.MyConnection)
        Dim command As New SqlCommand
        Dim Adapter As New SqlDataAdapter

        Try
            Dim ArchiveID As Guid = ArchiveSelectID

            Connection.Open()

            command.CommandType = CommandType.Text

            command.Connection = Connection

            ' Archive_Tbl is left-joined and Code_Mane_Tbl right-joined, so an order with no
            ' archive row still appears, with empty archive columns.
            command.CommandText() = "SELECT dbo.Faaliyat_Tbl.Faaliyate_Title as 'عنوان فعالیت', dbo.Dastour_Tbl.Tarikhe_Sodour as 'تاریخ صدور', dbo.Sherkat_Tbl.Sherkat_Title as 'نام شرکت' ,dbo.Code_Mane_Tbl.Mane_Title as 'مانع', Archive_Tbl_1.Tarikhe_Ejra_End as 'تاریخ پایان عملیات', Archive_Tbl_1.Saate_Ejra_Start as 'ساعت اجرا', Archive_Tbl_1.Zamane_sarf_Shode_be_Daghighe as 'مدت زمان انجام', Archive_Tbl_1.Nazer as 'نظر ناظر', Archive_Tbl_1.TozihNazer as 'توضیحات ناظر' FROM            dbo.Code_Mane_Tbl RIGHT OUTER JOIN dbo.Profile_Tbl INNER JOIN dbo.Tbl_Join_Dastour INNER JOIN dbo.Dastour_Tbl ON dbo.Tbl_Join_Dastour.Dastour_ID = dbo.Dastour_Tbl.Dastour_ID INNER JOIN dbo.Faaliyat_Tbl ON dbo.Faaliyat_Tbl.Faaliyat_ID = dbo.Dastour_Tbl.Faaliyat_ID ON dbo.Profile_Tbl.Profile_ID = dbo.Dastour_Tbl.Profile_ID INNER JOIN dbo.Sherkat_Tbl ON dbo.Profile_Tbl.Sherkat_ID = dbo.Sherkat_Tbl.Sherkat_ID LEFT OUTER JOIN dbo.Archive_Tbl AS Archive_Tbl_1 ON dbo.Dastour_Tbl.Dastour_ID = Archive_Tbl_1.Dastour_ID ON dbo.Code_Mane_Tbl.Code_Mane_ID = Archive_Tbl_1.Code_Mane_ID where dbo.Tbl_Join_Dastour.Archive_ID = @ArchiveID"

            command.Parameters.Add("@ArchiveID", SqlDbType.UniqueIdentifier).Value() = ArchiveID

            Adapter.SelectCommand() = command
            Adapter.SelectCommand().ExecuteNonQuery()
            Adapter.Fill(table)

            ' When nothing matches, the detail grid is rebound to an empty string so the previous
            ' row's details are not left on screen.
            If table.Rows.Count > 0 Then
                RadGridView1.DataSource = table
            Else
                RadGridView1.DataSource = ""

            End If

            Dim mv As New Telerik.WinControls.UI.GridViewSummaryRowItem
            ' Cleared first so each click leaves a single summary row.
            Me.RadGridView1.MasterTemplate.SummaryRowsTop.Clear()

            mv.Insert(0, New GridViewSummaryItem("عنوان فعالیت", "تعداد : {0} ", GridAggregateFunction.Count))

            Me.RadGridView1.MasterTemplate.SummaryRowsTop.Insert(0, mv)


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Copies every selected master row that has a tag into FrmDastourManhoolMap's grid as (tag, PM
    ''' code, archive id) and opens that form modally; rows without a tag only raise a message and
    ''' are left out.
    ''' </summary>
    Private Sub ToolStripMenuItem02_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem02.Click
        FrmDastourManhoolMap.Dastour_Dobare = 0
        Dim vls As String() = {"text1", "text2", "text3"}
        Dim table_tmp As New DataTable
        For i As Integer = 0 To RadGridView2.Rows.Count - 1
            If RadGridView2.Rows(i).IsSelected Then

                ' Get_Vista_Tag must run before Vista_Tag_id is read, since it returns its result
                ' only through that field.
                Get_Vista_Tag(RadGridView2.Rows(i).Cells(1).Value.ToString)
                ' An empty tag means no tag row was found or the lookup failed.
                If Not Vista_Tag_id = "" Then
                    vls = {Vista_Tag_id, RadGridView2.Rows(i).Cells(1).Value.ToString, RadGridView2.Rows(i).Cells(0).Value.ToString}
                    FrmDastourManhoolMap.GridViewAmaliyateManhool_Tbl.Rows.Add(vls)
                Else
                    MsgBox("برای منهول مورد نظر تگی نصب نشده است", MsgBoxStyle.Critical, "یافت نشد")
                End If

            End If

        Next
        ' Shown even when no row was added, for example when nothing is selected.
        FrmDastourManhoolMap.ShowDialog()
        FrmDastourManhoolMap.Dispose()
    End Sub
    ''' <summary>
    ''' Output of Get_Vista_Tag, shared at form level; it holds the result of the most recent lookup
    ''' only.
    ''' </summary>
    Dim Vista_Tag_id As String
    ''' <summary>
    ''' Sets Vista_Tag_id to the Vista_Tag of the first row matching the PM code, or leaves it ""
    ''' when there is no row or the query fails.
    ''' </summary>
    Public Sub Get_Vista_Tag(ByVal PM_Code As String)
        ' Reset first so a failed or empty lookup never leaves the previous row's tag behind.
        Vista_Tag_id = ""
        Dim table2 As New DataTable
        Dim Connection_tag As New SqlConnection(ClsConnectionString.MyConnection)
        Dim Command_tag As New SqlCommand
        Dim Adapter_tag As New SqlDataAdapter

        Try

            Connection_tag.Open()
            Command_tag.CommandType = CommandType.Text
            Command_tag.Connection = Connection_tag
            Command_tag.CommandText = "select Vista_Tag from Vista_Tag_Tbl where PM_Code=@PM_Code"
            Command_tag.Parameters.Add("@PM_Code", SqlDbType.NVarChar, 50).Value = PM_Code
            Adapter_tag.SelectCommand = Command_tag
            Adapter_tag.SelectCommand.ExecuteNonQuery()

            Adapter_tag.Fill(table2)
            If Connection_tag.State = ConnectionState.Open Then
                Connection_tag.Close()
            End If


            If table2.Rows.Count > 0 Then
                ' Only the first match is used when a PM code has several tag rows.
                Vista_Tag_id = CType(table2.Rows(0)(0), String)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Connection_tag.State = ConnectionState.Open Then
                Connection_tag.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Exports the master grid RadGridView2, not the detail grid, to the chosen file with summaries
    ''' excluded, then opens the file with its associated program.
    ''' </summary>
    Private Sub ToolStripMenuItemExcelExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemExcelExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "Excel (*.xls)|*.xls"
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToExcelML(Me.RadGridView2)
            With exporter
                .SheetName = "Vista_Export"
                ' Summary rows stay out of the file, so it holds only data rows.
                .SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.DoNotExport
                .ExportVisualSettings = True
                .RunExport(dialog.FileName)
            End With

            MsgBox("گزارش با موفقیت تهیه شد")

            Process.Start(dialog.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Same export to PDF, keeping grid styling, and the file is opened afterwards.
    ''' </summary>
    Private Sub ToolStripMenuItemPdfExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemPdfExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "PDF (*.pdf)|*.pdf"
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToPDF(Me.RadGridView2)
            With exporter
                .SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.DoNotExport
                .ExportVisualSettings = True
                .RunExport(dialog.FileName)
            End With
            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(dialog.FileName)
        End If
    End Sub
    ''' <summary>
    ''' CSV export carries no visual settings; the file is opened after the message.
    ''' </summary>
    Private Sub ToolStripMenuItemCSVExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemCSVExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "CSV (*.csv)|*.csv"
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToCSV(Me.RadGridView2)
            With exporter
                .SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.DoNotExport
                .RunExport(dialog.FileName)
            End With
            MsgBox("گزارش با موفقیت تهیه شد")
            Process.Start(dialog.FileName)
        End If
    End Sub
    ''' <summary>
    ''' HTML export writes the file and shows the message but does not open it.
    ''' </summary>
    Private Sub ToolStripMenuItemHTMLExport_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemHTMLExport.Click
        Dim dialog As New SaveFileDialog()
        dialog.Filter = "HTML (*.Html)|*.html"

        If dialog.ShowDialog(Me) = DialogResult.OK Then
            Dim exporter As New Telerik.WinControls.UI.Export.ExportToHTML(Me.RadGridView2)
            With exporter
                .SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.DoNotExport
                .RunExport(dialog.FileName)
            End With
            MsgBox("گزارش با موفقیت تهیه شد")
        End If
    End Sub

    ''' <summary>
    ''' Shows the context menu at the cursor on a right button release, but only after a data-cell
    ''' click has set click_check; any other release hides it.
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
End Class
