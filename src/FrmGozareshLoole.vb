' Looks up a pipe by its start and end PM codes, shows that pipe's report rows, then shows the
' document rows of a clicked report row and opens a document file on double-click. The codes come
' from the two text boxes, from the selection dialog, or from PMEbteda and PMEnteha set before the
' form loads. find_Gozaresh resolves them through SelectJoinPipe_Manhool to an L_ID, which then
' feeds the report query. Both query functions share one connection, command and adapter held in
' fields, so each opens and closes Con itself.
Imports System.Data.SqlClient
Imports Telerik.WinControls.Localization
Imports Telerik.WinControls.UI.Localization


Public Class FrmGozareshLoole
    ''' <summary>
    ''' Holds the L_ID of the first matching pipe and is overwritten by each successful lookup.
    ''' </summary>
    Public IDloole As String
    ''' <summary>
    ''' Read on Load and after the dialog returns OK, then replaced by the codes of the first
    ''' matched row.
    ''' </summary>
    Public PMEbteda As String
    Public PMEnteha As String
    Dim ObjSelectJoinPipe_Manhool As New SelectJoinPipe_Manhool()
    ''' <summary>
    ''' One connection reused by both query functions; each query opens it and closes it on success
    ''' or failure.
    ''' </summary>
    Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
    Dim Cmd As New SqlCommand
    Dim Adap As New SqlDataAdapter
    Private Sub RadDropDownList1_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles RadDropDownList1.SelectedIndexChanged
        ' Index 0 means manual entry; any other index locks the boxes and takes the codes from the
        ' selection dialog.
        If RadDropDownList1.SelectedIndex = 0 Then
            TxtPMCodeEbteda.Enabled = True
            TxtPMCodeEnteha.Enabled = True
        Else
            TxtPMCodeEbteda.Enabled = False
            TxtPMCodeEnteha.Enabled = False
            
            If FrmEntekhabLooleGozaresh.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Disposing the default instance makes the next access create a fresh dialog.
                FrmEntekhabLooleGozaresh.Dispose()
                Me.TxtPMCodeEbteda.Text = PMEbteda
                Me.TxtPMCodeEnteha.Text = PMEnteha
                find_Gozaresh()
            End If
        End If

    End Sub
   
    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        find_Gozaresh()
    End Sub
    Function find_Gozaresh()
        ' If either box is empty, only the message is shown and no query runs.
        If Me.TxtPMCodeEbteda.Text = "" Or Me.TxtPMCodeEnteha.Text = "" Then
            MsgBox("کد PM وارد نشده است", MsgBoxStyle.Critical, "اشکال")
        Else
            Dim TBLPipe_Manhool As New DataTable
            ObjSelectJoinPipe_Manhool.PMcode_Ebteda = Me.TxtPMCodeEbteda.Text
            ObjSelectJoinPipe_Manhool.PMCode_Enteha = Me.TxtPMCodeEnteha.Text
            TBLPipe_Manhool = ObjSelectJoinPipe_Manhool.Fun_JoinPipe_Manhool_Select_By_CodePM()
            ' On no match the grids keep whatever they showed before.
            If TBLPipe_Manhool Is Nothing OrElse TBLPipe_Manhool.Rows.Count = 0 Then
                MsgBox("لوله ای با این کدها یافت نشد", MsgBoxStyle.Critical, "اشکال")
                Exit Function
            End If
            ' When several pipes match, only the first row is used.
            PMEbteda = TBLPipe_Manhool.Rows(0).Item("PMcode_Ebteda").ToString
            PMEnteha = TBLPipe_Manhool.Rows(0).Item("PMCode_Enteha").ToString
            IDloole = TBLPipe_Manhool.Rows(0).Item("L_ID").ToString
            Me.GridViewGozareshAmaliyateLoole_Tbl.DataSource = Fun_gozareshLoole_Select_By_Loole_ID(IDloole)
        End If
        
    End Function
    Private Sub FrmGozareshLoole_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP
        ' In VB an unset (Nothing) string compares equal to "", so the lookup runs only when the
        ' caller set both codes.
        If PMEbteda <> "" And PMEnteha <> "" Then
            Me.TxtPMCodeEbteda.Text = PMEbteda
            Me.TxtPMCodeEnteha.Text = PMEnteha
            find_Gozaresh()
        End If

    End Sub
    Function Fun_gozareshLoole_Select_By_Loole_ID(ByVal Loole_ID As String) As DataTable
        Dim Tbl As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            With Cmd
                .CommandType = CommandType.Text
                .Connection = Con
                .CommandText = "SELECT * FROM gozareshLoole WHERE L_ID=@L_ID"
                .Parameters.Add("@L_ID", SqlDbType.NVarChar, 50).Value = Loole_ID
            End With
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            ' Fill leaves an already open connection open, which is why it is closed explicitly
            ' below.
            Adap.Fill(Tbl)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return Tbl
        Catch ex As Exception
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            ' Rethrows with Err.Number as the message text and the original exception as the inner
            ' one.
            Throw New Exception(Err.Number, ex)
        End Try
    End Function
    Function Fun_AmaliyatLooleMostanad_Tbl_Select_By_SAbtLoole_ID(ByVal SAbtLoole_ID As Guid) As DataTable
        Dim Tbl As New DataTable
        Try
            Cmd = New SqlCommand
            Con.Open()
            With Cmd
                .CommandType = CommandType.Text
                .Connection = Con
                .CommandText = "SELECT * FROM AmaliyatLooleMostanad_Tbl WHERE SAbtLoole_ID=@SAbtLoole_ID"
                .Parameters.Add("@SAbtLoole_ID", SqlDbType.UniqueIdentifier).Value = SAbtLoole_ID
            End With
            Adap.SelectCommand = Cmd
            Adap.SelectCommand.ExecuteNonQuery()
            Adap.Fill(Tbl)
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            Return Tbl
        Catch ex As Exception
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If
            ' Unlike the report query, this rethrow carries only Err.Number and no inner
            ' exception.
            Throw New Exception(Err.Number)
        End Try
    End Function

    Private Sub GridViewGozareshAmaliyateLoole_Tbl_CellClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles GridViewGozareshAmaliyateLoole_Tbl.CellClick
        ' Clicks on rows whose first cell is not a Guid load nothing; otherwise that cell is used
        ' as SAbtLoole_ID.
        If Me.GridViewGozareshAmaliyateLoole_Tbl.CurrentRow IsNot Nothing AndAlso TypeOf Me.GridViewGozareshAmaliyateLoole_Tbl.CurrentRow.Cells(0).Value Is Guid Then
            Me.GridViewAmaliyateLoole_Mostanadat.DataSource = Fun_AmaliyatLooleMostanad_Tbl_Select_By_SAbtLoole_ID(Me.GridViewGozareshAmaliyateLoole_Tbl.CurrentRow.Cells(0).Value)
        End If
    End Sub

    Private Sub GridViewAmaliyateLoole_Mostanadat_CellDoubleClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles GridViewAmaliyateLoole_Mostanadat.CellDoubleClick
        Dim Path As String
        ' Both base folders are read from the registry, and GetSetting returns "" when a key is
        ' missing.
        Path = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
        Dim Path1 As String
        Path1 = GetSetting("Vista_proj_1", "MySettings", "PathFile1", "")
        Try
            ' The file path is the base folder, "\MostanadatLoole\", then cells 0 and 4 joined
            ' directly; for example "D:\Docs", "abc" and ".pdf" give
            ' D:\Docs\MostanadatLoole\abc.pdf.
            Process.Start(Path + "\MostanadatLoole\" + Me.GridViewAmaliyateLoole_Mostanadat.CurrentRow.Cells(0).Value.ToString() + Me.GridViewAmaliyateLoole_Mostanadat.CurrentRow.Cells(4).Value.ToString())
        Catch
            ' Any failure on the first folder, including a missing file, retries under PathFile1
            ' before the message is shown.
            Try
                Process.Start(Path1 + "\MostanadatLoole\" + Me.GridViewAmaliyateLoole_Mostanadat.CurrentRow.Cells(0).Value.ToString() + Me.GridViewAmaliyateLoole_Mostanadat.CurrentRow.Cells(4).Value.ToString())
            Catch
                MsgBox("فایل در سیستم موجود نمی باشد", MsgBoxStyle.Critical, "اشکال")
            End Try

        End Try
       
    End Sub
End Class
