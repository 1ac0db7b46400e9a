''' <summary>
''' Lists, adds, renames and deletes Bakhsh records that belong to one Faaliyat, through a Telerik
''' grid and a single text box. Every database call goes through a new ClsBakhsh_Tbl instance.
''' This_Bakhsh_ID holds the form's mode: clicking a grid row loads that row and switches Save to
''' updating it, while clear_form switches back to inserting. After each successful change, the grid
''' is reloaded and the form is cleared.
''' </summary>
Public Class FrmBakhsh
    ''' <summary>
    ''' Set by the caller before the form loads. Show_all uses it to filter the list, and Insert
    ''' attaches new rows to it.
    ''' </summary>
    Public Faaliyat_ID As Integer
    ''' <summary>
    ''' -1 means no row is selected, so Save inserts. Any other value is the Bakhsh_ID of the
    ''' clicked grid row, so Save updates that row.
    ''' </summary>
    Dim This_Bakhsh_ID As Integer = -1
    Private Sub FrmBakhsh_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Show_all()
    End Sub
    ''' <summary>
    ''' Returns the form to insert mode. Disabling Delete keeps it from running while the ID is -1.
    ''' </summary>
    Private Sub clear_form()
        TxtBakhsh.Text = ""
        This_Bakhsh_ID = -1
        BtnSave.Text = "ثبت بخش"
        BtnDelete.Enabled = False
    End Sub
    Private Sub Show_all()
        Dim Ob_Bakhsh_Tbl As New ClsBakhsh_Tbl
        Dim DT As New DataTable
        Try
            Ob_Bakhsh_Tbl.Faaliyat_ID = Faaliyat_ID
            ' Only rows for the current Faaliyat_ID are returned. They are rebound after every
            ' insert, update and delete.
            DT = Ob_Bakhsh_Tbl.Fun_Bakhsh_Tbl_Select_ALL
            GridDasturat.DataSource = DT
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Try
            ' For example, after a row with Bakhsh_ID 7 is clicked, the ID is 7, so Update runs.
            ' After New, the ID is -1, so Insert runs.
            If This_Bakhsh_ID = -1 Then
                Insert()
            Else
                Update()
            End If
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام به روز رسانی بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
 
    End Sub
    Private Sub Insert()
        Dim Ob_Bakhsh_Tbl As New ClsBakhsh_Tbl
  
        Try
            ' Only an empty box is rejected. The text is otherwise stored exactly as typed.
            If TxtBakhsh.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")
                Exit Sub
            End If
            Ob_Bakhsh_Tbl.Bakhsh_Title = TxtBakhsh.Text
            Ob_Bakhsh_Tbl.Faaliyat_ID = Faaliyat_ID
            Ob_Bakhsh_Tbl.Sub_Bakhsh_Tbl_Insert()
            Show_all()
            MsgBox("بخش جدید با موفقیت به ثبت شد", MsgBoxStyle.Information, "بخش")
            clear_form()
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام ثبت بخش جدید ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub
    Private Sub Update()
        Dim Ob_Bakhsh_Tbl As New ClsBakhsh_Tbl

        Try
            If TxtBakhsh.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")
                Exit Sub
            End If
            Ob_Bakhsh_Tbl.Bakhsh_Title = TxtBakhsh.Text
            ' The update is keyed by Bakhsh_ID alone, so Faaliyat_ID is not set here.
            Ob_Bakhsh_Tbl.Bakhsh_ID = This_Bakhsh_ID
            Ob_Bakhsh_Tbl.Sub_Bakhsh_Tbl_Update_With_Bakhsh_ID()
            Show_all()
            MsgBox("بخش جدید با موفقیت به به روز شد شد", MsgBoxStyle.Information, "بخش")
            clear_form()
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام ثبت بخش جدید ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub
  

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        Dim Ob_Bakhsh_Tbl As New ClsBakhsh_Tbl
        Dim DT_Bakhsh_Tbl As New DataTable

        Try
            Ob_Bakhsh_Tbl.Bakhsh_ID = This_Bakhsh_ID
            ' Any row returned here blocks the delete, so dependent field rows must be removed
            ' first.
            DT_Bakhsh_Tbl = Ob_Bakhsh_Tbl.Fun_Bakhsh_Tbl_Select_By_Bakhsh_ID_Field()
            If DT_Bakhsh_Tbl.Rows.Count > 0 Then
                MsgBox("این بخش دارای فیلد می باشد، برای حدف نمودن ابتدا فیلد های آن را حذف نمایید", MsgBoxStyle.Information, "فعالیت")
                Exit Sub
            End If
            Ob_Bakhsh_Tbl.Sub_Bakhsh_Tbl_Delete_With_Bakhsh_ID()
            Show_all()
            clear_form()
            MsgBox("فعالیت جدید با موفقیت به حذف شد", MsgBoxStyle.Information, "فعالیت")
        Catch ex As Exception
            ' Unlike the other handlers, this shows the raw exception text.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        clear_form()
    End Sub

    Private Sub GridDasturat_CellClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles GridDasturat.CellClick
        ' There may be no current row, for example when the grid is empty.
        If GridDasturat.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' These column names must match the columns returned by Fun_Bakhsh_Tbl_Select_ALL, or the
        ' lookup fails.
        This_Bakhsh_ID = GridDasturat.CurrentRow.Cells.Item("Bakhsh_ID").Value
        TxtBakhsh.Text = GridDasturat.CurrentRow.Cells.Item("Bakhsh_Title").Value
        BtnDelete.Enabled = True
        BtnSave.Text = "به روز رسانی"
    End Sub
End Class
