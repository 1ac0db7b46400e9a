' Declares the entry points of EasyPOD.DLL and the device structure that they share. Every call
' takes MW_EasyPOD by reference, so a caller keeps one structure value and passes it to each later
' call.
Imports System.Runtime.InteropServices

Public Module EasyPOD
    ' Declaration for structures.

    Structure MW_EasyPOD
        Dim VID As Integer
        Dim PID As Integer
        Dim ReadTimeOut As Integer
        Dim WriteTimeOut As Integer
        Dim Handle As Short
        Dim FeatureReportSize As Integer
        Dim InputReportSize As Integer
        Dim OutputReportSize As Integer
    End Structure

    '   DECLARATION FOR FUNCTIONS.

    Declare Function ConnectPOD Lib "EasyPOD.DLL" _
       (ByRef m_EasyPod As MW_EasyPOD, ByVal Index As Integer) As Integer
    Declare Function DisconnectPOD Lib "EasyPOD.DLL" _
       (ByRef m_EasyPod As MW_EasyPOD) As Integer
    ''' <summary>
    ''' lpString is ByRef Byte, so a buffer goes in as its first element. lToWrite is the byte
    ''' count, and lWritten gets back the number of bytes sent.
    ''' </summary>
    Declare Function WriteData Lib "EasyPOD.DLL" _
       (ByRef m_EasyPod As MW_EasyPOD, ByRef lpString As Byte, _
       ByVal lToWrite As Integer, ByRef lWritten As Integer) As Integer
    ''' <summary>
    ''' Same buffer pattern as WriteData; lRead gets back the number of bytes received.
    ''' </summary>
    Declare Function ReadData Lib "EasyPOD.DLL" _
       (ByRef m_EasyPod As MW_EasyPOD, ByRef lpString As Byte, _
       ByVal lToRead As Integer, ByRef lRead As Integer) As Integer
    Declare Function ClearPODBuffer Lib "EasyPOD.DLL" _
       (ByRef m_EasyPod As MW_EasyPOD) As Integer


End Module
