Imports System.Management
Imports System.Security.Cryptography
Imports System.Text
Public Class cActivation
    Public Function GetStuff(ByVal Win32_API As String, ByVal DetailAPI As String) As String
        Dim returnData As String = String.Empty
        Try
            Dim mos As New ManagementObjectSearcher("SELECT * FROM " + Win32_API)
            For Each moma As ManagementObject In mos.[Get]()
                Dim properties As PropertyDataCollection = moma.Properties
                returnData = properties(DetailAPI).Value.ToString()
                Exit For
            Next
        Catch ex As Exception
            returnData = "Empty"
        End Try
        Return returnData

    End Function
    Public Shared Function StringToMD5(ByVal text As String) As String
        Dim x As MD5 = MD5.Create()
        Dim bs As Byte() = x.ComputeHash(Encoding.[Default].GetBytes(text))
        Dim s As New StringBuilder()
        For Each bts As Byte In bs
            s.Append(bts.ToString("x2"))
        Next
        Return s.ToString()

    End Function

    Public Shared Function Encrypt(ByVal ObjStr As String) As String
        Dim NewChar As Char() = ObjStr.ToCharArray()
        For i As Integer = 0 To NewChar.Length - 1
            NewChar(i) = Convert.ToChar(Convert.ToInt32(NewChar(i)) * 2 + 3)
        Next
        Return String.Join("", New String(NewChar))
    End Function
    Public Shared Function Decrypt(ByVal ObjStr As String) As String
        Dim NewChar As Char() = ObjStr.ToCharArray()
        For i As Integer = 0 To NewChar.Length - 1
            NewChar(i) = Convert.ToChar((Convert.ToInt32(NewChar(i)) - 3) \ 2)
        Next
        Return String.Join("", New String(NewChar))
    End Function


End Class
