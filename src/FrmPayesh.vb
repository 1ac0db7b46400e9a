Public Class FrmPayesh
    ''' <summary>
    ''' Opens the camera for monitoring (پایش). On "ثبت عکس" FrmCamera puts the photo into
    ''' Pic_Take.BackgroundImage of this form's default instance.
    ''' </summary>
    Private Sub BtnShowCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowCamera.Click
        Try
            FrmCamera.ActiveForm = FrmCamera.enum_ActivePage.پایش
            FrmCamera.ShowDialog()
            ' After Dispose, the next use of the default FrmCamera instance gets a new form.
            FrmCamera.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
