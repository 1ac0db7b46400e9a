' Maintains company records through a grid and an edit panel: the grid lists every company with
' its region and district, and clicking a row loads it into the title box and the two linked
' drop-downs. The field This_Sherkat_id decides the mode: -1 means the save button inserts, and
' any other value means it updates that record. Each insert, update or delete first asks
' FrmBazres.My_ACL for the matching permission, then passes values through ObjClsSherkat_Tbl and
' reloads the grid. The district list is filtered by the selected region, so the region must be
' chosen before the district.
Imports Telerik.WinControls
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI

Public Class FrmAdminSherkat
    Dim ObjAcl As New ACL
    Dim ObjClsSherkat_Tbl As New ClsSherkat_Tbl
    ''' <summary>
    ''' -1 marks insert mode; a grid click sets it to the row's id, and Clear_Page_Sherkat_Tbl sets
    ''' it back.
    ''' </summary>
    Dim This_Sherkat_id As Integer = -1

    Private Sub FrmAdminSherkat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP
        Sherkat_Tbl_Select_ALL()
        Clear_Page_Sherkat_Tbl()
        ' Regions are loaded before districts because Get_Navahi filters by the region selected
        ' here.
        Get_Manategh()
        Get_Navahi()

    End Sub

    Private Sub Get_Manategh()

        DrpManategh.DataSource = ObjAcl.Get_Current_Manategh()
        DrpManategh.DisplayMember = "Mantaghe_Title"
        DrpManategh.ValueMember = "Mantaghe_ID"

        ' Preselects the region held in FrmBazres.Current_Manategh_ID.
        Dim myACL_UserMantaghe_ID As Long = FrmBazres.Current_Manategh_ID
        DrpManategh.SelectedValue = myACL_UserMantaghe_ID

    End Sub

    Private Sub Get_Navahi()

        DrpNavahi.DataSource = ObjAcl.Get_Current_Navahi_with_Mantaghe(DrpManategh.SelectedValue)
        DrpNavahi.DisplayMember = "Nahiye_Title"
        DrpNavahi.ValueMember = "Nahiye_ID"
        ' Selects the first district, so a value exists right after each reload.
        DrpNavahi.SelectedIndex = 0

    End Sub

    Private Sub DrpManategh_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpManategh.SelectedIndexChanged
        ' Errors in this handler are ignored, so a change fired while the list is still binding
        ' cannot stop the form.
        On Error Resume Next
        ' An item whose text is the row type name has no display text applied yet, so the district
        ' reload is skipped for it.
        If DrpManategh.SelectedItem.Text = "System.Data.DataRowView" Then Exit Sub
        Get_Navahi()
    End Sub

    Sub Sherkat_Tbl_Select_ALL()
        Try
            GridViewSherkat_Tbl.DataSource = ObjClsSherkat_Tbl.Fun_Sherkat_Tbl_Select_ALL_MantagheNahiye
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub Clear_Page_Sherkat_Tbl()
        TxtSherkat_Title.Text = ""
        This_Sherkat_id = -1
        BtnSherkat_TblInsert.Text = "ثبت شرکت"
        BtnDelete.Enabled = False
    End Sub

    Private Sub BtnSherkat_TblInsert_Click(sender As System.Object, e As System.EventArgs) Handles BtnSherkat_TblInsert.Click

        Try
            ' -1 means no row was picked, so this is a new company and needs the add permission;
            ' otherwise the edit permission is checked.
            If This_Sherkat_id = -1 Then
                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_پیمانکاران, ACL.Enum_Command.اضافه) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Exit Sub
                End If
                Insert_Sherkat()
            Else
                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_پیمانکاران, ACL.Enum_Command.ویرایش) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Exit Sub
                End If
                Update_Sherkat()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Insert_Sherkat()

        Try
            ' Rejects an empty title, or a drop-down item that still shows the row type name
            ' instead of a title.
            If TxtSherkat_Title.Text.Length < 1 Or
                DrpManategh.SelectedItem.Text = "System.Data.DataRowView" Or
                DrpNavahi.SelectedItem.Text = "System.Data.DataRowView" Then

                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")
                Exit Sub
            End If

            ObjClsSherkat_Tbl.Sherkat_Title = TxtSherkat_Title.Text
            ' Only the district id is stored; the region serves just to filter the district list.
            ObjClsSherkat_Tbl.Nahiye_ID = DrpNavahi.SelectedValue
            ObjClsSherkat_Tbl.Sub_Sherkat_Tbl_Insert()

            Sherkat_Tbl_Select_ALL()
            MsgBox("فعالیت مورد نظر با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")
            Clear_Page_Sherkat_Tbl()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Update_Sherkat()

        Try

            If TxtSherkat_Title.Text.Length < 1 Or
                DrpManategh.SelectedItem.Text = "System.Data.DataRowView" Or
                DrpNavahi.SelectedItem.Text = "System.Data.DataRowView" Then

                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")

                Exit Sub

            End If

            ObjClsSherkat_Tbl.Sherkat_ID = This_Sherkat_id
            ObjClsSherkat_Tbl.Sherkat_Title = TxtSherkat_Title.Text
            ' Val turns the selected value into a number, giving 0 when it is not numeric.
            ObjClsSherkat_Tbl.Nahiye_ID = Val(DrpNavahi.SelectedValue)
            ObjClsSherkat_Tbl.Sub_Sherkat_Tbl_Update_With_Sherkat_ID()


            Sherkat_Tbl_Select_ALL()
            MsgBox("فعالیت جدید با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")
            ' The page is not cleared, so the form stays in edit mode with the same id, and a
            ' second click updates the same record again.
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub GridViewSherkat_Tbl_Click(sender As Object, e As System.EventArgs) Handles GridViewSherkat_Tbl.Click
        If GridViewSherkat_Tbl.CurrentRow Is Nothing Then Exit Sub
        This_Sherkat_id = GridViewSherkat_Tbl.CurrentRow.Cells("Sherkat_ID").Value
        TxtSherkat_Title.Text = GridViewSherkat_Tbl.CurrentRow.Cells("Sherkat_Title").Value.ToString
        ' Region is set before district because changing the region reloads the district list
        ' through DrpManategh_SelectedIndexChanged, which would otherwise replace the district
        ' just chosen with the first entry.
        DrpManategh.SelectedValue = GridViewSherkat_Tbl.CurrentRow.Cells("Mantaghe_ID").Value
        DrpNavahi.SelectedValue = GridViewSherkat_Tbl.CurrentRow.Cells("Nahiye_ID").Value

        BtnDelete.Enabled = True
        BtnSherkat_TblInsert.Text = "به روز رسانی"
    End Sub

    Private Sub RadButton2_Click(sender As Object, e As System.EventArgs) Handles RadButton2.Click
        Clear_Page_Sherkat_Tbl()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As System.EventArgs) Handles BtnDelete.Click

        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_پیمانکاران, ACL.Enum_Command.حذف) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If

        Dim Dt_Fun_Field_Tbl_Select_ALL_Parvande As New DataTable
        Try

            ObjClsSherkat_Tbl.Sherkat_ID = This_Sherkat_id
            ' A company that still has any profile rows is not deleted; the user must remove those
            ' first.
            Dt_Fun_Field_Tbl_Select_ALL_Parvande = ObjClsSherkat_Tbl.Fun_Profile_Tbl_Select_ALL(This_Sherkat_id)
            If Dt_Fun_Field_Tbl_Select_ALL_Parvande.Rows.Count > 0 Then
                MsgBox("این شرکت دارای پرسنل زیر مجموعه می باشد، برای حذف نمودن ابتدا فیلد های آن را حذف نمایید", MsgBoxStyle.Information, "فعالیت")
                Exit Sub
            End If

            ' Deletes by the Sherkat_ID assigned above, which is the row last picked in the grid.
            ObjClsSherkat_Tbl.Sub_Sherkat_Tbl_Delete_With_Sherkat_ID()
            Sherkat_Tbl_Select_ALL()
            Clear_Page_Sherkat_Tbl()
            MsgBox("فعالیت جدید با موفقیت حذف شد", MsgBoxStyle.Information, "فعالیت")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
