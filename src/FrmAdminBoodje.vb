' Maintains Boodje rows in a Windows form: every row is listed in a Telerik grid, the Faaliyat,
' Manategh and Navahi dropdowns are filled from lookup queries, and one shared ClsBoodje object
' carries the field values for insert, update and delete. Clicking a grid row copies its values
' into the inputs and stores its id in This_Boodje_id, which switches the save button from insert
' to update and enables delete. Clear_Page_boodje_Tbl switches it back. Each write first asks
' FrmBazres.My_ACL for permission, and changing the Manategh selection reloads Navahi for that
' region.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Localization
Public Class FrmAdminBoodje
    ''' <summary>
    ''' Reused for every operation, so only the properties assigned before a call change; Boodje_ID
    ''' keeps whatever value was last set, including during an insert.
    ''' </summary>
    Dim ObjClsBoodje_Tbl As New ClsBoodje
    ''' <summary>
    ''' -1 means insert mode. Any other value is the Boodje_ID of the grid row currently loaded for
    ''' editing or deletion.
    ''' </summary>
    Dim This_Boodje_id As Integer = -1
    Dim ObjAcl As New ACL

    Private Sub FrmAdminBoodje_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim persianLocalizationProvider As New PersianRGLP

        ' CurrentProvider is static, so this switches every RadGridView in the application to the
        ' Persian strings, not only this form's grid.
        Telerik.WinControls.Localization.LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider = persianLocalizationProvider

        Me.boodje_Tbl_Select_ALL()
        Me.Clear_Page_boodje_Tbl()
        Me.Show_Faaliyat_List()
        ' Must run before Get_Navahi, which reads DrpManategh.SelectedValue to choose which Navahi
        ' to load.
        Me.Get_Manategh()
        Me.Get_Navahi()
    End Sub


    Private Sub Get_Navahi()
        ' With no region selected, DrpNavahi keeps its previous contents.
        If Me.DrpManategh.SelectedValue <> Nothing Then
            Try
                Me.DrpNavahi.DataSource = ObjAcl.Get_Current_Navahi_with_Mantaghe(Me.DrpManategh.SelectedValue)
            Catch ex As Exception
                Me.DrpNavahi.DataSource = Nothing
                MsgBox(ex.Message)
                ' Returning here skips setting the display members and index on a cleared data
                ' source.
                Exit Sub
            End Try
            Me.DrpNavahi.DisplayMember = "Nahiye_Title"
            Me.DrpNavahi.ValueMember = "Nahiye_ID"
            ' Selects the first nahiye, so loading a region replaces any earlier nahiye choice.
            Me.DrpNavahi.SelectedIndex = 0
        End If
    End Sub

    Private Sub Get_Manategh()
        Me.DrpManategh.DataSource = ObjAcl.Get_Current_Manategh()
        Me.DrpManategh.DisplayMember = "Mantaghe_Title"
        Me.DrpManategh.ValueMember = "Mantaghe_ID"
        ' Preselects the region stored on FrmBazres, and that selection then drives the Navahi
        ' list.
        Me.DrpManategh.SelectedValue = FrmBazres.Current_Manategh_ID
    End Sub


    Public Sub boodje_Tbl_Select_ALL()
        Try
            Me.GridViewBoodje_Tbl.DataSource = ObjClsBoodje_Tbl.Fun_viewboodje_Tbl_Select_ALL()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Public Sub Clear_Page_boodje_Tbl()
        Me.TxtTarikhS.Text = ""
        Me.txtTarikhE.Text = ""
        Me.txtTedad.Text = ""
        ' Resetting the id returns the save button to insert mode.
        This_Boodje_id = -1
        Me.BtnBoodje_TblInsert.Text = "ثبت"
        Me.BtnDelete.Enabled = False
    End Sub

    Private Sub Show_Faaliyat_List()
        Dim Objfaaliyat_Tbl As New ClsFaaliyat_Tbl
        Dim Dt_faaliyat As New DataTable
        Try
            Dt_faaliyat = Objfaaliyat_Tbl.Fun_Faaliyat_Tbl_Select_ALL()
            Me.DrpFaaliyat.DataSource = Dt_faaliyat
            Me.DrpFaaliyat.DisplayMember = "Faaliyate_Title"
            Me.DrpFaaliyat.ValueMember = "Faaliyat_ID"
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش بخش ها ", MsgBoxStyle.Exclamation, "بخش ها")
        End Try
    End Sub


    Private Sub BtnBoodje_TblInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBoodje_TblInsert.Click
        Try
            ' Insert needs the add right and update needs the edit right, both checked against the
            ' تعریف_فعالیت form entry.
            If This_Boodje_id = -1 Then
                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.اضافه) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Exit Sub
                End If
                Call Insert_boodje()
            Else
                If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.ویرایش) = False Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Exit Sub
                End If
                Call Update_boodje()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Insert_boodje()
        Try
            ' Only emptiness is checked, so any non-blank date text is accepted as entered.
            If Me.txtTarikhE.Text.Length < 1 Or Me.TxtTarikhS.Text.Length < 1 Or Me.txtTedad.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")
                Exit Sub
            End If
            Me.ObjClsBoodje_Tbl.Faaliyat_ID = Me.DrpFaaliyat.SelectedValue
            Me.ObjClsBoodje_Tbl.TarikhS = Me.TxtTarikhS.Text
            Me.ObjClsBoodje_Tbl.TarikhE = Me.txtTarikhE.Text
            ' Val reads leading digits only: "12abc" gives 12 and "abc" gives 0.
            Me.ObjClsBoodje_Tbl.Tedad = Val(Me.txtTedad.Text)
            Me.ObjClsBoodje_Tbl.Mantaghe_ID = Me.DrpManategh.SelectedValue
            Me.ObjClsBoodje_Tbl.Nahiye_ID = Me.DrpNavahi.SelectedValue
            Me.ObjClsBoodje_Tbl.Sub_boodje_Tbl_Insert()
            Me.boodje_Tbl_Select_ALL()
            MsgBox("فعالیت مورد نظر با موفقیت به روز شد", vbInformation, "فعالیت")
            ' An insert clears the form. An update leaves the fields and id in place, so the same
            ' row stays in edit mode.
            Call Me.Clear_Page_boodje_Tbl()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Update_boodje()
        Try
            If Me.txtTarikhE.Text.Length < 1 Or Me.TxtTarikhS.Text.Length < 1 Or Me.txtTedad.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation, "فعالیت")
                Exit Sub
            End If
            Me.ObjClsBoodje_Tbl.Boodje_ID = This_Boodje_id
            Me.ObjClsBoodje_Tbl.Faaliyat_ID = Me.DrpFaaliyat.SelectedValue
            Me.ObjClsBoodje_Tbl.TarikhS = Me.TxtTarikhS.Text
            Me.ObjClsBoodje_Tbl.TarikhE = Me.txtTarikhE.Text
            Me.ObjClsBoodje_Tbl.Tedad = Val(Me.txtTedad.Text)
            Me.ObjClsBoodje_Tbl.Mantaghe_ID = Me.DrpManategh.SelectedValue
            Me.ObjClsBoodje_Tbl.Nahiye_ID = Me.DrpNavahi.SelectedValue
            Me.ObjClsBoodje_Tbl.Sub_boodje_Tbl_Update_With_boodje_ID()
            Me.boodje_Tbl_Select_ALL()
            MsgBox("فعالیت جدید با موفقیت به روز شد", vbInformation, "فعالیت")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridViewBoodje_Tbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewBoodje_Tbl.Click
        If GridViewBoodje_Tbl.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' Cells are read by column name, so the grid's data source must expose Boodje_ID,
        ' Faaliyat_ID, TarikhS, TarikhE, Tedad, Mantaghe_ID and Nahiye_ID.
        This_Boodje_id = GridViewBoodje_Tbl.CurrentRow.Cells("Boodje_ID").Value
        Me.DrpFaaliyat.SelectedValue = GridViewBoodje_Tbl.CurrentRow.Cells("Faaliyat_ID").Value
        Me.TxtTarikhS.Text = GridViewBoodje_Tbl.CurrentRow.Cells("TarikhS").Value.ToString
        Me.txtTarikhE.Text = GridViewBoodje_Tbl.CurrentRow.Cells("TarikhE").Value.ToString
        Me.txtTedad.Text = GridViewBoodje_Tbl.CurrentRow.Cells("Tedad").Value.ToString
        ' Setting the region can raise SelectedIndexChanged, which reloads Navahi and selects
        ' index 0. Assigning Nahiye afterwards restores the row's own value.
        Me.DrpManategh.SelectedValue = GridViewBoodje_Tbl.CurrentRow.Cells("Mantaghe_ID").Value
        Me.DrpNavahi.SelectedValue = GridViewBoodje_Tbl.CurrentRow.Cells("Nahiye_ID").Value
        ' Delete is enabled only here, so it always acts on an id taken from a grid row.
        Me.BtnDelete.Enabled = True
        Me.BtnBoodje_TblInsert.Text = "به روز رسانی"
    End Sub

    Private Sub RadButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton2.Click
        Me.Clear_Page_boodje_Tbl()
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles BtnDelete.Click

        ' The permission check runs before any state changes, so a refused delete leaves the form
        ' as it was.
        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_فعالیت, ACL.Enum_Command.حذف) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If


        Dim DtboodjeTbl As New DataTable
        Try
            ObjClsBoodje_Tbl.Boodje_ID = Me.This_Boodje_id
            ObjClsBoodje_Tbl.Sub_Boodje_Tbl_Delete_With_Boodje_ID(This_Boodje_id)
            Me.boodje_Tbl_Select_ALL()
            ' Clearing after the delete drops the removed id and disables delete again.
            Call Me.Clear_Page_boodje_Tbl()
            MsgBox("فعالیت جدید با موفقیت به حذف شد", vbInformation, "فعالیت")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub GridViewBoodje_Tbl_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub DrpManategh_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpManategh.SelectedIndexChanged
        On Error Resume Next
        ' Get_Manategh assigns DataSource before DisplayMember, so the event can fire while item
        ' text is still the row's type name. Reloading is skipped in that state.
        If Me.DrpManategh.SelectedItem.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If
        Me.Get_Navahi()
    End Sub
End Class
