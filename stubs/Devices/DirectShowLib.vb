' Stand-in for DirectShowLib (DirectShow.NET): the device enumeration the program calls
' (DsDevice.GetDevicesOfCat, FilterCategory.VideoInputDevice). The machine has one video input device,
' the stand-in camera drawn by Capture (Capture.vb). Called members only.
Namespace DirectShowLib

    Public NotInheritable Class FilterCategory
        Private Sub New()
        End Sub
        Public Shared ReadOnly VideoInputDevice As New Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86")
    End Class

    Public Class DsDevice

        Friend Sub New(name As String, path As String)
            Me.Name = name
            Me.DevicePath = path
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property DevicePath As String

        ''' <summary>The device's moniker: here its device path, which Camera.GetResolutionList takes.</summary>
        Public ReadOnly Property Mon As Object
            Get
                Return DevicePath
            End Get
        End Property

        Public Shared Function GetDevicesOfCat(category As Guid) As DsDevice()
            If category = FilterCategory.VideoInputDevice Then
                Return New DsDevice() {New DsDevice(StandInCamera.Name, StandInCamera.Path)}
            End If
            Return New DsDevice() {}
        End Function

    End Class

End Namespace
