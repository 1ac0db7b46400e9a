' Computes a lowercase hex HMAC-SHA1 of a string, using the UTF-8 bytes of both the input and the
' fixed key held in sKey.
Imports System.Security.Cryptography
Imports System.Text
Public Class ClsHash
    Public Shared Function HashString(ByVal StringToHash As String) As String
        Dim sKey As String = "HASH_KEY_PLACEHOLDER"
        Dim bytesHash(), bytesKey() As Byte
        Dim ascii As New UTF8Encoding
        Dim hmacsha1 As HMACSHA1
        Dim bytesmessage() As Byte
        Dim Result As String
        bytesmessage = ascii.GetBytes(StringToHash) 'DataType
        bytesKey = ascii.GetBytes(sKey) 'DataType
        hmacsha1 = New HMACSHA1(bytesKey)
        bytesHash = hmacsha1.ComputeHash(bytesmessage)
        ' The 20 hash bytes become 40 hex characters; for bytes AB 01, BitConverter gives "AB-01",
        ' dash removal gives "AB01", and ToLower gives "ab01".
        Result = Replace(BitConverter.ToString(bytesHash), "-", "")
        Return Result.ToLower
    End Function

End Class
