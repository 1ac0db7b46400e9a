' Stand-in for the Camera_NET classes the program uses besides its own src/Camera_NET/Resolution.vb and
' ResolutionList.vb: CameraChoice (device list) and Camera.GetResolutionList. They are declared in
' MiveRa.Camera_NET, the namespace the program's Camera_NET folder has, so Camera_NET.X resolves there.
' Called members only.
Imports DirectShowLib

Namespace MiveRa.Camera_NET

    Public Class CameraChoice

        Public ReadOnly Property Devices As New List(Of DsDevice)

        Public Sub UpdateDeviceList()
            Devices.Clear()
            Devices.AddRange(DsDevice.GetDevicesOfCat(FilterCategory.VideoInputDevice))
        End Sub

    End Class

    Public Class Camera

        ''' <summary>The frame sizes the device given by its moniker offers, as the program's own
        ''' MiveRa.Camera_NET.ResolutionList (src/Camera_NET), which this library cannot name, so it is made
        ''' by name from the loaded assemblies.</summary>
        Public Shared Function GetResolutionList(moniker As Object) As Object
            If Not Equals(moniker, StandInCamera.Path) Then Throw New ArgumentException("No such video input device.")
            Dim listType As Type = Nothing, resType As Type = Nothing
            For Each a As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                If listType Is Nothing Then listType = a.GetType("MiveRa.Camera_NET.ResolutionList")
                If resType Is Nothing Then resType = a.GetType("MiveRa.Camera_NET.Resolution")
            Next
            Dim list As Object = Activator.CreateInstance(listType)
            For Each s As Size In StandInCamera.Resolutions
                list.AddIfNew(Activator.CreateInstance(resType, s.Width, s.Height))
            Next
            list.Sort()
            Return list
        End Function

    End Class

End Namespace
