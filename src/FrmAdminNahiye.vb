' Lets the user list, add, edit and delete Nahiye records held by ClsNahiye_Tbl, each tied to a
' Mantaghe picked from a drop-down. Load fills the grid, resets the editor and binds the
' drop-down. Clicking a grid row loads that record into the editor and switches the form into
' update mode. The field This_Nahiye_id holds the mode shared by all handlers: -1 means the main
' button inserts, and any other value means it updates or deletes that record. Each write first
' asks FrmBazres.My_ACL for permission, then refreshes the grid.
Imports Telerik.WinControls.Localization
Imports Telerik.WinControls.UI.Localization


Public Class FrmAdminNahiye
    Dim ObjAcl As New ACL
    Dim ObjClsNahiye_Tbl As New ClsNahiye_Tbl
    ''' <summary>
    ''' -1 marks insert mode; a grid click stores the selected row's Nahiye_ID here and
    ''' Clear_Page_Nahiye_Tbl resets it to -1.
    ''' </summary>
    Dim This_Nahiye_id As Integer = -1

    Private Sub FrmAdminNahiye_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Installs PersianRGLP as the current RadGrid localization provider before the grid is
        ' filled.
        LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP
        Nahiye_Tbl_Select_ALL()
        Clear_Page_Nahiye_Tbl()
        Get_Manategh()
    End Sub


    Private Sub Get_Manategh()
        DrpManategh.DataSource = ObjAcl.Get_Current_Manategh
        DrpManategh.DisplayMember = "Mantaghe_Title"
        DrpManategh.ValueMember = "Mantaghe_ID"
        Dim Manategh_ID As Long = FrmBazres.Current_Manategh_ID
        ' The value is set after DataSource and ValueMember, so it is matched against the bound
        ' Mantaghe_ID column.
        DrpManategh.SelectedValue = Manategh_ID
    End Sub

    Sub Nahiye_Tbl_Select_ALL()
        Try
            GridViewNahiye_Tbl.DataSource = ObjClsNahiye_Tbl.Fun_Nahiye_Tbl_Select_ALL()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub Clear_Page_Nahiye_Tbl()
        TxtNahiye_Title.Text = ""
        This_Nahiye_id = -1
        BtnNahiye_TblInsert.Text = "ثبت ناحیه"
        BtnDelete.Enabled = False
    End Sub

    Private Sub BtnNahiye_TblInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNahiye_TblInsert.Click
        Try
            ' Branches on This_Nahiye_id: -1 inserts and any other value updates, and each path
            ' has its own ACL command check.
            If This_Nahiye_id = -1 Then

                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.نواحی, ACL.Enum_Command.اضافه) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Return
                End If

                Insert_Nahiye()
            Else

                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.نواحی, ACL.Enum_Command.ویرایش) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Return
                End If

                Update_Nahiye()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Insert_Nahiye()
        Try
            ' Rejects an empty title, and also a drop-down item whose text is the bound row's type
            ' name rather than a Mantaghe_Title.
            If TxtNahiye_Title.Text.Length < 1 Or DrpManategh.SelectedItem.Text = "System.Data.DataRowView" Then
                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")
                Return
            End If
            ObjClsNahiye_Tbl.Nahiye_Title = TxtNahiye_Title.Text
            ObjClsNahiye_Tbl.Mantaghe_ID = CInt(DrpManategh.SelectedValue)
            ' Title and Mantaghe_ID are assigned on the shared ObjClsNahiye_Tbl before this call,
            ' which takes no arguments.
            ObjClsNahiye_Tbl.Sub_Nahiye_Tbl_Insert()
            Nahiye_Tbl_Select_ALL()
            MsgBox("فعالیت مورد نظر با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")
            ' Clearing returns the form to insert mode, so the next click adds a new record.
            Clear_Page_Nahiye_Tbl()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Update_Nahiye()
        Try
            If TxtNahiye_Title.Text.Length < 1 Or DrpManategh.SelectedItem.Text = "System.Data.DataRowView" Then
                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")
                Return
            End If
            ' Copies the id from the last grid row click, so the update targets the record
            ' currently loaded in the editor.
            ObjClsNahiye_Tbl.Nahiye_ID = This_Nahiye_id
            ObjClsNahiye_Tbl.Nahiye_Title = TxtNahiye_Title.Text
            ' Val first turns the selected value into a Double, and CInt then rounds it; for
            ' example, 3 becomes 3.0 and then 3.
            ObjClsNahiye_Tbl.Mantaghe_ID = CInt(Val(DrpManategh.SelectedValue))
            ObjClsNahiye_Tbl.Sub_Nahiye_Tbl_Update_With_Nahiye_ID()
            Nahiye_Tbl_Select_ALL()
            MsgBox("فعالیت جدید با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridViewNahiye_Tbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewNahiye_Tbl.Click
        ' A click is ignored when no row is current.
        If GridViewNahiye_Tbl.CurrentRow Is Nothing Then Return
        ' Setting a non-negative id here switches the main button to update mode, and the delete
        ' button is enabled for it.
        This_Nahiye_id = GridViewNahiye_Tbl.CurrentRow.Cells("Nahiye_ID").Value
        TxtNahiye_Title.Text = GridViewNahiye_Tbl.CurrentRow.Cells("Nahiye_Title").Value.ToString
        DrpManategh.SelectedValue = GridViewNahiye_Tbl.CurrentRow.Cells("Mantaghe_ID").Value
        BtnDelete.Enabled = True
        BtnNahiye_TblInsert.Text = "به روز رسانی"
    End Sub

    Private Sub RadButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton2.Click
        ' Drops any loaded row and returns the form to insert mode.
        Clear_Page_Nahiye_Tbl()
    End Sub

    Private Sub BtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelete.Click
        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.نواحی, ACL.Enum_Command.حذف) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Return
        End If


        Dim _Data_Table As New DataTable
        Try
            ObjClsNahiye_Tbl.Nahiye_ID = This_Nahiye_id
            ' Looks up rows linked to this Nahiye_ID; if any row is returned, the delete stops and
            ' a message is shown.
            _Data_Table = ObjClsNahiye_Tbl.Fun_Sherkat_Tbl_Select_ALL(This_Nahiye_id)
            If _Data_Table.Rows.Count > 0 Then
                MsgBox("این ناحیه دارای شرکت زیر مجموعه می باشد، برای حذف نمودن ابتدا فیلد های آن را حذف نمایید", MsgBoxStyle.Information, "فعالیت")
                Return
            End If
            ' Nahiye_ID was set on the shared object before the check, so the delete uses the
            ' loaded record.
            ObjClsNahiye_Tbl.Sub_Nahiye_Tbl_Delete_With_Nahiye_ID()
            Nahiye_Tbl_Select_ALL()
            Clear_Page_Nahiye_Tbl()
            MsgBox("فعالیت جدید با موفقیت به حذف شد", MsgBoxStyle.Information, "فعالیت")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
