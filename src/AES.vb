Imports System.Security
Imports System.Security.Cryptography

''' <summary>
''' Declares no members, so it offers nothing beyond Object's methods.
''' </summary>
Public Class AES
End Class
