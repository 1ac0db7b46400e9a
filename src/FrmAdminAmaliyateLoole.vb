''' <summary>
''' Manages a table of pipe operations on a Telerik grid form, where each record has a title and a
''' coordination code, and supports adding, editing and deleting records. The form field
''' This_AmaliyateLoole_id holds the form's mode: -1 means a new entry, and any other value is the
''' ID of the row last clicked in the grid. Clicking a row fills the text boxes, enables Delete and
''' turns the save button into an update button. One shared ClsAmaliyateLoole_Tbl object carries
''' values into each database call, and the grid is reloaded after every change.
''' </summary>
Public Class FrmAdminAmaliyateLoole
    ' -------------------------------------- Grobale Forms---------------------------------------
    Dim ObjClsAmaliyateLoole_Tbl As New ClsAmaliyateLoole_Tbl
    ''' <summary>
    ''' -1 sends the save button to insert; a grid click replaces it with a real row ID.
    ''' </summary>
    Dim This_AmaliyateLoole_id As Integer = -1
    Private Sub FrmAdminAmaliyateLoole_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ------------------- For Localisooon RadGridView ------------------
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP
        ' ------------------- For Localisooon RadGridView ------------------
        AmaliyateLoole_Tbl_Select_ALL()
        Clear_Page_AmaliyateLoole_Tbl()
    End Sub
    Sub AmaliyateLoole_Tbl_Select_ALL()
        Try
            ' Binds the whole result set again on each call, so edits show only after this reload.
            GridViewAmaliyateLoole_Tbl.DataSource = ObjClsAmaliyateLoole_Tbl.Fun_AmaliyatLoole_Tbl_Select_ALL
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Sub Clear_Page_AmaliyateLoole_Tbl()
        ' Going back to -1 returns the save button to insert mode, and the caption change below
        ' matches that.
        This_AmaliyateLoole_id = -1
        TxtAmaliyateLoole_Title.Text = ""
        TxtCode_Hamahangsazi.Text = ""
        BtnAmaliyateLoole_TblInsert.Text = "ثبت فعالیت"
        BtnDelete.Enabled = False
    End Sub
    Private Sub BtnAmaliyateLoole_TblInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAmaliyateLoole_TblInsert.Click
        Try
            ' The caption alone decides nothing; only the stored ID chooses between insert and
            ' update.
            If This_AmaliyateLoole_id = -1 Then
                Insert_AmaliyateLoole()
            Else
                Update_AmaliyateLoole()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Insert_AmaliyateLoole()
        Try
            ' Both fields must be non-empty; otherwise a warning box (style 48) shows and nothing
            ' is saved.
            If TxtAmaliyateLoole_Title.Text.Length < 1 Or TxtCode_Hamahangsazi.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", 48, "عملیات روی لوله")
                Return
            End If
            ObjClsAmaliyateLoole_Tbl.AmaliyatLoole_Title = TxtAmaliyateLoole_Title.Text
            ObjClsAmaliyateLoole_Tbl.Code_Hamahangsazi = TxtCode_Hamahangsazi.Text
            ObjClsAmaliyateLoole_Tbl.Sub_AmaliyatLoole_Tbl_Insert()
            AmaliyateLoole_Tbl_Select_ALL()

            MsgBox("عملیات مورد نظر با موفقیت به روز شد", 64, "عملیات روی لوله")
            Clear_Page_AmaliyateLoole_Tbl()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Update_AmaliyateLoole()
        Try
            If TxtAmaliyateLoole_Title.Text.Length < 1 Or TxtCode_Hamahangsazi.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", 48, "عملیات روی لوله")
                Return
            End If
            ' The ID must be set on the shared object before the update call so the right row is
            ' changed.
            ObjClsAmaliyateLoole_Tbl.AmaliyatLoole_ID = This_AmaliyateLoole_id
            ObjClsAmaliyateLoole_Tbl.AmaliyatLoole_Title = TxtAmaliyateLoole_Title.Text
            ObjClsAmaliyateLoole_Tbl.Code_Hamahangsazi = TxtCode_Hamahangsazi.Text
            ObjClsAmaliyateLoole_Tbl.Sub_AmaliyatLoole_Tbl_Update_With_AmaliyatLoole_ID()
            AmaliyateLoole_Tbl_Select_ALL()
            MsgBox("عملیات جدید با موفقیت به روز شد", 64, "عملیات روی لوله")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub GridViewAmaliyateLoole_Tbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewAmaliyateLoole_Tbl.Click
        ' A click on a header or empty area leaves no usable current row, so the form state stays
        ' as it was.
        If GridViewAmaliyateLoole_Tbl.CurrentRow Is Nothing Then Return
        If GridViewAmaliyateLoole_Tbl.CurrentRow.Cells("AmaliyatLoole_ID").Value Is Nothing Then Return
        ' The cell value is converted implicitly to Integer here.
        This_AmaliyateLoole_id = GridViewAmaliyateLoole_Tbl.CurrentRow.Cells("AmaliyatLoole_ID").Value
        ' Convert.ToString turns a null or DBNull cell into an empty string instead of throwing.
        TxtAmaliyateLoole_Title.Text = Convert.ToString(GridViewAmaliyateLoole_Tbl.CurrentRow.Cells("AmaliyatLoole_Title").Value)
        TxtCode_Hamahangsazi.Text = Convert.ToString(GridViewAmaliyateLoole_Tbl.CurrentRow.Cells("Code_Hamahangsazi").Value)
        BtnDelete.Enabled = True
        BtnAmaliyateLoole_TblInsert.Text = "به روز رسانی"
    End Sub

    Private Sub RadButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton2.Click
        Clear_Page_AmaliyateLoole_Tbl()
    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Try
            ' Deletes the row last chosen in the grid; the button is enabled only after such a
            ' click.
            ObjClsAmaliyateLoole_Tbl.AmaliyatLoole_ID = This_AmaliyateLoole_id
            ObjClsAmaliyateLoole_Tbl.Sub_AmaliyatLoole_Tbl_Delete_With_AmaliyatLoole_ID()
            AmaliyateLoole_Tbl_Select_ALL()
            ' The page is cleared after the reload, so the form returns to insert mode with Delete
            ' disabled.
            Clear_Page_AmaliyateLoole_Tbl()
            MsgBox("عملیات جدید با موفقیت به حذف شد", 64, "عملیات روی لوله")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
