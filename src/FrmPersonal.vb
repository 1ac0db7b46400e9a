''' <summary>
''' Maintains the personnel table through a Telerik grid and an edit panel. The grid is filled from
''' ClsPersonal_Tbl, and clicking a data row copies its names and username into the text boxes and
''' stores its ID. The save button then inserts or updates depending on that stored ID.
''' This_Personal_ID acts as the mode flag: -1 means a new record and any other value means the
''' selected row, and Clear_Form resets it together with the button states. Insert, update and
''' delete each check FrmBazres.My_ACL for their own command first, and after each successful write
''' the form is cleared and the grid reloaded.
''' </summary>
Public Class FrmPersonal
    ''' <summary>
    ''' -1 means no row is selected; grid clicks set it from the Personal_ID cell and Clear_Form
    ''' puts it back.
    ''' </summary>
    Dim This_Personal_ID As Integer = -1

    Private Sub FrmAdminAddFeild_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This is set before the grid is bound, so the grid's built-in texts come from
        ' PersianRGLP.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP

        Show_Personal()
        Clear_Form()
    End Sub

    Private Sub Clear_Form()
        ' Resetting the ID is what makes the next save an insert rather than an update.
        This_Personal_ID = -1

        TxtFname.Text = ""
        TxtLname.Text = ""

        TxtUsername.Text = ""
        TxtPassword.Text = ""
        TxtPasswordRe.Text = ""

        BtnDelete.Enabled = False
        BtnProfile.Visible = False
        Me.BtnSave.Text = "ثبت"
        ' Panel1 shows only in new-record mode, while the password-change and profile buttons show
        ' only when a row is selected.
        Panel1.Visible = True
        BtnChangePsssword.Visible = False

    End Sub

    Public Sub Show_Personal()
        Dim My_Conn As New ClsPersonal_Tbl
        Try
            ' Rebinding replaces the whole data source, so any grid selection is lost. On an error
            ' only the message is shown and the old binding stays.
            GridViewPersonal_Tbl.DataSource = My_Conn.Fun_Personal_Tbl_Select_ALL_2()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try


            ' For a new record a mismatch stops the save. For a selected record the message is
            ' shown but execution falls through to Update, which sends no password.
            If Not TxtPassword.Text = TxtPasswordRe.Text Then
                MsgBox("کلمه عبور وارد شده یکسان نمی باشد")
                If This_Personal_ID = -1 Then Return
            End If

            If This_Personal_ID = -1 Then
                ' Adding and editing are checked as separate commands, so a user may be allowed
                ' one without the other.
                If Not FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_کارمندان, ACL.Enum_Command.اضافه) Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Return
                End If

                ' Insert catches its own errors and clears the form only after a successful insert.
                Insert()
            Else

                If Not FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_کارمندان, ACL.Enum_Command.ویرایش) Then
                    MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
                    Return
                End If

                Update()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Insert()
        Dim My_Conn As New ClsPersonal_Tbl
        Dim endecrypter As New Aes256Base64Encrypter


        Try
            ' Or evaluates every operand. A first name made only of spaces passes, because Length
            ' counts whitespace.
            If TxtFname.Text.Length < 1 Or TxtLname.Text = "" Or TxtUsername.Text = "" Or TxtPassword.Text = "" Then
                MsgBox("وارد کردن نام و خانوادگی و نام کاربری و کلمه عبور الزامی می باشد")
            Else
                My_Conn.Fname = TxtFname.Text
                My_Conn.Lname = TxtLname.Text

                My_Conn.Username = TxtUsername.Text
                My_Conn.Password = TxtPassword.Text

                ' New records always get Vaziyat True, Image_darad False and an empty
                ' Rahnamaye_ramze_obur.
                My_Conn.Vaziyat = True
                My_Conn.Image_darad = False
                My_Conn.Rahnamaye_ramze_obur = ""

                My_Conn.Sub_Personal_Tbl_Insert()
                Clear_Form()
                Show_Personal()
                MsgBox("پرسنل جدید با موفقیت با بانک به اضافه شد")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Update()

        Dim My_Conn As New ClsPersonal_Tbl

        Try
            ' Only the names are required here, and Username and Password are never set on
            ' My_Conn.
            If TxtFname.Text.Length < 1 Or TxtLname.Text = "" Then
                MsgBox("وارد کردن نام و خانوادگی و نام کاربری و کلمه عبور الزامی می باشد")
            Else

                My_Conn.Personal_ID = This_Personal_ID

                My_Conn.Fname = TxtFname.Text
                My_Conn.Lname = TxtLname.Text

                ' Each update writes the same three default values that an insert does.
                My_Conn.Vaziyat = True
                My_Conn.Image_darad = False
                My_Conn.Rahnamaye_ramze_obur = ""

                My_Conn.Sub_Personal_Tbl_Update_With_Personal_ID()

                Clear_Form()
                Show_Personal()

                MsgBox("فیلد با موفقیت با بانک به روز شد")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridViewPersonal_Tbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewPersonal_Tbl.Click
        ' Header, filter and new-row clicks are ignored, as are clicks with no current row, so
        ' only real data rows change the form state.
        If GridViewPersonal_Tbl.CurrentRow Is Nothing OrElse Not TypeOf GridViewPersonal_Tbl.CurrentRow Is Telerik.WinControls.UI.GridViewDataRowInfo Then Return
        ' The cell value goes through ToString and CInt, so a cell holding 12 gives 12.
        This_Personal_ID = CInt(GridViewPersonal_Tbl.CurrentRow.Cells("Personal_ID").Value.ToString())

        BtnDelete.Enabled = True
        BtnProfile.Visible = True
        BtnSave.Text = "به روز رسانی"
        BtnChangePsssword.Visible = True
        Panel1.Visible = False

        TxtFname.Text = GridViewPersonal_Tbl.CurrentRow.Cells("Fname").Value.ToString()
        TxtLname.Text = GridViewPersonal_Tbl.CurrentRow.Cells("Lname").Value.ToString()
        ' The password boxes are not filled; passwords are changed through the separate dialog.
        TxtUsername.Text = GridViewPersonal_Tbl.CurrentRow.Cells("Username").Value.ToString()

    End Sub

    Private Sub RadButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton5.Click
        ' This returns the form to new-record mode without touching the database.
        Clear_Form()
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        If Not FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.تعریف_کارمندان, ACL.Enum_Command.حذف) Then
            MsgBox("شما اجازه دسترسی به این بخش را ندارید", MsgBoxStyle.Exclamation, "سطح دسترسی")
            Return
        End If

        Dim dt As New DataTable

        Dim My_Conn As New ClsPersonal_Tbl
        Try

            ' If any row comes back, this person is used in the Dasuurat table and the delete is
            ' refused.
            dt = My_Conn.Fun_Personal_Tbl_Select_Personal_id_Used_in_Dasuurat_Tbl(This_Personal_ID)

            If dt.Rows.Count > 0 Then
                MsgBox("پرسنل انتخاب شده در جدول دستورات مورد استفاده قراردگرفته است، امکان حذف آن وجود ندارد", MsgBoxStyle.Information, "پرسنل")
                Return
            End If

            My_Conn.Personal_ID = This_Personal_ID
            My_Conn.Sub_Personal_Tbl_Delete_With_Personal_ID()

            ' The grid is reloaded before the form is cleared, so the deleted row disappears while
            ' the ID is still reset.
            Show_Personal()

            Clear_Form()
            MsgBox("پرسنل مورد نظر با موفقیت به حذف شد", MsgBoxStyle.Information, "فعالیت")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DrpSherkat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs)
        Show_Personal()
    End Sub

    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        ' The default form instance is disposed after the modal dialog closes, so its next use
        ' creates a fresh instance and old values do not carry over.
        FrmAdminRolePersonal.personal_id = This_Personal_ID
        FrmAdminRolePersonal.ShowDialog()
        FrmAdminRolePersonal.Dispose()

        Show_Personal()
    End Sub

    Private Sub BtnChangePsssword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChangePsssword.Click
        ' The dialog gets the selected ID and the username as shown in the text box.
        FrmAdminChangePass.This_Personal_ID = This_Personal_ID
        FrmAdminChangePass.Username = TxtUsername.Text
        FrmAdminChangePass.ShowDialog()
        FrmAdminChangePass.Dispose()
    End Sub

    Private Sub BtnProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProfile.Click
        Try

            FrmAdminProfile.Personal_ID = This_Personal_ID
            FrmAdminProfile.Personal_NameFamily = TxtFname.Text & " " & TxtLname.Text
            FrmAdminProfile.ShowDialog()
            FrmAdminProfile.Dispose()

        Catch ex As Exception
            ' Any error gives this fixed message, and the exception text is discarded.
            MsgBox("بروز مشکل هنگام نمایش اطلاعات پرسنل", MsgBoxStyle.Information, "پرسنل")
        End Try
      
    End Sub
End Class
