' Stand-in for EasyPOD.DLL, the USB HID UHF reader DLL that src/EasyPOD.vb declares (ConnectPOD, DisconnectPOD,
' WriteData, ReadData, ClearPODBuffer). The native library built from native/mivera_devices.c exports these
' names and hands each call here. The stand-in pod has VID &HE6A / PID &H317; it answers each command it is
' sent with the command's bytes followed by the UHF tag id of the tag file (TagFile.vb, line UHF=).
' 0 = done, 1 = not connected / nothing to read, 2 = no such device.
Imports System.Runtime.InteropServices

Namespace Devices

    Public NotInheritable Class EasyPOD

        ' MW_EasyPOD: VID (0), PID (4), ReadTimeOut (8), WriteTimeOut (12), Handle (16, Int16), report sizes (20, 24, 28).
        Private Shared Connected As Boolean
        Private Shared Answer As Byte()

        Private Sub New()
        End Sub

        Public Shared Function ConnectPOD(pod As IntPtr, index As Integer) As Integer
            If Marshal.ReadInt32(pod, 0) <> &HE6A OrElse Marshal.ReadInt32(pod, 4) <> &H317 OrElse index <> 1 Then Return 2
            Connected = True
            Answer = Nothing
            Marshal.WriteInt16(pod, 16, 1)
            Marshal.WriteInt32(pod, 20, 0)
            Marshal.WriteInt32(pod, 24, 64)
            Marshal.WriteInt32(pod, 28, 64)
            Return 0
        End Function

        Public Shared Function DisconnectPOD(pod As IntPtr) As Integer
            Connected = False
            Answer = Nothing
            Marshal.WriteInt16(pod, 16, 0)
            Return 0
        End Function

        Public Shared Function ClearPODBuffer(pod As IntPtr) As Integer
            If Not Connected Then Return 1
            Answer = Nothing
            Return 0
        End Function

        Public Shared Function WriteData(pod As IntPtr, data As IntPtr, toWrite As Integer, written As IntPtr) As Integer
            If Not Connected Then Return 1
            Dim cmd(toWrite - 1) As Byte
            Marshal.Copy(data, cmd, 0, toWrite)
            Dim tagId As Byte() = TagFile.Value("UHF")
            If tagId Is Nothing Then
                Answer = cmd
            Else
                Answer = New Byte(cmd.Length + tagId.Length - 1) {}
                cmd.CopyTo(Answer, 0)
                tagId.CopyTo(Answer, cmd.Length)
            End If
            Marshal.WriteInt32(written, toWrite)
            Return 0
        End Function

        Public Shared Function ReadData(pod As IntPtr, data As IntPtr, toRead As Integer, read As IntPtr) As Integer
            Marshal.WriteInt32(read, 0)
            If Not Connected OrElse Answer Is Nothing Then Return 1
            Dim n As Integer = Math.Min(toRead, Answer.Length)
            Marshal.Copy(Answer, 0, data, n)
            Marshal.WriteInt32(read, n)
            Answer = Nothing
            Return 0
        End Function

    End Class

End Namespace
