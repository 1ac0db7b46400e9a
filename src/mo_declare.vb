' Declares the entry points of MasterRD.dll, opened with rf_init_com using a port number and baud
' rate and closed with rf_ClosePort. Each body stays empty because DllImport supplies the
' implementation, and SetLastError lets callers read Marshal.GetLastWin32Error after a failed
' call.
Imports System.Runtime.InteropServices

Module mo_declare
    <DllImport("MasterRD.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function rf_init_com(port As Integer, baud As Integer) As Integer

    End Function

    <DllImport("MasterRD.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function rf_ClosePort() As Integer

    End Function

    ''' <summary>
    ''' TagType is ByRef, so the native call can write a value back into the caller's variable.
    ''' </summary>
    <DllImport("MasterRD.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function rf_request(icdev As Int16, model As Byte, ByRef TagType As Int16) As Integer

    End Function

    ''' <summary>
    ''' ppsnr passes a buffer by its first element, and pRLength is a single byte the native side
    ''' may write back.
    ''' </summary>
    <DllImport("MasterRD.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function rf_anticoll(icdev As Int16, bcnt As Byte, ByRef ppsnr As Byte, ByRef pRLength As Byte) As Integer

    End Function

    <DllImport("MasterRD.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function rf_select(icdev As Int16, ByRef pSnr As Byte, srclen As Byte, ByRef size As Byte) As Integer

    End Function

    ''' <summary>
    ''' key is ByRef Byte, so the key bytes go in as a pointer to their first element.
    ''' </summary>
    <DllImport("MasterRD.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function rf_M1_authentication2(icdev As Int16, model As Byte, block As Byte, ByRef key As Byte) As Integer

    End Function

    ''' <summary>
    ''' buff receives the block data starting at its first element, and pLen can report the length.
    ''' </summary>
    <DllImport("MasterRD.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function rf_M1_read(icdev As Int16, block As Byte, ByRef buff As Byte, ByRef pLen As Byte) As Integer

    End Function

    <DllImport("MasterRD.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function rf_M1_write(icdev As Int16, block As Byte, ByRef buff As Byte) As Integer

    End Function


    <DllImport("MasterRD.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function rf_halt(icdev As Int16) As Integer

    End Function

End Module
