''' <summary>
''' Activation form that shows a machine string built from the processor ID and the OS install date.
''' The entered code is accepted only if it equals the MD5 result of that string; it is then saved
''' in settings and the software is marked active.
''' </summary>
Public Class frmActive
    Dim ObjErrorProvider As ErrorProvider
    Private Function ValidateTextbox() As Boolean

        If txtMain.Text = String.Empty Then
            ObjErrorProvider.SetError(txtMain, "لطفا کد فعال ساز را وارد کنید")
            Return False
        Else
            Return True
        End If

    End Function
    Private Sub frmActive_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim ClassActivation As New cActivation
        ' Strings.Left keeps the first eight characters of the install timestamp, its date part.
        ' For example, 20190315101500.000000+210 becomes 20190315.
        Me.txtFirst.Text = ClassActivation.GetStuff("Win32_Processor", "ProcessorId").Trim + Strings.Left(ClassActivation.GetStuff("Win32_OperatingSystem", "InstallDate").Trim, 8)

    End Sub
    Private Sub btnActive_Click(sender As Object, e As EventArgs) Handles btnActive.Click
        ' The comparison with = is an exact, case-sensitive string match against StringToMD5's
        ' output.
        If cActivation.StringToMD5(txtFirst.Text) = txtMain.Text Then
            Dim setting As New Settings

            setting.StrActive = Me.txtMain.Text
            setting.Save()

            FrmBazres.Is_software_Active = True

            MsgBox("نرم افزار فعال شد", vbInformation, "فعال شد")
            DialogResult = DialogResult.OK
        Else
            MsgBox("کد فعال ساز اشتباه است", vbCritical, "خطا")
        End If

    End Sub
End Class
