Public Class FrmShow_selected_image_Bazres
    ''' <summary>
    ''' Full path of the image file. Must be set before the form is shown, because Load reads it.
    ''' </summary>
    Public path As String
    Private Sub FrmShow_selected_image_Bazres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A copy is shown, so the stream can be closed and the file is not held while the form
            ' is open.
            Dim FS As New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim img As Image = Image.FromStream(FS)
            PictureBox1.BackgroundImage = New Bitmap(img)
            img.Dispose()
            FS.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
