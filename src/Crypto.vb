''' <summary>
''' Settings holder for decrypting the program's hidden licence files (FrmBazres.Handlers.vb,
''' Button9_Click). Key, EncryptionAlgorithm, Encoding and Content keep what is set. The files
''' are not decoded here: DecryptString leaves Content as it is, puts a CryptographicException saying
''' so in CryptoException and returns False.
''' </summary>
Public Class Crypto
    Public Enum Algorithm
        RSA
    End Enum

    Public Enum EncodingType
        HEX
    End Enum

    Public Shared Property Key As String = String.Empty
    Public Shared Property EncryptionAlgorithm As Algorithm = Algorithm.RSA
    Public Shared Property Encoding As EncodingType = EncodingType.HEX
    Public Shared Property Content As String = String.Empty
    Public Shared Property CryptoException As System.Security.Cryptography.CryptographicException

    ''' <summary>
    ''' Always False: no decoder for these files is part of the program.
    ''' </summary>
    Public Shared Function DecryptString() As Boolean
        CryptoException = New System.Security.Cryptography.CryptographicException("رمزگشایی این فایل پشتیبانی نمی شود")
        Return False
    End Function

    Public Shared Sub Clear()
        Key = String.Empty
        EncryptionAlgorithm = Algorithm.RSA
        Encoding = EncodingType.HEX
        Content = String.Empty
        CryptoException = Nothing
    End Sub
End Class
