' Stores three folder paths as per-user settings through SaveSetting and GetSetting, and moves
' .avi files between two of those folders. On load the text boxes show the stored values, and Save
' writes them back and closes the form. After a password check, the transfer button takes a date
' range from two masked boxes and queries the rows whose Tarikh lies in that range. For each row
' it copies the named file from the MostanadatLoole subfolder under PathFile to the same subfolder
' under PathFile1, then deletes the source. The transfer reads the saved settings, so text box
' edits count only after Save.
Imports System.Data.SqlClient
Public Class FrmPathFile
    ''' <summary>
    ''' One connection is shared by every click of the transfer button; it is opened per transfer
    ''' and closed in the Finally block.
    ''' </summary>
    Dim Con As New SqlConnection(ClsConnectionString.MyConnection)
    Dim Cmd As New SqlCommand
    Dim Adap As New SqlDataAdapter

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' The three keys written here are the same keys that the Load handler and the transfer
        ' read back.
        SaveSetting("Vista_proj_1", "MySettings", "PathFile", RadTextPathFile.Text)
        SaveSetting("Vista_proj_1", "MySettings", "PathMap", RadTextPathMap.Text)
        SaveSetting("Vista_proj_1", "MySettings", "PathFile1", RadTextPathFile1.Text)
        MsgBox("تنظیمات با موفقیت ثبت شد", MsgBoxStyle.Information, "تنظیمات ")
        Me.Close()
    End Sub

    Private Sub FrmPathFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The empty-string default leaves the box blank when a key has never been saved.
        Dim PathFile As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
        Dim PathMap As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
        Dim PathFile1 As String = GetSetting("Vista_proj_1", "MySettings", "PathFile1", "")
        Me.RadTextPathFile.Text = PathFile
        Me.RadTextPathMap.Text = PathMap
        Me.RadTextPathFile1.Text = PathFile1

    End Sub

    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        Dim Ramz As String = InputBox("رمز انتقال را وارد نمایید", "ورود رمز")
        ' The transfer password is the TransferPassword key of the program's config file.
        If Ramz.Equals(System.Configuration.ConfigurationManager.AppSettings("TransferPassword")) Then
            Dim Dt As New Data.DataTable
            Try
                ' Exactly ten characters are required, because the slicing below assumes a
                ' four-digit year, a separator, two digits, a separator and two digits.
                If MaskedTextBox1.Text.Length <> 10 Then
                    MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
                    MaskedTextBox1.Focus()
                    Exit Sub
                End If
                If MaskedTextBox2.Text.Length <> 10 Then
                    MsgBox("تاریخ اشتباه وارد شده است", MsgBoxStyle.Critical, "اشکال")
                    MaskedTextBox2.Focus()
                    Exit Sub
                End If

                ''---بازکردن رکوردهای فایل
                Dim Tarikh1 As String = Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox1.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox1.Text, 2)
                Dim Tarikh2 As String = Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 4) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(MaskedTextBox2.Text, 7), 2) & Microsoft.VisualBasic.Right(MaskedTextBox2.Text, 2)

                Cmd = New SqlCommand
                Con.Open()
                Cmd.CommandType = CommandType.Text
                Cmd.Connection = Con
                ' The SQL builds the same eight-character key from Tarikh. Since both sides are
                ' fixed-width digit strings, comparing them as text keeps date order and makes the
                ' range inclusive at both ends.
                Cmd.CommandText = "SELECT * FROM AmaliyatLooleMostanad_Tbl WHERE Extention= '.avi' and LEN(tarikh)=10 and left(Tarikh,4)+right(left(Tarikh,7),2)+right(Tarikh,2)>=@Tarikh1 and left(Tarikh,4)+right(left(Tarikh,7),2)+right(Tarikh,2)<=@Tarikh2"
                Cmd.Parameters.Add("@Tarikh1", SqlDbType.NVarChar).Value = Tarikh1
                Cmd.Parameters.Add("@Tarikh2", SqlDbType.NVarChar).Value = Tarikh2
                Adap.SelectCommand = Cmd
                Adap.SelectCommand.ExecuteNonQuery()
                Adap.Fill(Dt)
                ' These are read from stored settings, not from the text boxes, so unsaved edits
                ' are ignored.
                Dim PathFile As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")
                Dim PathFile1 As String = GetSetting("Vista_proj_1", "MySettings", "PathFile1", "")
                Dim NameFile As String
                ProgressBar1.Visible = True
                ' Maximum equals the row count, so setting Value to i + 1 reaches it exactly on
                ' the last file.
                ProgressBar1.Maximum = Dt.Rows.Count
                For i As Integer = 0 To Dt.Rows.Count - 1
                    ' The Mostanadat column holds the file name without its extension; .avi is
                    ' added when the path is built.
                    NameFile = Dt.Rows(i).Item("Mostanadat").ToString
                    Try
                        ' The source is deleted only after the copy succeeds, so a failed copy
                        ' leaves the original in place.
                        FileCopy(PathFile & "\MostanadatLoole\" & NameFile.ToString & ".avi", PathFile1 & "\MostanadatLoole\" & NameFile.ToString & ".avi")
                        Kill(PathFile & "\MostanadatLoole\" & NameFile.ToString & ".avi")
                    Catch
                        ' Any error for one file is dropped and the loop moves on, so the final
                        ' message appears even if some files were not moved.
                        Err.Clear()
                    End Try

                    ProgressBar1.Value = i + 1
                Next
                ProgressBar1.Visible = False
                If Con.State = ConnectionState.Open Then
                    Con.Close()
                End If
                MsgBox("انتقال با موفقیت انجام شد", MsgBoxStyle.Information, "پیام سیستم")
            Catch ex As Exception
                Throw
            Finally
                If Con.State = ConnectionState.Open Then
                    Con.Close()
                End If
            End Try
        Else
            MsgBox("رمز اشتباه وارد شده", MsgBoxStyle.Critical, "اشتباه")
        End If
    End Sub
End Class
