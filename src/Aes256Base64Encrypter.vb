#Region " Imports "

Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

#End Region
Public Class Aes256Base64Encrypter

    Public Function Encrypt(plainText As String, secretKey As String) As String
        ' define return value
        Dim output As String = Nothing

        ' setup streams and cryptography classes
        Using memoryStream As New MemoryStream()
            Dim rijndael As RijndaelManaged = getAlgorithm(secretKey)
            Using cryptoStream As New CryptoStream(memoryStream, rijndael.CreateEncryptor(), CryptoStreamMode.Write)
                ' encrypt content and send results back
                Dim plainTextBytes As Byte() = Encoding.Unicode.GetBytes(plainText)
                cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
                cryptoStream.FlushFinalBlock()
                output = Convert.ToBase64String(memoryStream.ToArray())
            End Using
        End Using

        Return output
    End Function

    Public Function Decrypt(encryptedBytes As String, secretKey As String) As String
        ' define return value
        Dim output As String = Nothing

        ' setup streams and cryptography classes
        Using memoryStream As New MemoryStream(Convert.FromBase64String(encryptedBytes))
            Dim rijndael As RijndaelManaged = getAlgorithm(secretKey)
            Using cryptoStream As New CryptoStream(memoryStream, rijndael.CreateDecryptor(), CryptoStreamMode.Read)
                ' read the results back out of the stream
                Dim plainTextBytes As Byte() = New Byte(CInt(memoryStream.Length - 1)) {}
                Dim decryptedCount As Integer = cryptoStream.Read(plainTextBytes, 0, CInt(memoryStream.Length))
                output = Encoding.Unicode.GetString(plainTextBytes, 0, decryptedCount)
            End Using
        End Using

        Return output
    End Function

    Private Function getAlgorithm(secretKey As String) As RijndaelManaged
        ' use Rfc2898DeriveBytes to create Key and IV
        Dim rfc As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(secretKey, Encoding.Unicode.GetBytes("put your salt here1258"))

        ' create algorithm instance
        Dim algorithm As RijndaelManaged = New RijndaelManaged()

        ' setup algorithm parameters
        algorithm.KeySize = 256
        algorithm.IV = rfc.GetBytes(CInt(algorithm.BlockSize / 8))
        algorithm.Key = rfc.GetBytes(CInt(algorithm.KeySize / 8))
        algorithm.Padding = PaddingMode.PKCS7

        ' return completed algorithm instance
        Return algorithm
    End Function

End Class
