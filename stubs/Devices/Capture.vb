' Stand-in for the program's camera wrapper class Capture (missing from the first commit; in the original it
' drives a DirectShow video input device) and for the camera itself. The stand-in camera draws its frames:
' a colour gradient with the date and time, the frame size and a frame count, or, when the environment
' variable MIVERA_CAMERA_IMAGE names an image file, that image. Start shows the live frames in a preview
' window (as DirectShow's own video window); capturedPic gives the frame of that moment as a Bitmap.
' Called members only (FrmCamera, FrmGps_Config).
Imports System.Drawing.Drawing2D

Public Class Capture
    Implements IDisposable

    Private FrameSize As Size
    Private Fps As Integer
    Private Grab As Boolean
    Private FrameCount As Integer
    Private WithEvents FrameTimer As Timer
    Private Preview As Form
    Private Viewer As PictureBox

    ''' <summary>Opens video input device deviceIndex (its place in the device list) at fps frames a
    ''' second and width x height, which must be one of the device's resolutions.</summary>
    Public Sub NewCamera(deviceIndex As Integer, fps As Integer, width As Integer, height As Integer)
        Dim count As Integer = DirectShowLib.DsDevice.GetDevicesOfCat(DirectShowLib.FilterCategory.VideoInputDevice).Length
        If deviceIndex < 0 OrElse deviceIndex >= count Then Throw New ArgumentException("No video input device " & deviceIndex & ".")
        If Not StandInCamera.Resolutions.Contains(New Size(width, height)) Then Throw New ArgumentException("The camera does not offer " & width & "x" & height & ".")
        If fps <= 0 Then Throw New ArgumentException("fps")
        Me.FrameSize = New Size(width, height)
        Me.Fps = fps
    End Sub

    ''' <summary>Runs the camera: frames are drawn fps times a second into the preview window.</summary>
    Public Sub Start()
        If FrameSize.IsEmpty Then Throw New InvalidOperationException("No camera opened.")
        If Preview Is Nothing Then
            Preview = New Form With {.Text = StandInCamera.Name & " " & FrameSize.Width & "x" & FrameSize.Height, .FormBorderStyle = FormBorderStyle.FixedToolWindow,
                                     .StartPosition = FormStartPosition.Manual, .ShowInTaskbar = False, .ControlBox = False}
            ' At the screen's top left, as DirectShow's video window opens, so it leaves the centred camera dialog's buttons free.
            Preview.Location = Screen.PrimaryScreen.WorkingArea.Location
            Dim scale As Double = Math.Min(1.0, 640.0 / FrameSize.Width)
            Preview.ClientSize = New Size(CInt(FrameSize.Width * scale), CInt(FrameSize.Height * scale))
            Viewer = New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.StretchImage}
            Preview.Controls.Add(Viewer)
            Preview.Show()
        End If
        If FrameTimer Is Nothing Then FrameTimer = New Timer With {.Interval = Math.Max(1, 1000 \ Fps)}
        FrameTimer.Start()
        ShowFrame()
    End Sub

    ''' <summary>From now on capturedPic holds the camera's picture.</summary>
    Public Sub TakePicture()
        Grab = True
    End Sub

    ''' <summary>The frame of this moment, bottom-up as DirectShow's sample grabber gives it (the callers
    ''' flip it with RotateFlip(Rotate180FlipX)); Nothing before TakePicture or without a camera.</summary>
    Public ReadOnly Property capturedPic As Image
        Get
            If Not Grab OrElse FrameSize.IsEmpty Then Return Nothing
            Dim frame As Bitmap = StandInCamera.DrawFrame(FrameSize, FrameCount)
            frame.RotateFlip(RotateFlipType.RotateNoneFlipY)
            Return frame
        End Get
    End Property

    Private Sub FrameTimer_Tick(sender As Object, e As EventArgs) Handles FrameTimer.Tick
        FrameCount += 1
        ShowFrame()
    End Sub

    Private Sub ShowFrame()
        If Viewer Is Nothing Then Exit Sub
        Dim old As Image = Viewer.Image
        Viewer.Image = StandInCamera.DrawFrame(FrameSize, FrameCount)
        If old IsNot Nothing Then old.Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If FrameTimer IsNot Nothing Then
            FrameTimer.Stop()
            FrameTimer.Dispose()
            FrameTimer = Nothing
        End If
        If Preview IsNot Nothing Then
            Preview.Close()
            Preview.Dispose()
            Preview = Nothing
            Viewer = Nothing
        End If
    End Sub

End Class

''' <summary>The one video input device of the machine: its name, device path, frame sizes and frames.</summary>
Public NotInheritable Class StandInCamera

    Private Sub New()
    End Sub

    Public Const Name As String = "MiveRa stand-in camera"
    Public Const Path As String = "@device:pnp:\\?\mivera#standin#camera0#{65e8773d-8f56-11d0-a3b9-00a0c9223196}\global"
    Public Shared ReadOnly Resolutions As Size() = {New Size(320, 240), New Size(640, 480), New Size(800, 600), New Size(1280, 720)}

    Public Shared Function DrawFrame(size As Size, frameCount As Integer) As Bitmap
        Dim bmp As New Bitmap(size.Width, size.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            Dim file As String = Environment.GetEnvironmentVariable("MIVERA_CAMERA_IMAGE")
            If Not String.IsNullOrEmpty(file) AndAlso IO.File.Exists(file) Then
                Using img As Image = Image.FromFile(file)
                    g.DrawImage(img, 0, 0, size.Width, size.Height)
                End Using
            Else
                Dim hue As Integer = (frameCount * 3) Mod 256
                Using b As New LinearGradientBrush(New Rectangle(Point.Empty, size), Color.FromArgb(20, hue, 160), Color.FromArgb(240, 200, 255 - hue), 45.0F)
                    g.FillRectangle(b, 0, 0, size.Width, size.Height)
                End Using
            End If
            Dim fontSize As Single = Math.Max(8, size.Height \ 20)
            Using f As New Font(FontFamily.GenericSansSerif, fontSize, FontStyle.Bold)
                Dim text As String = Now.ToString("yyyy-MM-dd HH:mm:ss.ff") & vbCrLf & size.Width & "x" & size.Height & "  #" & frameCount & vbCrLf & Name
                g.DrawString(text, f, Brushes.Black, 11, 11)
                g.DrawString(text, f, Brushes.White, 10, 10)
            End Using
        End Using
        Return bmp
    End Function

End Class
