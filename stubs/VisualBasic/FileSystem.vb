' Stand-in for one part of the Visual Basic run-time library: My.Computer.FileSystem.
' Under Mono, FileSystemProxy.DeleteFile(file, UIOption, RecycleOption) always throws
' DirectoryNotFoundException "Could not find directory '<the file>'", so the program's calls that
' empty the photo folder Temp (FrmAdmin_Dastur, FrmMojri) failed. This file is compiled into the
' program (src/MiveRa.vbproj links it): My.Computer.FileSystem gives the class below, which deletes
' the file itself (there is no recycle bin or shell dialog here) and hands the other members the
' program calls to the run-time library unchanged.
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.MyServices

Namespace My

    Partial Friend Class MyComputer
        Private _FileSystem As FileSystemStandIn

        Public Shadows ReadOnly Property FileSystem As FileSystemStandIn
            Get
                If _FileSystem Is Nothing Then _FileSystem = New FileSystemStandIn(MyBase.FileSystem)
                Return _FileSystem
            End Get
        End Property
    End Class

    Friend Class FileSystemStandIn
        Private ReadOnly Library As FileSystemProxy

        Public Sub New(ByVal Library As FileSystemProxy)
            Me.Library = Library
        End Sub

        Public Sub DeleteFile(ByVal file As String, ByVal showUI As UIOption, ByVal recycle As RecycleOption)
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("Could not find file '" & file & "'.", file)
            IO.File.Delete(file)
        End Sub

        Public Sub CopyFile(ByVal sourceFileName As String, ByVal destinationFileName As String)
            Library.CopyFile(sourceFileName, destinationFileName)
        End Sub

        Public Sub CopyFile(ByVal sourceFileName As String, ByVal destinationFileName As String, ByVal overwrite As Boolean)
            Library.CopyFile(sourceFileName, destinationFileName, overwrite)
        End Sub

        Public Sub CreateDirectory(ByVal directory As String)
            Library.CreateDirectory(directory)
        End Sub

        Public Function ReadAllText(ByVal file As String) As String
            Return Library.ReadAllText(file)
        End Function

        Public Sub WriteAllText(ByVal file As String, ByVal text As String, ByVal append As Boolean)
            Library.WriteAllText(file, text, append)
        End Sub
    End Class
End Namespace
