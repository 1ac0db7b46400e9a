Public Class FrmAdminChangePass
    ''' <summary>
    ''' Set by the caller before ShowDialog: the account whose password changes, and its user
    ''' name, which is only shown.
    ''' </summary>
    Public This_Personal_ID As Integer = -1
    Public Username As String = ""

    Private Sub FrmAdminChangePass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtUsername.Text = Username
        TxtPassword.Text = ""
        TxtPasswordRe.Text = ""
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim My_Conn As New ClsPersonal_Tbl
        Try
            If This_Personal_ID <= 0 Then
                MsgBox("کاربری انتخاب نشده است")
                Return
            End If
            If TxtPassword.Text = "" Then
                MsgBox("وارد کردن کلمه عبور الزامی می باشد")
                Return
            End If
            If Not TxtPassword.Text = TxtPasswordRe.Text Then
                MsgBox("کلمه عبور وارد شده یکسان نمی باشد")
                Return
            End If

            ' Passwords are stored as typed, as at insert, because login compares them as text.
            My_Conn.Personal_ID = This_Personal_ID
            My_Conn.Username = Username
            My_Conn.Password = TxtPassword.Text
            My_Conn.Sub_Personal_Tbl_Update_Password()
            MsgBox("کلمه عبور با موفقیت تغییر کرد")
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
