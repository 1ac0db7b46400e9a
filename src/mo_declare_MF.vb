Imports System.Runtime.InteropServices

Module mo_declare_MF
    ''' <summary>
    ''' Second HF reader (model 2): MF_API.dll. Every function returns 0 when it succeeds.
    ''' The port is passed by name, e.g. "COM3".
    ''' </summary>
    <DllImport("MF_API.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function MF_InitComm(portname As String, baud As Integer) As Integer

    End Function

    <DllImport("MF_API.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function MF_ExitComm() As Integer

    End Function

    ''' <summary>
    ''' TagType receives the card type (2 bytes), so pass the first element of cardT.
    ''' </summary>
    <DllImport("MF_API.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function MF_Request(icdev As Integer, mode As Integer, ByRef TagType As Byte) As Integer

    End Function

    ''' <summary>
    ''' Snr receives the card's serial number (4 bytes), so pass the first element of cardSN.
    ''' </summary>
    <DllImport("MF_API.dll", ExactSpelling:=True, SetLastError:=True)>
    Public Function MF_Anticoll(icdev As Integer, ByRef Snr As Byte) As Integer

    End Function

    ''' <summary>
    ''' Buffers the reader writes into: card type and serial number.
    ''' </summary>
    Public cardT(7) As Byte
    Public cardSN(7) As Byte

End Module
