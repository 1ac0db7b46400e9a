Imports System.IO
Imports System.Security.Cryptography
Namespace EncryptDecrypt
    ''' <summary>
    ''' Encrypts and decrypts the export files with AES (CBC, PKCS7). The AES key is the SHA-256
    ''' hash of the key string's UTF-8 bytes; a random 16-byte IV opens each encrypted file, and
    ''' the cipher text follows it. A file decrypts only with the key string it was encrypted
    ''' with; a wrong key or a damaged file throws a CryptographicException. Aes is written in
    ''' full because the project's own empty class AES (AES.vb) would take the short name.
    ''' </summary>
    Public Class MyEncryptor
        Private _Key() As Byte

        Public Sub New(ByVal Key As String)
            Using sha As SHA256 = SHA256.Create()
                _Key = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(If(Key Is Nothing, String.Empty, Key)))
            End Using
        End Sub

        ''' <summary>
        ''' Writes Destination as IV + the cipher text of Source. An existing Destination is
        ''' overwritten.
        ''' </summary>
        Public Sub Encrypt(ByVal Source As String, ByVal Destination As String)
            Using myAes As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
                myAes.Key = _Key
                myAes.GenerateIV()
                Using FsIn As New FileStream(Source, FileMode.Open, FileAccess.Read)
                    Using FsOut As New FileStream(Destination, FileMode.Create, FileAccess.Write)
                        FsOut.Write(myAes.IV, 0, myAes.IV.Length)
                        Using Cs As New CryptoStream(FsOut, myAes.CreateEncryptor(), CryptoStreamMode.Write)
                            FsIn.CopyTo(Cs)
                        End Using
                    End Using
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Reads the IV from the start of Source and writes the plain bytes to Destination.
        ''' </summary>
        Public Sub Decrypt(ByVal Source As String, ByVal Destination As String)
            Using myAes As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
                myAes.Key = _Key
                Using FsIn As New FileStream(Source, FileMode.Open, FileAccess.Read)
                    Dim IV(15) As Byte
                    If FsIn.Read(IV, 0, IV.Length) <> IV.Length Then
                        Throw New CryptographicException("فایل رمز شده معتبر نیست")
                    End If
                    myAes.IV = IV
                    Using Cs As New CryptoStream(FsIn, myAes.CreateDecryptor(), CryptoStreamMode.Read)
                        Using FsOut As New FileStream(Destination, FileMode.Create, FileAccess.Write)
                            Cs.CopyTo(FsOut)
                        End Using
                    End Using
                End Using
            End Using
        End Sub
    End Class
End Namespace
