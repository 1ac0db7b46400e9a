' Keeps a list of roles, each with a title and a grade, and lets the user add, edit or delete a
' role or open its access-level settings. Every successful write reloads the grid from
' ClsRole_Tbl. Clicking a row copies it into the text boxes and stores its id in This_Role_ID.
' That id stays -1 while no row is selected, and it decides whether saving inserts or updates and
' which role delete and the access-level dialog act on. Each write is first checked against
' FrmBazres.My_ACL.
Imports TELERIK_DATA
Public Class FrmAdminRole
    ''' <summary>
    ''' -1 means no role is selected; clear_form resets it and GridDasturat_Click sets it from the
    ''' clicked row.
    ''' </summary>
    Dim This_Role_ID As Integer = -1
    Private Sub FrmAdminRole_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is filled first, then clear_form puts the form into new-role mode with delete
        ' and access-level disabled.
        Show_all()
        clear_form()
    End Sub
    Private Sub clear_form()
        TxtRole.Text = ""
        This_Role_ID = -1
        BtnSave.Text = "ثبت نقش"
        BtnDelete.Enabled = False
        BtnAccessLevel.Enabled = False
    End Sub
    Private Sub Show_all()
        Dim MyData = New ClsRole_Tbl
        Dim Dt As New DataTable
        Try
            Dt = MyData.Fun_Role_Tbl_Select_ALL
            ' If the select throws, the grid keeps whatever source it had before.
            GridDasturat.DataSource = Dt
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام نمایش نقش ها ", vbExclamation, "نقش ها")
        End Try
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            ' Both fields are tested here, so an empty grade never reaches CInt; non-numeric grade
            ' text still passes this check and fails later in Insert or Update.
            If TxtRotbe.Text = "" Or TxtRole.Text = "" Then
                MsgBox("وارد نمودن رتبه و عنوان نقش الزامی است", vbExclamation, "نقش ها")
                Return
            End If
            ' The mode follows This_Role_ID: -1 leads to Insert, any other value to Update, and
            ' each branch checks a different ACL command first.
            If This_Role_ID = -1 Then
                If Not FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.نقش_و_دسترسی, ACL.Enum_Command.اضافه) Then MsgBox("شما اجازه دسترسی به این بخش را ندارید", vbExclamation, "سطح دسترسی") : Exit Sub
                Insert()
            Else
                If Not FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.نقش_و_دسترسی, ACL.Enum_Command.ویرایش) Then MsgBox("شما اجازه دسترسی به این بخش را ندارید", vbExclamation, "سطح دسترسی") : Exit Sub
                Update()
            End If
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام به روز رسانی نقش ها ", vbExclamation, "نقش ها")
        End Try
    End Sub
    Private Sub Insert()
        Dim MyData As New ClsRole_Tbl
        Try
            If TxtRole.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", vbExclamation, "نقش")
                Exit Sub
            End If
            ' Text such as "a" makes CInt throw, which jumps to the catch below, so nothing is
            ' saved and the form is not cleared.
            MyData.Role_grade = CInt(TxtRotbe.Text)
            MyData.Title = TxtRole.Text
            MyData.Sub_Role_Tbl_Insert()
            Show_all()
            MsgBox("نقش جدید با موفقیت به ثبت شد", MsgBoxStyle.Information, "نقش")
            clear_form()

        Catch ex As Exception
            MsgBox("بروز مشکل هنگام ثبت نقش جدید ", vbExclamation, "نقش ها")
        End Try
    End Sub
    Private Sub Update()
        Dim MyData As New ClsRole_Tbl
        Try
            If TxtRole.Text.Length < 1 Then
                MsgBox("اطلاعات نامعتبر می باشد", vbExclamation, "فعالیت")
                Exit Sub
            End If
            MyData.Role_grade = CInt(TxtRotbe.Text)
            MyData.Title = TxtRole.Text
            ' The id ties the update to the row last clicked in the grid.
            MyData.Role_id = This_Role_ID
            MyData.Sub_Role_Tbl_Update_With_Role_ID()
            Show_all()
            MsgBox("نقش مورد نظر  با موفقیت به به روز شد شد", MsgBoxStyle.Information, "نقش")
            clear_form()
        Catch ex As Exception
            MsgBox("بروز مشکل هنگام به روز رسانی نقش ", vbExclamation, "نقش ها")
        End Try
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        If Not FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.نقش_و_دسترسی, ACL.Enum_Command.حذف) Then MsgBox("شما اجازه دسترسی به این بخش را ندارید", vbExclamation, "سطح دسترسی") : Exit Sub
        Dim MyData = New ClsRole_Tbl
        Dim Dt As New DataTable
        Try
            ' Delete is only enabled after a row click, so this id normally belongs to a selected
            ' role.
            MyData.Role_id = This_Role_ID
            Dt = MyData.Sub_Role_Tbl_select_role_used_in_personal_tbl
            ' Any returned row means the role is still referenced by personnel, so deletion is
            ' refused.
            If Dt.Rows.Count > 0 Then
                MsgBox("این نقش مورد استفاده قرارگرفته است، ابتدا نقش را از پرسنل مورد نظر بگیرید و سپس اقدام به حذف نمایید", vbInformation, "فعالیت")
                Exit Sub
            End If
            MyData.Sub_Role_Tbl_Delete_With_Role_ID()
            Show_all()
            clear_form()
            MsgBox("نقش  با موفقیت به حذف شد", vbInformation, "فعالیت")
        Catch ex As Exception
            ' Unlike the other handlers, this shows the raw exception message.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        clear_form()
    End Sub

    Private Sub GridDasturat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridDasturat.Click
        If GridDasturat.CurrentRow Is Nothing Then Exit Sub
        ' These column names must match the columns returned by Fun_Role_Tbl_Select_ALL.
        This_Role_ID = GridDasturat.CurrentRow.Cells("Role_ID").Value
        TxtRole.Text = GridDasturat.CurrentRow.Cells("Title").Value
        TxtRotbe.Text = GridDasturat.CurrentRow.Cells("Role_grade").Value
        BtnDelete.Enabled = True
        BtnAccessLevel.Enabled = True
        BtnSave.Text = "به روز رسانی"
    End Sub

    Private Sub BtnAccessLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccessLevel.Click
        ' The id is handed to the dialog's default instance before ShowDialog; Dispose afterwards
        ' makes the next open start with a fresh instance.
        FrmAdminAccessLevel.This_Role_ID = This_Role_ID
        FrmAdminAccessLevel.ShowDialog()
        FrmAdminAccessLevel.Dispose()
    End Sub
End Class
