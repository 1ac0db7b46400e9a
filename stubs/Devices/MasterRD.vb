' Stand-in for MasterRD.dll, the HF (Mifare) RFID reader DLL that src/mo_declare.vb P/Invokes.
' The native library built from native/mivera_devices.c exports the DLL's function names and hands each
' call to these functions (pointers come as IntPtr). The card is the tag file (TagFile.vb).
' Return codes: 0 = done, 1 = no card / card not selected, 2 = wrong key / not authenticated, 3 = bad block.
Imports System.Runtime.InteropServices

Namespace Devices

    Public NotInheritable Class MasterRD

        Private Shared PortOpen As Boolean
        Private Shared SelectedUid As Byte()
        Private Shared AuthSector As Integer = -1

        Private Sub New()
        End Sub

        Public Shared Function rf_init_com(port As Integer, baud As Integer) As Integer
            PortOpen = True
            SelectedUid = Nothing
            AuthSector = -1
            Return 0
        End Function

        Public Shared Function rf_ClosePort() As Integer
            PortOpen = False
            SelectedUid = Nothing
            AuthSector = -1
            Return 0
        End Function

        Public Shared Function rf_request(icdev As Short, model As Byte, TagType As IntPtr) As Integer
            If Not PortOpen OrElse TagFile.Value("UID") Is Nothing Then Return 1
            ' ATQA 0x0004: Mifare Classic 1K.
            Marshal.WriteInt16(TagType, 4)
            Return 0
        End Function

        Public Shared Function rf_anticoll(icdev As Short, bcnt As Byte, ppsnr As IntPtr, pRLength As IntPtr) As Integer
            Dim uid As Byte() = TagFile.Value("UID")
            If Not PortOpen OrElse uid Is Nothing Then Return 1
            Marshal.Copy(uid, 0, ppsnr, uid.Length)
            Marshal.WriteByte(pRLength, CByte(uid.Length))
            Return 0
        End Function

        Public Shared Function rf_select(icdev As Short, pSnr As IntPtr, srclen As Byte, size As IntPtr) As Integer
            Dim uid As Byte() = TagFile.Value("UID")
            If Not PortOpen OrElse uid Is Nothing Then Return 1
            Dim snr(Math.Min(CInt(srclen), uid.Length) - 1) As Byte
            Marshal.Copy(pSnr, snr, 0, snr.Length)
            For i As Integer = 0 To snr.Length - 1
                If snr(i) <> uid(i) Then Return 1
            Next
            SelectedUid = uid
            AuthSector = -1
            ' SAK 0x08: Mifare Classic 1K.
            Marshal.WriteByte(size, 8)
            Return 0
        End Function

        ''' <summary>model &amp;H60 = key A, &amp;H61 = key B; the key is 6 bytes. Opens the sector of the block.</summary>
        Public Shared Function rf_M1_authentication2(icdev As Short, model As Byte, block As Byte, key As IntPtr) As Integer
            If Not IsSelected() Then Return 1
            If model <> &H60 AndAlso model <> &H61 Then Return 2
            Dim k(5) As Byte
            Marshal.Copy(key, k, 0, 6)
            Dim tagKey As Byte() = TagFile.Value("KEY")
            If tagKey Is Nothing Then tagKey = New Byte() {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF}
            For i As Integer = 0 To 5
                If i >= tagKey.Length OrElse k(i) <> tagKey(i) Then
                    AuthSector = -1
                    Return 2
                End If
            Next
            AuthSector = block \ 4
            Return 0
        End Function

        Public Shared Function rf_M1_read(icdev As Short, block As Byte, buff As IntPtr, pLen As IntPtr) As Integer
            If Not IsSelected() Then Return 1
            If block > 63 Then Return 3
            If AuthSector <> block \ 4 Then Return 2
            Marshal.Copy(TagFile.Block(block), 0, buff, 16)
            Marshal.WriteByte(pLen, 16)
            Return 0
        End Function

        Public Shared Function rf_M1_write(icdev As Short, block As Byte, buff As IntPtr) As Integer
            If Not IsSelected() Then Return 1
            ' Block 0 is the maker's block (serial number): read only.
            If block = 0 OrElse block > 63 Then Return 3
            If AuthSector <> block \ 4 Then Return 2
            Dim data(15) As Byte
            Marshal.Copy(buff, data, 0, 16)
            TagFile.Write("BLOCK" & block, data)
            Return 0
        End Function

        Public Shared Function rf_halt(icdev As Short) As Integer
            SelectedUid = Nothing
            AuthSector = -1
            Return 0
        End Function

        ''' <summary>The card selected is still the one on the reader.</summary>
        Private Shared Function IsSelected() As Boolean
            Dim uid As Byte() = TagFile.Value("UID")
            If Not PortOpen OrElse SelectedUid Is Nothing OrElse uid Is Nothing Then Return False
            Return TagFile.ToHex(uid, 0, uid.Length) = TagFile.ToHex(SelectedUid, 0, SelectedUid.Length)
        End Function

    End Class

End Namespace
