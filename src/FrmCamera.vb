' Shows a live camera preview and copies a captured picture into the form named by ActiveForm.
' Load reads the camera index and resolution from saved settings, then starts capture. If that
' fails, or the dialog only manages the camera, saving is turned off. Saving sets the target
' form's Pic_Take background and closes with OK. Closing the form disposes the capture object.
Imports DirectShowLib
Imports Camera_NET
Public Class FrmCamera
#Region "Variables and Objects"

    Public Enum enum_ActivePage As Byte
        پایش = 1
        سم_پاشی = 2
        شستشو = 3
        بازرس = 4
        مدیریت_دوربین_و_ریزولیشن = 5
    End Enum

    ''' <summary>
    ''' Callers set this before showing the form. The default sends the picture to the spraying
    ''' form.
    ''' </summary>
    Public ActiveForm As enum_ActivePage = enum_ActivePage.سم_پاشی

    Dim CameraChoice As New Camera_NET.CameraChoice
    Dim capDevices() As DsDevice
    Dim objcsm As Capture

#End Region

#Region "Form's Events"


    Private Sub FrmCamera_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        objcsm.Dispose()
    End Sub

    Private Sub FrmCamera_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Management mode has no case in BtnSaveImage_Click, so saving is disabled here.
            If Me.ActiveForm = enum_ActivePage.مدیریت_دوربین_و_ریزولیشن Then
                Me.BtnSaveImage.Enabled = False
            End If

            objcsm = New Capture
            Dim width, height As String
            Dim Device_id As Integer
            width = GetSetting("Vista_proj_1", "MySettings", "cameraResolation_w", "")
            height = GetSetting("Vista_proj_1", "MySettings", "cameraResolation_h", "")
            ' With no stored Device_id the first camera (0) is opened.
            Device_id = GetSetting("Vista_proj_1", "MySettings", "Device_id", "0")

            ' Empty stored values fall back to 640 by 480. For example, a stored width of "1280"
            ' with no height opens at 1280 by 480.
            objcsm.NewCamera(Device_id, 30, If(width = "", 640, CInt(width)), If(height = "", 480, CInt(height)))
            objcsm.TakePicture()
            objcsm.Start()

        Catch ex As Exception
            Me.BtnSaveImage.Enabled = False
            MsgBox(" بروز مشکل هنگام نمایش اطلاعات دوربین،  ممکن است دوربین مورد نظر به سیستم متصل نشده باشد، و یا درایور آن در سیستم نصب نشده باشد   ", MsgBoxStyle.Exclamation, "پیام خطا")
        End Try

    End Sub

#End Region

#Region "Control Events"
    Private Sub BtnSaveImage_Click(sender As Object, e As EventArgs) Handles BtnSaveImage.Click
        Try

            ' Spraying and washing share FrmSampashi_Shostesho. Management mode reaches no case,
            ' yet still closes with OK.
            Select Case Me.ActiveForm
                Case enum_ActivePage.پایش
                    FrmPayesh.Pic_Take.BackgroundImage = objcsm.capturedPic
                Case enum_ActivePage.سم_پاشی
                    FrmSampashi_Shostesho.Pic_Take.BackgroundImage = objcsm.capturedPic
                Case enum_ActivePage.شستشو
                    FrmSampashi_Shostesho.Pic_Take.BackgroundImage = objcsm.capturedPic
                Case enum_ActivePage.بازرس
                    FrmAdminKontrolMeydani_info.Pic_Take.BackgroundImage = objcsm.capturedPic
            End Select

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closing without setting DialogResult makes a modal caller see Cancel.
    ''' </summary>
    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        Me.Close()
    End Sub

#End Region

End Class
