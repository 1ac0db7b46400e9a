' Stand-in for MF_API.dll, the second HF RFID reader DLL (MF_InitComm, MF_Request, MF_Anticoll, MF_ExitComm,
' declared in src/mo_declare_MF.vb). The native library built from native/mivera_devices.c exports these
' names and hands each call here. The card is the tag file (TagFile.vb). 0 = done, 1 = no port / no card.
Imports System.Runtime.InteropServices

Namespace Devices

    Public NotInheritable Class MF_API

        Private Shared PortName As String

        Private Sub New()
        End Sub

        Public Shared Function MF_InitComm(portName As IntPtr, baud As Integer) As Integer
            MF_API.PortName = Marshal.PtrToStringAnsi(portName)
            Return If(String.IsNullOrEmpty(MF_API.PortName), 1, 0)
        End Function

        Public Shared Function MF_ExitComm() As Integer
            PortName = Nothing
            Return 0
        End Function

        ''' <summary>Writes the card's 2-byte type (ATQA, low byte first) into TagType.</summary>
        Public Shared Function MF_Request(icdev As Integer, mode As Integer, TagType As IntPtr) As Integer
            If PortName Is Nothing OrElse TagFile.Value("UID") Is Nothing Then Return 1
            Marshal.WriteByte(TagType, 0, 4)
            Marshal.WriteByte(TagType, 1, 0)
            Return 0
        End Function

        ''' <summary>Writes the card's 4-byte serial number into Snr.</summary>
        Public Shared Function MF_Anticoll(icdev As Integer, Snr As IntPtr) As Integer
            Dim uid As Byte() = TagFile.Value("UID")
            If PortName Is Nothing OrElse uid Is Nothing Then Return 1
            Dim sn(3) As Byte
            Array.Copy(uid, sn, Math.Min(4, uid.Length))
            Marshal.Copy(sn, 0, Snr, 4)
            Return 0
        End Function

    End Class

End Namespace
