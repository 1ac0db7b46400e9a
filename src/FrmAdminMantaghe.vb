''' <summary>
''' Lists, adds, edits and deletes Mantaghe records shown in a grid. Every action goes through one
''' shared ClsManategh_Tbl object, whose properties are set just before its insert, update, select
''' or delete call. This_Mantaghe_id holds the form's mode: -1 means a new record, and any other
''' value is the key of the row picked in the grid. Clicking a row enters edit mode and enables
''' Delete, and clearing the page returns to insert mode. Each write is gated by a permission check
''' on FrmBazres.My_ACL and followed by a full grid reload.
''' </summary>
Public Class FrmAdminMantaghe
    Dim ObjClsMantaghe_Tbl As New ClsManategh_Tbl
    ''' <summary>
    ''' Key of the selected row, or -1 when no row is selected; the single save button reads it to
    ''' choose between insert and update.
    ''' </summary>
    Dim This_Mantaghe_id As Integer = -1
    Private Sub FrmAdminMantaghe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sets the grid's localization provider before the grid is first filled.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP
        Mantaghe_Tbl_Select_ALL()
        Clear_Page_Mantaghe_Tbl()
    End Sub

    Sub Mantaghe_Tbl_Select_ALL()
        Try
            ' Rebinds the whole grid from a fresh query. It is called after every change so the
            ' grid matches the stored rows; on error the message is shown and the old data stays
            ' bound.
            GridViewMantaghe_Tbl.DataSource = ObjClsMantaghe_Tbl.Fun_Mantaghe_Tbl_Select_ALL
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub Clear_Page_Mantaghe_Tbl()
        TxtMantaghe_ID.Text = ""
        TxtMantaghe_Title.Text = ""
        ' Resetting the key to -1 is what puts the form back into insert mode.
        This_Mantaghe_id = -1
        BtnMantaghe_TblInsert.Text = "ثبت منطقه"
        BtnDelete.Enabled = False
    End Sub

    Private Sub BtnMantaghe_TblInsert_Click(sender As Object, e As EventArgs) Handles BtnMantaghe_TblInsert.Click
        Try
            ' A key of -1 means insert, checked against the add permission; any other value means
            ' update, checked against the edit permission.
            If This_Mantaghe_id = -1 Then
                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مناطق, ACL.Enum_Command.اضافه) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                Else
                    Insert_Mantaghe()
                End If
            Else
                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مناطق, ACL.Enum_Command.ویرایش) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                Else
                    Update_Mantaghe()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Insert_Mantaghe()
        Try
            ' Both boxes must be non-empty. A non-numeric ID makes CInt throw, and the Catch shows
            ' that as a message.
            If TxtMantaghe_Title.Text.Length < 1 Or TxtMantaghe_ID.Text.Length < 1 Then MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت") : Exit Sub
            ObjClsMantaghe_Tbl.Mantaghe_Title = TxtMantaghe_Title.Text
            ObjClsMantaghe_Tbl.Mantaghe_ID = CInt(TxtMantaghe_ID.Text)
            ObjClsMantaghe_Tbl.Sub_Mantaghe_Tbl_Insert()
            Mantaghe_Tbl_Select_ALL()
            MsgBox("فعالیت مورد نظر با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")
            Clear_Page_Mantaghe_Tbl()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Update_Mantaghe()
        Try
            If TxtMantaghe_Title.Text.Length < 1 Or TxtMantaghe_ID.Text.Length < 1 Then MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت") : Exit Sub
            ' The key comes from the selected row, not the ID box, so typing in the ID box does
            ' not change which row is updated.
            ObjClsMantaghe_Tbl.Mantaghe_ID = This_Mantaghe_id
            ObjClsMantaghe_Tbl.Mantaghe_Title = TxtMantaghe_Title.Text
            ObjClsMantaghe_Tbl.Sub_Mantaghe_Tbl_Update_With_Mantaghe_ID()
            ' The page is not cleared after an update, so the form stays in edit mode on the same
            ' row.
            Mantaghe_Tbl_Select_ALL()
            MsgBox("فعالیت جدید با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridViewMantaghe_Tbl_Click(sender As Object, e As EventArgs) Handles GridViewMantaghe_Tbl.Click
        If GridViewMantaghe_Tbl.CurrentRow Is Nothing Then Exit Sub
        ' For example, picking a row with Mantaghe_ID 5 sets the key to 5, so the next save
        ' updates row 5 and Delete targets it.
        This_Mantaghe_id = CInt(GridViewMantaghe_Tbl.CurrentRow.Cells("Mantaghe_ID").Value)
        TxtMantaghe_ID.Text = This_Mantaghe_id.ToString
        TxtMantaghe_Title.Text = GridViewMantaghe_Tbl.CurrentRow.Cells("Mantaghe_Title").Value.ToString
        BtnDelete.Enabled = True
        BtnMantaghe_TblInsert.Text = "به روز رسانی"
    End Sub

    Private Sub RadButton2_Click(sender As Object, e As EventArgs) Handles RadButton2.Click
        Clear_Page_Mantaghe_Tbl()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مناطق, ACL.Enum_Command.حذف) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
        Else
            Dim Dt As New DataTable
            Try
                ObjClsMantaghe_Tbl.Mantaghe_ID = This_Mantaghe_id
                ' If any Nahiye rows are returned for this key, the delete is refused and the user
                ' must remove them first.
                Dt = ObjClsMantaghe_Tbl.Fun_Nahiye_Tbl_Select_Fieids_By_Mantaghe_ID
                If Dt.Rows.Count > 0 Then MsgBox("این منطقه دارای ناحیه می باشد، برای حدف نمودن ابتدا فیلد های آن را حذف نمایید", MsgBoxStyle.Information, "فعالیت") : Exit Sub
                ObjClsMantaghe_Tbl.Sub_Mantaghe_Tbl_Delete_With_Mantaghe_ID()
                Mantaghe_Tbl_Select_ALL()
                Clear_Page_Mantaghe_Tbl()
                MsgBox("فعالیت جدید با موفقیت به حذف شد", MsgBoxStyle.Information, "فعالیت")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
End Class
