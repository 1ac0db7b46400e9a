' Loads and saves device settings for GPS, RFID, UHF RFID and the camera through Visual Basic's
' registry-backed GetSetting/SaveSetting store, all under one application name and section. On
' load the text boxes are filled from stored keys, then Camera_resolation lists the DirectShow
' video input devices and the chosen device's resolutions. Picking a camera first test-starts it
' through Test_Camera at the stored resolution, and only then refreshes the resolution list.
' Saving writes every box back, including the camera's list index, and closes the form.
Imports DirectShowLib
Imports Camera_NET
Imports DirectShowLib.Dmo
Imports System.Drawing.Imaging

Public Class FrmGps_Config


    Private Sub FrmGps_Config_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TxtGpsPortName.Text = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="Gps_portname", Default:="")
        Me.TxtFaseleBarayeSabteMogheyat.Text = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="TxtFaseleBarayeSabteMogheyat", Default:="")
        Me.TxtRfidPort.Text = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="RFID_portname", Default:="")
        Me.TxtRfidModel.Text = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="ModelReader", Default:="")

        Me.txtUHFrfidPort.Text = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="UHF_portname", Default:="")
        Me.txtUHFRfidModel.Text = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="UHFModelReader", Default:="")

        Me.TxtCameraPortname.Text = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="Camera_portname", Default:="")

        Me.TxtCamera.Text = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="cameraName", Default:="")
        ' Width and height are kept under two keys and joined with "*", so 1280 and 720 show as
        ' 1280*720, and with nothing stored the box holds just "*".
        Me.TxtResolation.Text = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="cameraResolation_w", Default:="") & "*" & GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="cameraResolation_h", Default:="")

        ' Runs after the boxes are filled, and it fills the camera list and reselects the stored
        ' device index.
        Camera_resolation()
    End Sub
  
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click


        SaveSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="Gps_portname", Setting:=Me.TxtGpsPortName.Text)
        SaveSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="TxtFaseleBarayeSabteMogheyat", Setting:=Me.TxtFaseleBarayeSabteMogheyat.Text)
        SaveSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="RFID_portname", Setting:=Me.TxtRfidPort.Text)
        SaveSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="ModelReader", Setting:=Me.TxtRfidModel.Text)


        SaveSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="UHF_portname", Setting:=Me.txtUHFrfidPort.Text)
        SaveSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="UHFModelReader", Setting:=Me.txtUHFRfidModel.Text)

        SaveSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="Camera_portname", Setting:=Me.TxtCameraPortname.Text)
        ' The camera name comes from the drop-down, not from the TxtCamera box filled on load. The
        ' index saved next is what Camera_resolation uses to reselect the device, so it depends on
        ' the device order at save time.
        SaveSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="cameraName", Setting:=DrpCamera.Text)
        SaveSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="Device_id", Setting:=DrpCamera.SelectedIndex)

        Dim reso(1) As String
        ' The resolution box must hold width and height separated by "*" or "x"; without either,
        ' reso(1) is out of range and the save stops before the message and the close, leaving the
        ' width key already written.
        reso = TxtResolation.Text.Split("*"c, "x"c, "X"c)
        ' For example, 1280x720 splits into {"1280","720"}, and any parts after the second are
        ' ignored.
        SaveSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="cameraResolation_w", Setting:=reso(0).ToString)
        SaveSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="cameraResolation_h", Setting:=reso(1).ToString)

        ' Rereads the stored values and rejoins them with "x", which the split above also accepts,
        ' so saving again gives the same values.
        TxtResolation.Text = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="cameraResolation_w", Default:="") & "x" & GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="cameraResolation_h", Default:="")

        MsgBox("تنظیمات با موفقیت ثبت شد", vbInformation, "تنظیمات ")
        Me.Close()

    End Sub

    '---------------- Region Camera -----------------


    Dim CameraChoice As New CameraChoice
    Dim capDevices() As DsDevice
    Private Sub Camera_resolation()
        Dim _camera As New Capture

        ' capDevices holds the DsDevice objects whose Mon is passed to GetResolutionList. The loop
        ' below is bounded by CameraChoice's count but indexes capDevices, so both enumerations
        ' must list the same devices in the same order.
        capDevices = DirectShowLib.DsDevice.GetDevicesOfCat(DirectShowLib.FilterCategory.VideoInputDevice)

        CameraChoice.UpdateDeviceList()


        For i As Integer = 0 To CameraChoice.Devices.Count - 1
            Me.DrpCamera.Items.Add(capDevices(i).Name)
        Next

        ' With no cameras the resolution list is left untouched.
        If Me.DrpCamera.Items.Count = 0 Then Exit Sub

        Dim savedId As Integer = 0
        Integer.TryParse(GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="Device_id", Default:="0"), savedId)
        ' A stored -1 (nothing selected at save time), a non-number, or an index past the list end
        ' all fall back to the first camera.
        If savedId < 0 OrElse savedId >= Me.DrpCamera.Items.Count Then savedId = 0
        Me.DrpCamera.SelectedIndex = savedId

        Me.DrpResolation.Items.Clear()
        Dim reslution As Camera_NET.ResolutionList


        ' Reads the device selected above from capDevices.
        reslution = Camera_NET.Camera.GetResolutionList(capDevices(savedId).Mon)
        For i As Integer = 0 To reslution.Count - 1
            Me.DrpResolation.Items.Add(reslution(i).ToString)
        Next

        ' Shows the first listed resolution as the default text.
        Me.DrpResolation.Text = reslution(0).ToString


    End Sub

    Dim Device_id As Integer = 0

    Private Sub DrpCamera_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles DrpCamera.SelectedIndexChanged
        Try
            ' If the camera fails to start at the stored resolution, the previous resolution list
            ' is kept.
            If Test_Camera() = False Then
                MsgBox(" بروز مشکل هنگام نمایش اطلاعات دوربین،  ممکن است دوربین مورد نظر به سیستم متصل نشده باشد، و یا درایور آن در سیستم نصب نشده باشد   ", MsgBoxStyle.Exclamation, "پیام خطا")
                Exit Sub
            End If
            Me.DrpResolation.Items.Clear()
            Dim reslution As Camera_NET.ResolutionList
            ' The list index maps straight to capDevices, which relies on Camera_resolation
            ' filling the drop-down in the same order.
            reslution = Camera_NET.Camera.GetResolutionList(capDevices(Me.DrpCamera.SelectedIndex).Mon)
            For i As Integer = 0 To reslution.Count - 1
                Me.DrpResolation.Items.Add(reslution(i).ToString)
            Next
            Me.DrpResolation.Text = reslution(0).ToString
        Catch ex As Exception
            ' Any failure while listing resolutions gets the same message as a failed test.
            MsgBox(" بروز مشکل هنگام نمایش اطلاعات دوربین،  ممکن است دوربین مورد نظر به سیستم متصل نشده باشد، و یا درایور آن در سیستم نصب نشده باشد   ", MsgBoxStyle.Exclamation, "پیام خطا")
        End Try

    End Sub
    ''' <summary>
    ''' Returns True only if the chosen device starts at 30 fps with the stored width and height.
    ''' </summary>
    Private Function Test_Camera() As Boolean
        Dim cp As New Capture
        Try

            Dim W As String = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="cameraResolation_w", Default:="")
            Dim H As String = GetSetting(AppName:="Vista_proj_1", Section:="MySettings", Key:="cameraResolation_h", Default:="")
            ' The camera chosen in the list is tested, at 640x480 while no resolution is stored.
            Dim device_ As Integer = Me.DrpCamera.SelectedIndex
            ' Stored values go through CInt, so a non-numeric width or height throws and the test
            ' returns False. Each dimension falls back on its own, so a stored width of 1280 with
            ' no height tests at 1280x480.
            cp.NewCamera(device_, 30, If(W = "", 640, CInt(W)), If(H = "", 480, CInt(H)))
            cp.Start()
            cp.Dispose()
            Test_Camera = True
        Catch ex As Exception
            Test_Camera = False
        Finally
            ' Runs on both paths, so the Capture is disposed even when NewCamera or Start throws.
            cp.Dispose()
        End Try


    End Function

    '---------------- Region Camera -----------------

    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        ' Sets the page FrmCamera opens on before it is shown modally. Disposing the default
        ' instance afterwards means the next use of FrmCamera gets a fresh form.
        FrmCamera.ActiveForm = FrmCamera.enum_ActivePage.مدیریت_دوربین_و_ریزولیشن
        FrmCamera.ShowDialog()
        FrmCamera.Dispose()
    End Sub
End Class
