' Lists the records returned by ObjClsFaaliyat_Tbl in a grid and lets the user insert, edit or
' delete one. This_Faaliyat_id is the shared state that picks the mode: -1 means a new record, and
' any other value is the id of the grid row last clicked. Clicking a row fills the text boxes,
' turns the main button into an update button, enables delete and shows the groups button, and
' Clear_Page_Faaliyat_Tbl undoes all of that. Each write first asks FrmBazres.My_ACL for
' permission, then goes through ObjClsFaaliyat_Tbl and reloads the grid.
Imports Telerik.WinControls.UI.Localization

Public Class FrmAdminFaaliyat

    Dim ObjClsFaaliyat_Tbl As New ClsFaaliyat_Tbl()
    ''' <summary>
    ''' -1 is the sentinel for no selected row. Insert versus update in BtnFaaliyat_TblInsert_Click
    ''' is decided only by this value.
    ''' </summary>
    Dim This_Faaliyat_id As Integer = -1

    Private Sub FrmAdminFaaliyat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The grid localization provider is set before the first data load, so the grid's built-in
        ' texts come from PersianRGLP.
        Telerik.WinControls.Localization.LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()
        Faaliyat_Tbl_Select_ALL()
        Clear_Page_Faaliyat_Tbl()
    End Sub

    Public Sub Faaliyat_Tbl_Select_ALL()
        Try
            ' Each call replaces the whole data source. If the load throws, the message is shown
            ' and the grid keeps its previous contents.
            GridViewFaaliyat_Tbl.DataSource = ObjClsFaaliyat_Tbl.Fun_Faaliyat_Tbl_Select_ALL()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Clear_Page_Faaliyat_Tbl()
        TxtFaaliyate_Title.Text = ""
        TxtCode_Hamahangsazi.Text = ""
        TxtTedade_Akse_Morede_niyaz.Text = ""
        ' Resetting the id here makes the next press of the main button insert rather than update.
        This_Faaliyat_id = -1
        BtnFaaliyat_TblInsert.Text = "ثبت فعالیت"
        BtnDelete.Enabled = False
        BtnGroups.Visible = False
    End Sub

    Private Sub BtnFaaliyat_TblInsert_Click(sender As System.Object, e As System.EventArgs) Handles BtnFaaliyat_TblInsert.Click
        Try

            ' The mode also picks which ACL command is checked, so insert and update are permitted
            ' separately.
            If This_Faaliyat_id = -1 Then
                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.اضافه) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Exit Sub
                End If
                Insert_Faaliyat()
            Else
                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.ویرایش) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Exit Sub
                End If
                Update_Faaliyat()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Insert_Faaliyat()
        Try
            ' Only emptiness is checked here. Text such as "12" becomes 12 at the CInt below,
            ' while "abc" makes CInt throw, which is caught below and shown, and nothing is
            ' written.
            If TxtFaaliyate_Title.Text.Length < 1 Or TxtCode_Hamahangsazi.Text.Length < 1 Or TxtTedade_Akse_Morede_niyaz.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")
                Exit Sub
            End If
            ObjClsFaaliyat_Tbl.Faaliyate_Title = TxtFaaliyate_Title.Text
            ObjClsFaaliyat_Tbl.Code_Hamahangsazi = TxtCode_Hamahangsazi.Text
            ObjClsFaaliyat_Tbl.Tedade_Akse_Morede_niyaz = CInt(TxtTedade_Akse_Morede_niyaz.Text)
            ObjClsFaaliyat_Tbl.Sub_Faaliyat_Tbl_Insert()
            Faaliyat_Tbl_Select_ALL()
            MsgBox("فعالیت مورد نظر با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")
            ' Clearing after the insert returns the form to new-record mode.
            Clear_Page_Faaliyat_Tbl()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Update_Faaliyat()
        Try
            If TxtFaaliyate_Title.Text.Length < 1 Or TxtCode_Hamahangsazi.Text.Length < 1 Or TxtTedade_Akse_Morede_niyaz.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")
                Exit Sub
            End If
            ObjClsFaaliyat_Tbl.Faaliyat_ID = This_Faaliyat_id
            ObjClsFaaliyat_Tbl.Faaliyate_Title = TxtFaaliyate_Title.Text
            ObjClsFaaliyat_Tbl.Code_Hamahangsazi = TxtCode_Hamahangsazi.Text
            ObjClsFaaliyat_Tbl.Tedade_Akse_Morede_niyaz = CInt(TxtTedade_Akse_Morede_niyaz.Text)
            ' Unlike the insert path, the form is not cleared afterwards, so it stays in edit mode
            ' on the same id.
            ObjClsFaaliyat_Tbl.Sub_Faaliyat_Tbl_Update_With_Faaliyat_ID()
            Faaliyat_Tbl_Select_ALL()
            MsgBox("فعالیت جدید با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridViewFaaliyat_Tbl_Click(sender As System.Object, e As System.EventArgs) Handles GridViewFaaliyat_Tbl.Click
        If GridViewFaaliyat_Tbl.CurrentRow Is Nothing Then Exit Sub
        ' The cells are read by column name, so the data source must supply these column names.
        This_Faaliyat_id = CInt(GridViewFaaliyat_Tbl.CurrentRow.Cells("Faaliyat_ID").Value)
        TxtFaaliyate_Title.Text = GridViewFaaliyat_Tbl.CurrentRow.Cells("Faaliyate_Title").Value.ToString
        TxtCode_Hamahangsazi.Text = GridViewFaaliyat_Tbl.CurrentRow.Cells("Code_Hamahangsazi").Value.ToString
        TxtTedade_Akse_Morede_niyaz.Text = GridViewFaaliyat_Tbl.CurrentRow.Cells("Tedade_Akse_Morede_niyaz").Value.ToString

        BtnDelete.Enabled = True
        BtnFaaliyat_TblInsert.Text = "به روز رسانی"
        BtnGroups.Visible = True
    End Sub

    Private Sub RadButton2_Click(sender As System.Object, e As System.EventArgs) Handles RadButton2.Click
        Clear_Page_Faaliyat_Tbl()
    End Sub

    Private Sub BtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelete.Click
        ' This permission check runs before the Try, so the delete is refused before any database
        ' call.
        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.حذف) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        Dim dt As New DataTable
        Try
            ObjClsFaaliyat_Tbl.Faaliyat_ID = This_Faaliyat_id
            ' Deletion is refused while any dependent rows exist for this id, and those rows must
            ' be removed first.
            dt = ObjClsFaaliyat_Tbl.Fun_Faaliyat_Tbl_Select_Fieids_By_Faaliyat_ID
            If dt.Rows.Count > 0 Then
                MsgBox("این فعالیت دارای فیلد می باشد، برای حدف نمودن ابتدا فیلد های آن را حذف نمایید", MsgBoxStyle.Information, "فعالیت")
                Exit Sub
            End If

            ObjClsFaaliyat_Tbl.Sub_Faaliyat_Tbl_Delete_With_Faaliyat_ID()
            Faaliyat_Tbl_Select_ALL()
            Clear_Page_Faaliyat_Tbl()
            MsgBox("فعالیت جدید با موفقیت به حذف شد", MsgBoxStyle.Information, "فعالیت")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnGroups_Click(sender As System.Object, e As System.EventArgs) Handles BtnGroups.Click
        ' The id is handed over through the form's property before the modal dialog opens.
        ' Disposing the form afterwards means the next click gets a fresh instance.
        FrmBakhsh.Faaliyat_ID = This_Faaliyat_id
        FrmBakhsh.ShowDialog()
        FrmBakhsh.Dispose()
    End Sub
End Class
