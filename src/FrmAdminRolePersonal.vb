' Shows a user's current role and lets an administrator pick a new one from a drop-down. Load
' fills the drop-down, then reads the user's existing role row. Save inserts or updates that row
' and then closes the form.
Imports Telerik.WinControls

Public Class FrmAdminRolePersonal
    ''' <summary>
    ''' This is read during Load, so it has to be set before the form is shown.
    ''' </summary>
    Public personal_id As Integer
    Dim This_Personal_Role_ID As Integer

    Private Sub FrmAdminRolePersonal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Show_Roles()
        show_Current_Role_Of_Selected_User()
    End Sub
    Private Sub Show_Roles()
        Dim _ClsRole_Tbl As New ClsRole_Tbl

        Try
            _ClsRole_Tbl.Role_id = This_Personal_Role_ID

            DrpRole.DataSource = _ClsRole_Tbl.Fun_Role_Tbl_Select_ALL_where_Role_Grade_Smaller_Than_Current_RoleID()
            DrpRole.DisplayMember = "Title"
            DrpRole.ValueMember = "Role_id"

            ' If the data source has no rows, this throws, and the catch below shows the message.
            DrpRole.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub show_Current_Role_Of_Selected_User()
        Dim _ClsPersonal_Role As New ClsPersonal_Role
        Dim _DataTable As New DataTable

        Try
            _DataTable = _ClsPersonal_Role.Fun_Personal_Role_Tbl_Select__by_Personal_id(personal_id)

            ' With no rows, the field keeps its previous value, which is 0 on first load, so Save
            ' will insert.
            If _DataTable.Rows.Count > 0 Then
                This_Personal_Role_ID = _DataTable.Rows(0)("Personal_Role_ID").ToString
                TxtRole.Text = _DataTable.Rows(0)("Title").ToString
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim _ClsPersonal_Role As New ClsPersonal_Role

        Try

            ' For an Integer, comparing with Nothing means comparing with 0. So 0 selects insert,
            ' and any other id selects update.
            If This_Personal_Role_ID = Nothing Then
                _ClsPersonal_Role.Sub_Personal_Role_Tbl_Insert(personal_id, DrpRole.SelectedValue)
            Else
                _ClsPersonal_Role.Sub_Personal_Role_Tbl_Update_With_Personal_Role_ID(This_Personal_Role_ID, personal_id, DrpRole.SelectedValue)
            End If

            show_Current_Role_Of_Selected_User()

            MsgBox("عملیات با موفقیت تکمیل شد", MsgBoxStyle.Information, "فعالیت")

            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
