''' <summary>
''' Shows a JPEG from the startup folder's Temp subfolder as the picture box background, and closes
''' with OK when the delete button is pressed.
''' </summary>
Public Class FrmShow_SelectedImage
    ''' <summary>
    ''' Set this before showing the form, as a bare name without folder or .jpg extension.
    ''' </summary>
    Public fileName As String
    Private Sub FrmShow_SelectedImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim savefilePath_Settings As String = GetSetting("Vista_proj_1", "MySettings", "PathFile", "")

        Dim FS As New System.IO.FileStream(Application.StartupPath + "\Temp\" + fileName + ".jpg", System.IO.FileMode.Open, System.IO.FileAccess.Read)
        PictureBox1.BackgroundImage = Image.FromStream(FS)
        FS.Close()
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
