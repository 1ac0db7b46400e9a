Imports System.Security
Imports System.Security.Cryptography

''' <summary>
''' Also empty: no fields, properties or methods beyond Object's.
''' </summary>
Public Class AES2
End Class
