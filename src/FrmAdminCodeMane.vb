' A Windows form for maintaining code records through a single ClsCodeMane_Tbl object. On load,
' every row is loaded into a grid. Clicking a row copies its fields into the edit controls and
' records its id in This_Code_Mane_id. The save button inserts when that id is -1 and updates
' otherwise, and each action first passes a permission check through FrmBazres.My_ACL. Delete
' refuses when Fun_Dastour_Tbl_Select_With_Code_Mane returns dependent rows, and the grid is
' reloaded after every successful change.
Imports Telerik.WinControls.Localization
Imports Telerik.WinControls.UI.Localization
Public Class FrmAdminCodeMane
    ''' <summary>
    ''' Shared by insert, update and delete: its properties are set just before each data call, so
    ''' they carry whatever the last operation left in them.
    ''' </summary>
    Private ObjClsCode_Mane_Tbl As New ClsCodeMane_Tbl
    ''' <summary>
    ''' Holds the id of the row picked in the grid; -1 puts the form in insert mode.
    ''' </summary>
    Private This_Code_Mane_id As Integer = -1
    Private Sub FrmAdminCodeMane_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Installs PersianRGLP as the RadGrid localization provider before the grid is first
        ' filled.
        LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = New PersianRGLP
        Code_Mane_Tbl_Select_ALL()
        Clear_Page_Code_Mane_Tbl()
        DropDownListBazdar.SelectedValue = 0
    End Sub

    Public Sub Code_Mane_Tbl_Select_ALL()
        Try
            ' If loading fails, the error is shown and the grid keeps its previous data source.
            GridViewCode_Mane_Tbl.DataSource = ObjClsCode_Mane_Tbl.Fun_CodeMane_Tbl_Select_ALL()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Clear_Page_Code_Mane_Tbl()
        TxtCode_Mane_Title.Text = ""
        TxtCode_Hamahangsazi.Text = ""
        TxtVazn.Text = ""
        TxtNomre.Text = ""
        DropDownListBazdar.SelectedValue = 0
        ' Resetting the id to -1 switches the save button back to insert. Delete is disabled
        ' because no row is selected.
        This_Code_Mane_id = -1
        BtnCode_Mane_TblInsert.Text = "ثبت"
        BtnDelete.Enabled = False
    End Sub

    Private Sub BtnCode_Mane_TblInsert_Click(sender As System.Object, e As System.EventArgs) Handles BtnCode_Mane_TblInsert.Click
        Try
            ' The id chooses the action, and each branch checks its own ACL command. A denial
            ' exits before any field is read.
            If This_Code_Mane_id = -1 Then
                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.اضافه) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Exit Sub
                End If
                Insert_CodeMane()
            Else
                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.ویرایش) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Exit Sub
                End If
                Update_CodeMane()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Insert_CodeMane()
        Try
            ' Only the title and TxtCode_Hamahangsazi are required. TxtVazn and TxtNomre go
            ' through Val, so "abc" becomes 0 and "12x" becomes 12.
            If TxtCode_Mane_Title.Text.Length < 1 Or TxtCode_Hamahangsazi.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")
                Exit Sub
            End If
            ObjClsCode_Mane_Tbl.Mane_Title = TxtCode_Mane_Title.Text
            ObjClsCode_Mane_Tbl.Code_Hamahangsazi = TxtCode_Hamahangsazi.Text
            ' Stores the drop-down position, not its value. With nothing selected this is -1,
            ' which the grid click handler later treats as no selection.
            ObjClsCode_Mane_Tbl.Bazdar = DropDownListBazdar.SelectedIndex
            ObjClsCode_Mane_Tbl.Vazn = Val(TxtVazn.Text)
            ObjClsCode_Mane_Tbl.Nomre = Val(TxtNomre.Text)
            ObjClsCode_Mane_Tbl.Sub_CodeMane_Tbl_Insert()
            ' The grid is reloaded before clearing so the new row appears while the form returns
            ' to insert mode.
            Code_Mane_Tbl_Select_ALL()
            MsgBox("فعالیت مورد نظر با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")
            Clear_Page_Code_Mane_Tbl()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Update_CodeMane()
        Try
            If TxtCode_Mane_Title.Text.Length < 1 Or TxtCode_Hamahangsazi.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")
                Exit Sub
            End If
            ' Uses the id from the last grid click. Unlike insert, the page is not cleared
            ' afterwards, so further saves keep updating this record.
            ObjClsCode_Mane_Tbl.Code_Mane_ID = This_Code_Mane_id
            ObjClsCode_Mane_Tbl.Mane_Title = TxtCode_Mane_Title.Text
            ObjClsCode_Mane_Tbl.Code_Hamahangsazi = TxtCode_Hamahangsazi.Text
            ObjClsCode_Mane_Tbl.Bazdar = DropDownListBazdar.SelectedIndex
            ObjClsCode_Mane_Tbl.Vazn = Val(TxtVazn.Text)
            ObjClsCode_Mane_Tbl.Nomre = Val(TxtNomre.Text)

            ObjClsCode_Mane_Tbl.Sub_CodeMane_Tbl_Update_With_CodeMane_ID()
            Code_Mane_Tbl_Select_ALL()
            MsgBox("فعالیت جدید با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridViewCode_Mane_Tbl_Click(sender As System.Object, e As System.EventArgs) Handles GridViewCode_Mane_Tbl.Click
        If GridViewCode_Mane_Tbl.CurrentRow Is Nothing Then Exit Sub
        ' The cell value is converted implicitly to Integer. It drives the save button and delete
        ' from here on.
        This_Code_Mane_id = GridViewCode_Mane_Tbl.CurrentRow.Cells("Code_Mane_ID").Value
        TxtCode_Mane_Title.Text = GridViewCode_Mane_Tbl.CurrentRow.Cells("Mane_Title").Value.ToString
        TxtCode_Hamahangsazi.Text = GridViewCode_Mane_Tbl.CurrentRow.Cells("Code_Hamahangsazi").Value.ToString
        TxtVazn.Text = GridViewCode_Mane_Tbl.CurrentRow.Cells("Vazn").Value.ToString
        TxtNomre.Text = GridViewCode_Mane_Tbl.CurrentRow.Cells("Nomre").Value.ToString
        ' The stored Bazdar value is used as an index into the drop-down items: 0 (first item) or
        ' 1 (second item), matching the SelectedIndex saved on insert and update; -1 means none.
        Dim BazdarIndex As Integer = CInt(GridViewCode_Mane_Tbl.CurrentRow.Cells("Bazdar").Value)
        If BazdarIndex >= 0 Then
            DropDownListBazdar.Items(BazdarIndex).Selected = True
        Else
            DropDownListBazdar.SelectedIndex = -1
        End If
        ' Selecting a row enables delete and relabels the save button, matching the non -1 id.
        BtnDelete.Enabled = True
        BtnCode_Mane_TblInsert.Text = "به روز رسانی"
    End Sub

    Private Sub RadButton2_Click(sender As System.Object, e As System.EventArgs) Handles RadButton2.Click
        ' Returns the form to insert mode without saving anything.
        Clear_Page_Code_Mane_Tbl()
    End Sub

    Private Sub BtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelete.Click
        ' The permission check runs before any data access.
        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.حذف) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If
        Dim Dt As New DataTable
        Try
            ObjClsCode_Mane_Tbl.Code_Mane_ID = This_Code_Mane_id
            ' Looks for rows that reference this id. Any hit blocks the delete so referenced codes
            ' are never removed.
            Dt = ObjClsCode_Mane_Tbl.Fun_Dastour_Tbl_Select_With_Code_Mane
            If Dt.Rows.Count > 0 Then
                MsgBox("از این کد مانع در نرم افزار استفاده شده است و امکان حذف آن وجود ندارد", MsgBoxStyle.Information, "فعالیت")
                Exit Sub
            End If
            ObjClsCode_Mane_Tbl.Sub_Code_Mane_Tbl_Delete_With_Code_Mane_ID(This_Code_Mane_id)
            Code_Mane_Tbl_Select_ALL()
            ' Clearing after the reload drops the deleted id, so delete is disabled again.
            Clear_Page_Code_Mane_Tbl()
            MsgBox("فعالیت جدید با موفقیت به حذف شد", MsgBoxStyle.Information, "فعالیت")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
