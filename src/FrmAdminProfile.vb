''' <summary>
''' Lets an administrator list, add, edit and delete profile rows for one person, each tied to a
''' Nahiye and Sherkat picked from cascading drop-downs. On load the grid is filled with profiles
''' limited to the comma-separated Mantaghe, Nahiye and Sherkat IDs the current user may see, then
''' the three drop-downs are bound in order. This_Profile_ID is the shared state: zero means Save
''' inserts, and a non-zero value set by a grid click means Save updates, Delete removes, and the
''' access-level dialog opens for that profile. Clear_form returns the form to insert mode.
''' </summary>
Public Class FrmAdminProfile
    Public This_Profile_ID As Integer = 0
    Public Personal_ID As Integer
    Public Personal_NameFamily As String
    Public Personal_Role_ID As Integer
    Private Manategh_id As Integer
    Private Navahi_id As Integer
    Private Sherkat_id As Integer
    Dim ObjAcl As New ACL
    Private Sub FrmAdminProfile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The Persian grid localization provider is installed before any grid is bound, so the
        ' grid's built-in texts use it from the first fill.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()
        Clear_form()
        ' The grid is filled before the drop-downs are bound, because its filter comes from the
        ' ACL lists and not from the drop-down selections.
        Show_All_Profile()
        Get_Manategh()
        Get_Navahi()
        Get_Sherkat()

        TxtFname.Text = Personal_NameFamily
    End Sub

    Private Sub Show_All_Profile()
        Dim Manategh_id As String = ""
        Dim Navahi_id As String = ""
        Dim Sherkat_ID As String = ""
        Dim ObjProfile As New ClsProfile
        Try
            ' Each ID list feeds the next query, so the order Mantaghe, Nahiye, Sherkat must stay;
            ' for example "3,7" from the first call narrows which Nahiye rows come back.
            Manategh_id = Get_Manategh_ID_List()
            Navahi_id = Get_Navahi_ID_List(Manategh_id)
            Sherkat_ID = Get_Sherkat_ID_List(Manategh_id, Navahi_id)
            GridViewPersonal_Tbl.DataSource = ObjProfile.Fun_Profile_Tbl_Select_ALL_user(Personal_ID, Manategh_id, Navahi_id, Sherkat_ID)
        Catch ex As Exception
            ' Any failure in building the lists or loading the grid only shows a message, and the
            ' grid keeps whatever it showed before.
            MsgBox("بروز مشکل هنگام نمایش پروفایل ها", vbInformation, "پروفایل ها")
        End Try

    End Sub
    Private Function Get_Manategh_ID_List() As String
        Dim ALL_Manategh As New DataTable
        ALL_Manategh = ObjAcl.Get_Current_Manategh(FrmBazres.Current_Personal_ID)
        ' The IDs are gathered for FrmBazres.Current_Personal_ID, not for Personal_ID, so the
        ' filter follows the logged-in user.
        Dim Result As String = IDs(ALL_Manategh, "Mantaghe_ID")
        Return Result
    End Function

    Private Function Get_Navahi_ID_List(Manategh_id As String) As String
        Dim ObjAcl As New ACL
        Dim ALL_Navahi As New DataTable
        ALL_Navahi = ObjAcl.Get_Current_Navahi(FrmBazres.Current_Personal_ID, Manategh_id)
        Dim Result As String = IDs(ALL_Navahi, "Nahiye_ID")
        Return Result
    End Function

    Private Function Get_Sherkat_ID_List(Manategh_id As String, Navahi_id As String) As String
        Dim ObjAcl As New ACL
        Dim ALL_Sherkat As New DataTable
        ALL_Sherkat = ObjAcl.Get_Current_Sherkat(FrmBazres.Current_Personal_ID, Manategh_id, Navahi_id)
        Dim Result As String = IDs(ALL_Sherkat, "Sherkat_ID")
        Return Result
    End Function
    Private Sub Get_Manategh()
        DrpManategh.DataSource = ObjAcl.Get_Current_Manategh
        DrpManategh.DisplayMember = "Mantaghe_Title"
        DrpManategh.ValueMember = "Mantaghe_ID"

        ' Preselecting the current user's Mantaghe here raises SelectedIndexChanged, which can
        ' load the Nahiye list before the explicit Get_Navahi call in the Load handler.
        Dim Manategh_id As Long = FrmBazres.Current_Manategh_ID
        DrpManategh.SelectedValue = Manategh_id

        ' Only a current Mantaghe ID of 120 unlocks this drop-down; for any other value the user
        ' stays on the preselected Mantaghe.
        If FrmBazres.Current_Manategh_ID = 120 Then
            DrpManategh.Enabled = True
        Else
            DrpManategh.Enabled = False
        End If
    End Sub
    Private Sub Get_Navahi()
        If DrpManategh.SelectedValue <> Nothing Then
            DrpNavahi.DataSource = ObjAcl.Get_Current_Navahi_with_Mantaghe(DrpManategh.SelectedValue)
            DrpNavahi.DisplayMember = "Nahiye_Title"
            DrpNavahi.ValueMember = "Nahiye_ID"
            ' Index 0 picks the first Nahiye row, and setting it raises DrpNavahi's change event,
            ' which cascades into loading the Sherkat list.
            DrpNavahi.SelectedIndex = 0
        End If
    End Sub

    Private Sub Get_Sherkat()
        If DrpNavahi.SelectedValue <> Nothing And DrpManategh.SelectedValue <> Nothing Then
            DrpSherkat.DataSource = ObjAcl.Get_Current_Sherkat(DrpNavahi.SelectedValue)
            DrpSherkat.DisplayMember = "Sherkat_Title"
            DrpSherkat.ValueMember = "Sherkat_ID"
            DrpSherkat.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Turns one column of every row into a comma-separated string; rows holding 3 and 7 give
    ''' "3,7", and an empty table gives a zero-length array, so the result is "".
    ''' </summary>
    Private Function IDs(dt As DataTable, FeildName As String) As String
        Dim ALLID(dt.Rows.Count - 1) As String
        For index As Integer = 0 To dt.Rows.Count - 1
            ALLID(index) = dt.Rows(index)("" + FeildName + "").ToString
        Next
        Return String.Join(",", ALLID)
    End Function


    Private Sub Clear_form()

        BtnDelete.Enabled = False
        RadButton1.Enabled = False
        ' Resetting the ID to zero makes the next Save call Insert instead of Update.
        This_Profile_ID = 0
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If This_Profile_ID = 0 Then
            Insert()
        Else
            Update()
        End If
    End Sub
    Private Sub Insert()
        Dim ObjProfile As New ClsProfile
        Try

            ' Only the Nahiye and Sherkat selections are stored; the Mantaghe comes through the
            ' chosen Nahiye.
            ObjProfile.Fun_Profile_Tbl_Insert(Personal_ID, DrpNavahi.SelectedValue, DrpSherkat.SelectedValue)
            Show_All_Profile()
            MsgBox("اطلاعات مورد نظر با موفقیت ثبت شد", MsgBoxStyle.Information, "پروفایل ها")
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام ثبت پروفایل ها", MsgBoxStyle.Information, "پروفایل ها")
        End Try

    End Sub

    Private Sub Update()
        Dim ObjProfile As New ClsProfile
        Try
            ObjProfile.Fun_Profile_Tbl_Update(This_Profile_ID, Personal_ID, DrpNavahi.SelectedValue, DrpSherkat.SelectedValue)
            Show_All_Profile()
            MsgBox("رکورد مورد نظر با موفیت به روز شد", MsgBoxStyle.Information, "پروفایل ها")
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام به روز رسانی پروفایل", MsgBoxStyle.Exclamation, "پروفایل ها")
        End Try

    End Sub

    Private Sub GridViewPersonal_Tbl_Click(sender As Object, e As EventArgs) Handles GridViewPersonal_Tbl.Click
        If GridViewPersonal_Tbl.SelectedRows.Count > 0 Then
            ' Loading a non-zero Profile_ID switches Save to update mode, and Personal_ID is
            ' replaced by the row's person as well.
            This_Profile_ID = CInt(GridViewPersonal_Tbl.CurrentRow.Cells("Profile_ID").Value.ToString)
            Personal_ID = CInt(GridViewPersonal_Tbl.CurrentRow.Cells("Personal_ID").Value.ToString)
            TxtFname.Text = GridViewPersonal_Tbl.CurrentRow.Cells("Name_Family").Value.ToString

            Sherkat_id = CInt(GridViewPersonal_Tbl.CurrentRow.Cells("Sherkat_ID").Value.ToString)
            Manategh_id = CInt(GridViewPersonal_Tbl.CurrentRow.Cells("Mantaghe_ID").Value.ToString)
            Navahi_id = CInt(GridViewPersonal_Tbl.CurrentRow.Cells("Nahiye_ID").Value.ToString)

            ' Selection is by title text, and each change cascades: choosing the Mantaghe reloads
            ' the Nahiye list, so the Nahiye must be found after it, and the Sherkat after that.
            DrpManategh.SelectedIndex = DrpManategh.FindString(GridViewPersonal_Tbl.CurrentRow.Cells("Mantaghe_Title").Value.ToString)
            DrpNavahi.SelectedIndex = DrpNavahi.FindString(GridViewPersonal_Tbl.CurrentRow.Cells("Nahiye_Title").Value.ToString)
            DrpSherkat.SelectedIndex = DrpSherkat.FindString(GridViewPersonal_Tbl.CurrentRow.Cells("Sherkat_Title").Value.ToString)



            BtnDelete.Enabled = True
            RadButton1.Enabled = True
        End If
    End Sub

    Private Sub DrpManategh_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpManategh.SelectedIndexChanged
        ' Errors in this handler, such as no selected item during rebinding, are skipped silently.
        On Error Resume Next
        ' While the data source is being set and before DisplayMember applies, item text is the
        ' row type name, so the cascade waits until real titles are shown.
        If DrpManategh.SelectedItem.Text <> "System.Data.DataRowView" Then
            Get_Navahi()
        End If

    End Sub

    Private Sub DrpNavahi_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpNavahi.SelectedIndexChanged
        On Error Resume Next
        If DrpNavahi.SelectedItem.Text <> "System.Data.DataRowView" Then
            Get_Sherkat()
        End If

    End Sub

    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        ' The profile ID is handed to the dialog's default instance before it opens; disposing it
        ' afterwards means the next open starts from a fresh form.
        FrmAdminAccessLevel.This_Profile_ID = This_Profile_ID
        FrmAdminAccessLevel.ShowDialog()
        FrmAdminAccessLevel.Dispose()
    End Sub

    Private Sub RadButton5_Click(sender As Object, e As EventArgs) Handles RadButton5.Click
        Clear_form()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click

        Dim ObjProfile As New ClsProfile
        ' The delete permission is checked against FrmBazres.My_ACL before any database access.
        If FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_کارمندان, ACL.Enum_Command.حذف) = False Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Exit Sub
        End If

        Dim dt As New DataTable
        Try
            dt = ObjProfile.Sub_AL_Tbl_Select_With_Profile_ID(This_Profile_ID)
            ' A profile that still has access-level rows is never deleted; the user is told and
            ' the method stops.
            If dt.Rows.Count > 0 Then
                MsgBox("این کاربر دارای اطلاعات زیر مجموعه می باشد و قابلیت حذف وجود ندارد", MsgBoxStyle.Information, "فعالیت")
                Exit Sub
            End If
            ObjProfile.Sub_Profile_Tbl_Delete_With_Profile_ID(This_Profile_ID)
            ' After a delete the form goes back to insert mode so the removed ID cannot be saved
            ' or deleted again.
            Clear_form()
            Show_All_Profile()
            MsgBox("فعالیت جدید با موفقیت به حذف شد", MsgBoxStyle.Information, "فعالیت")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
