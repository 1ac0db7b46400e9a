' SQL Server stand-in: entry point. Listens on 127.0.0.1, one thread per connection.
' Usage: dotnet SqlServer.dll --port 14330 --db /tmp/mivera.db --scripts src/Bank
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Runtime.InteropServices

Module Program
    Function Main(args As String()) As Integer
        Dim port = 14330, dbPath = "mivera.db", scripts As String = Nothing
        For i = 0 To args.Length - 2
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--db" : dbPath = args(i + 1)
                Case "--scripts" : scripts = args(i + 1)
            End Select
        Next
        Dim db As New Database(dbPath)
        Dim fresh = db.IsEmpty()
        db.EnsureCatalog()
        If fresh AndAlso scripts IsNot Nothing Then
            If IO.Directory.Exists(scripts) Then db.LoadScripts(scripts) Else Console.Error.WriteLine("scripts folder not found: " & scripts)
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        Try
            listener.Start()
        Catch ex As SocketException
            Console.Error.WriteLine("cannot listen on 127.0.0.1:" & port & ": " & ex.Message)
            Return 1
        End Try
        Dim quit = Sub(ctx As PosixSignalContext)
                       ctx.Cancel = True
                       listener.Stop()
                       Environment.Exit(0)
                   End Sub
        Dim onTerm = PosixSignalRegistration.Create(PosixSignal.SIGTERM, quit)
        Dim onInt = PosixSignalRegistration.Create(PosixSignal.SIGINT, quit)
        Console.WriteLine("listening on 127.0.0.1:" & port)
        Console.Out.Flush()
        Try
            Do
                Dim c = listener.AcceptTcpClient()
                c.NoDelay = True
                Dim conn As New TdsConnection(c, db)
                Dim t As New Thread(AddressOf conn.Run) With {.IsBackground = True}
                t.Start()
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
        GC.KeepAlive(onTerm) : GC.KeepAlive(onInt)
        Return 0
    End Function
End Module
