' SQL Server stand-in: the TDS side (packets, prelogin, login7, SQL batch, RPC, attention, tokens).
' Written from [MS-TDS]; speaks what System.Data.SqlClient (Mono / corefx) uses, without encryption.
Imports System.IO
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text

''' <summary>A result column as sent in COLMETADATA.</summary>
Public Class ColType
    Public Name As String
    Public Kind As String      ' int bit float decimal money datetime datetime2 date time guid nvarchar varbinary
    Public Size As Integer     ' bytes for int/float
    Public Scale As Integer
    Public IsMax As Boolean
End Class

''' <summary>Builds a token stream and sends it as packets.</summary>
Public Class TdsWriter
    Public Buf As New MemoryStream()
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub B(v As Integer)
        Buf.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub I64(v As Long)
        Buf.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Public Sub Bytes(b As Byte())
        Buf.Write(b, 0, b.Length)
    End Sub
    Public Sub BVarChar(s As String)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub USVarChar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Public Sub Message(isError As Boolean, number As Integer, cls As Integer, msg As String, proc As String, line As Integer)
        Dim w As New TdsWriter()
        w.I32(number) : w.B(1) : w.B(cls) : w.USVarChar(msg) : w.BVarChar("SQLSTANDIN") : w.BVarChar(If(proc, "")) : w.I32(line)
        B(If(isError, &HAA, &HAB)) : U16(CInt(w.Buf.Length)) : Bytes(w.Buf.ToArray())
    End Sub

    Public Sub EnvChange(type As Integer, newV As Byte(), oldV As Byte(), asText As Boolean)
        Dim w As New TdsWriter()
        w.B(type)
        If asText Then
            w.B(newV.Length \ 2) : w.Bytes(newV) : w.B(oldV.Length \ 2) : w.Bytes(oldV)
        Else
            w.B(newV.Length) : w.Bytes(newV) : w.B(oldV.Length) : w.Bytes(oldV)
        End If
        B(&HE3) : U16(CInt(w.Buf.Length)) : Bytes(w.Buf.ToArray())
    End Sub
    Public Sub EnvText(type As Integer, newV As String, oldV As String)
        EnvChange(type, Encoding.Unicode.GetBytes(newV), Encoding.Unicode.GetBytes(oldV), True)
    End Sub

    Public Sub ReturnStatus(v As Integer)
        B(&H79) : I32(v)
    End Sub

    Public Sub TypeInfo(c As ColType)
        Select Case c.Kind
            Case "int" : B(&H26) : B(c.Size)
            Case "bit" : B(&H68) : B(1)
            Case "float" : B(&H6D) : B(c.Size)
            Case "decimal" : B(&H6A) : B(17) : B(38) : B(c.Scale)
            Case "money" : B(&H6E) : B(8)
            Case "datetime" : B(&H6F) : B(8)
            Case "datetime2" : B(&H2A) : B(7)
            Case "date" : B(&H28)
            Case "time" : B(&H29) : B(7)
            Case "guid" : B(&H24) : B(16)
            Case "varbinary" : B(&HA5) : U16(If(c.IsMax, &HFFFF, 8000))
            Case Else : B(&HE7) : U16(If(c.IsMax, &HFFFF, 8000)) : Bytes(Collation)
        End Select
    End Sub

    Public Sub ColMetadata(cols As List(Of ColType))
        B(&H81) : U16(cols.Count)
        For Each c In cols
            I32(0) : U16(&H1 Or &H8) ' nullable, updatable-unknown
            TypeInfo(c)
            BVarChar(c.Name)
        Next
    End Sub

    Public Sub Row(cols As List(Of ColType), vals As Object())
        B(&HD1)
        For i = 0 To cols.Count - 1
            Value(cols(i), vals(i))
        Next
    End Sub

    Private Sub Plp(data As Byte())
        If data Is Nothing Then I64(-1) : Return
        I64(data.Length)
        If data.Length > 0 Then I32(data.Length) : Bytes(data)
        I32(0)
    End Sub

    Public Sub Value(c As ColType, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Try
            Select Case c.Kind
                Case "nvarchar"
                    Dim d = If(isNull, Nothing, Encoding.Unicode.GetBytes(Conv.ToStr(v)))
                    If c.IsMax Then Plp(d) : Return
                    If d Is Nothing Then U16(&HFFFF) Else U16(d.Length) : Bytes(d)
                    Return
                Case "varbinary"
                    Dim d = If(isNull, Nothing, Conv.ToBin(v))
                    If c.IsMax Then Plp(d) : Return
                    If d Is Nothing Then U16(&HFFFF) Else U16(d.Length) : Bytes(d)
                    Return
            End Select
            If isNull Then B(0) : Return
            Select Case c.Kind
                Case "int"
                    Dim l = Conv.ToLng(v)
                    B(c.Size) : Buf.Write(BitConverter.GetBytes(l), 0, c.Size)
                Case "bit" : B(1) : B(If(Conv.ToBool(v), 1, 0))
                Case "float"
                    Dim d = Conv.ToDbl(v)
                    If c.Size = 4 Then B(4) : Bytes(BitConverter.GetBytes(CSng(d))) Else B(8) : Bytes(BitConverter.GetBytes(d))
                Case "decimal"
                    Dim m = Math.Round(Conv.ToDec(v), c.Scale)
                    Dim bi = BigInteger.Abs(New BigInteger(m * CDec(Math.Pow(10, c.Scale))))
                    Dim raw = bi.ToByteArray()
                    Dim data(15) As Byte
                    Array.Copy(raw, data, Math.Min(16, raw.Length))
                    B(17) : B(If(m < 0, 0, 1)) : Bytes(data)
                Case "money"
                    Dim l = CLng(Math.Round(Conv.ToDec(v) * 10000D))
                    B(8) : I32(CInt(l >> 32)) : Bytes(BitConverter.GetBytes(CUInt(l And &HFFFFFFFFL)))
                Case "datetime"
                    Dim t = Conv.ToDate(v)
                    If t Is Nothing Then B(0) : Return
                    Dim dt = CDate(t)
                    Dim days = CInt((dt.Date - New DateTime(1900, 1, 1)).TotalDays)
                    Dim ticks = CLng(Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3))
                    If ticks > 25919999 Then ticks = 25919999
                    B(8) : I32(days) : I32(CInt(ticks))
                Case "date", "datetime2", "time"
                    Dim t = Conv.ToDate(v)
                    If t Is Nothing Then B(0) : Return
                    Dim dt = CDate(t)
                    Dim days = BitConverter.GetBytes(CInt((dt.Date - DateTime.MinValue).TotalDays))
                    Dim tm = BitConverter.GetBytes(dt.TimeOfDay.Ticks)
                    If c.Kind = "date" Then B(3) : Buf.Write(days, 0, 3)
                    If c.Kind = "time" Then B(5) : Buf.Write(tm, 0, 5)
                    If c.Kind = "datetime2" Then B(8) : Buf.Write(tm, 0, 5) : Buf.Write(days, 0, 3)
                Case "guid"
                    Dim g = Conv.ToGuid(v)
                    If g Is Nothing Then B(0) : Return
                    B(16) : Bytes(CType(g, Guid).ToByteArray())
            End Select
        Catch ex As Exception
            Throw New SqlError("Conversion failed when sending the value '" & Conv.ToStr(v) & "' as " & c.Kind & ".", 245)
        End Try
    End Sub

    ''' <summary>Output parameter of a procedure (RETURNVALUE token).</summary>
    Public Sub ReturnValue(ordinal As Integer, name As String, c As ColType, v As Object)
        B(&HAC) : U16(ordinal) : BVarChar(name) : B(1) : I32(0) : U16(1)
        TypeInfo(c) : Value(c, v)
    End Sub

    ''' <summary>Sends the buffer as one message split into packets.</summary>
    Public Sub Send(s As Stream, type As Integer, packetSize As Integer)
        Dim data = Buf.ToArray()
        Dim max = packetSize - 8, pos = 0, id = 1
        Do
            Dim n = Math.Min(max, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim h As Byte() = {CByte(type), CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 0, CByte(id And &HFF), 0}
            s.Write(h, 0, 8) : s.Write(data, pos, n)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        s.Flush()
        Buf.SetLength(0)
    End Sub
End Class

''' <summary>Reads little-endian values from a request payload.</summary>
Public Class TdsReader
    Public D As Byte(), P As Integer
    Public Sub New(data As Byte(), pos As Integer)
        D = data : P = pos
    End Sub
    Public Function B() As Integer
        P += 1 : Return D(P - 1)
    End Function
    Public Function U16() As Integer
        P += 2 : Return D(P - 2) Or (CInt(D(P - 1)) << 8)
    End Function
    Public Function I32() As Integer
        P += 4 : Return BitConverter.ToInt32(D, P - 4)
    End Function
    Public Function I64() As Long
        P += 8 : Return BitConverter.ToInt64(D, P - 8)
    End Function
    Public Function Take(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(D, P, r, 0, n) : P += n : Return r
    End Function
    Public Function Ucs(chars As Integer) As String
        Dim s = Encoding.Unicode.GetString(D, P, chars * 2) : P += chars * 2 : Return s
    End Function
    Public ReadOnly Property AtEnd As Boolean
        Get
            Return P >= D.Length
        End Get
    End Property
End Class

''' <summary>A parameter of an RPC request.</summary>
Public Class RpcParam
    Public Name As String
    Public Value As Object
    Public IsOutput As Boolean
    Public TypeName As String
End Class

''' <summary>One client connection: a thread reads requests and answers them.</summary>
Public Class TdsConnection
    Private ReadOnly Client As TcpClient
    Private ReadOnly S As NetworkStream
    Private ReadOnly Db As Database
    Private PacketSize As Integer = 4096
    Private ReadOnly W As New TdsWriter()
    Private Sess As Session

    Public Sub New(c As TcpClient, db As Database)
        Client = c : S = c.GetStream() : Me.Db = db
        Sess = New Session(db, W)
    End Sub

    Private Function ReadFull(n As Integer) As Byte()
        Dim b(n - 1) As Byte, got = 0
        While got < n
            Dim r = S.Read(b, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        End While
        Return b
    End Function

    Public Sub Run()
        Try
            Do
                Dim data As New MemoryStream(), type = 0, status = 0, reset = False
                Do
                    Dim h = ReadFull(8)
                    If h Is Nothing Then Return
                    type = h(0) : status = h(1)
                    If (status And &H18) <> 0 Then reset = True
                    Dim len = (CInt(h(2)) << 8) Or h(3)
                    If len > 8 Then
                        Dim body = ReadFull(len - 8)
                        If body Is Nothing Then Return
                        data.Write(body, 0, body.Length)
                    End If
                    If (status And 1) <> 0 OrElse type = 6 Then Exit Do
                Loop
                Handle(type, data.ToArray(), reset)
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("connection closed after an error: " & ex.Message)
        Finally
            Try
                EndTran(False)
            Catch
            End Try
            Client.Close()
        End Try
    End Sub

    Private Sub Handle(type As Integer, d As Byte(), reset As Boolean)
        If reset AndAlso type <> 6 Then
            EndTran(False)
            Sess = New Session(Db, W)
            W.EnvChange(18, New Byte() {}, New Byte() {}, False)
        End If
        Select Case type
            Case &H12 : PreLogin()
            Case &H10 : Login(d)
            Case &H1
                Dim r As New TdsReader(d, 0)
                r.P = BitConverter.ToInt32(d, 0)
                Dim text = Encoding.Unicode.GetString(d, r.P, d.Length - r.P)
                SyncLock Db.Lock
                    Sess.RunBatchRequest(text)
                End SyncLock
            Case &H3 : Rpc(d)
            Case &H6
                W.Done(&HFD, &H20, 0, 0)
            Case &HE : TransactionRequest(d)
            Case Else
                W.Message(True, 50000, 16, "The stand-in does not handle TDS packet type " & type & ".", "", 1)
                W.Done(&HFD, 2, 0, 0)
        End Select
        W.Send(S, 4, PacketSize)
    End Sub

    Private Sub PreLogin()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
        Dim opts = New Integer()() {New Integer() {0, 6}, New Integer() {1, 1}, New Integer() {2, 1}, New Integer() {3, 0}, New Integer() {4, 1}}
        Dim off = opts.Length * 5 + 1
        For Each o In opts
            W.B(o(0)) : W.B(off >> 8) : W.B(off And &HFF) : W.B(0) : W.B(o(1))
            off += o(1)
        Next
        W.B(&HFF)
        W.Bytes(New Byte() {15, 0, 7, &HD0, 0, 0}) ' version 15.0.2000
        W.B(2)  ' ENCRYPT_NOT_SUP
        W.B(0)  ' instance ok
        W.B(0)  ' no MARS
    End Sub

    Private Sub Login(d As Byte())
        Dim r As New TdsReader(d, 8)
        Dim wanted = r.I32()
        Dim fld = Function(at As Integer) As String
                      Dim o = BitConverter.ToUInt16(d, at), n = BitConverter.ToUInt16(d, at + 2)
                      Return Encoding.Unicode.GetString(d, o, n * 2)
                  End Function
        Dim user = fld(40), database = fld(68)
        If Not String.Equals(user, "sa", StringComparison.OrdinalIgnoreCase) Then
            W.Message(True, 18456, 14, "Login failed for user '" & user & "'.", "", 1)
            W.Done(&HFD, 2, 0, 0)
            Return
        End If
        If wanted >= 512 AndAlso wanted <= 32767 Then PacketSize = wanted
        If database = "" Then database = "master"
        W.EnvText(1, database, "master")
        W.Message(False, 5701, 0, "Changed database context to '" & database & "'.", "", 1)
        W.EnvText(2, "us_english", "")
        W.EnvChange(7, TdsWriter.Collation, New Byte() {}, False)
        ' LOGINACK
        Dim la As New TdsWriter()
        la.B(1) : la.Bytes(New Byte() {&H74, 0, 0, 4}) : la.BVarChar("Microsoft SQL Server") : la.Bytes(New Byte() {15, 0, 7, &HD0})
        W.B(&HAD) : W.U16(CInt(la.Buf.Length)) : W.Bytes(la.Buf.ToArray())
        W.EnvText(4, PacketSize.ToString(), "4096")
        W.Done(&HFD, 0, 0, 0)
    End Sub

    Private TranOpen As Boolean

    ' SqlTransaction: a savepoint on the SQLite file; the connection keeps the database to itself until
    ' commit or rollback, as SQL Server's locks would keep other writers waiting.
    Private Sub TransactionRequest(d As Byte())
        Dim r As New TdsReader(d, BitConverter.ToInt32(d, 0))
        Dim req = r.U16()
        Dim desc = BitConverter.GetBytes(1L)
        Try
            Select Case req
                Case 5
                    If Not TranOpen Then
                        Threading.Monitor.Enter(Db.Lock)
                        TranOpen = True
                        Db.Exec("SAVEPOINT client")
                    End If
                    W.EnvChange(8, desc, New Byte() {}, False)
                Case 7
                    EndTran(True)
                    W.EnvChange(9, New Byte() {}, desc, False)
                Case 8
                    EndTran(False)
                    W.EnvChange(10, New Byte() {}, desc, False)
            End Select
            W.Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            W.Message(True, 3902, 16, ex.Message, "", 1)
            W.Done(&HFD, 2, 0, 0)
        End Try
    End Sub

    Private Sub EndTran(commit As Boolean)
        If Not TranOpen Then Return
        Try
            If Not commit Then Db.Exec("ROLLBACK TO client")
            Db.Exec("RELEASE client")
        Finally
            TranOpen = False
            Threading.Monitor.Exit(Db.Lock)
        End Try
    End Sub

    Private Sub Rpc(d As Byte())
        Dim r As New TdsReader(d, BitConverter.ToInt32(d, 0))
        SyncLock Db.Lock
            While Not r.AtEnd
                Dim nameLen = r.U16(), procName As String = Nothing, procId = 0
                If nameLen = &HFFFF Then procId = r.U16() Else procName = r.Ucs(nameLen)
                r.U16() ' option flags
                Dim ps As New List(Of RpcParam)
                Dim failed As String = Nothing
                While Not r.AtEnd
                    Dim nb = r.D(r.P)
                    If nb = &HFF OrElse nb = &H80 OrElse nb = &HFE Then r.P += 1 : Exit While
                    Try
                        ps.Add(ReadParam(r))
                    Catch ex As Exception
                        failed = ex.Message : r.P = r.D.Length
                    End Try
                End While
                If failed IsNot Nothing Then
                    W.Message(True, 8016, 16, "The stand-in could not read an RPC parameter: " & failed, "", 1)
                    W.Done(&HFE, 2, 0, 0)
                    Exit While
                End If
                If procId = 10 OrElse String.Equals(procName, "sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                    Sess.RunExecuteSql(ps)
                ElseIf procName IsNot Nothing AndAlso procName.EndsWith("sp_reset_connection", StringComparison.OrdinalIgnoreCase) Then
                    Sess = New Session(Db, W)
                    W.Done(&HFE, 0, 0, 0)
                ElseIf procName IsNot Nothing Then
                    Sess.RunProcRequest(procName, ps)
                Else
                    W.Message(True, 50000, 16, "The stand-in does not handle RPC procedure id " & procId & ".", "", 1)
                    W.Done(&HFE, 2, 0, 0)
                End If
            End While
        End SyncLock
    End Sub

    Private Shared Function Latin(b As Byte()) As String
        Return Encoding.Latin1.GetString(b)
    End Function

    ''' <summary>Reads a parameter: name, status, TYPE_INFO and value; values become .NET objects.</summary>
    Private Function ReadParam(r As TdsReader) As RpcParam
        Dim p As New RpcParam()
        p.Name = r.Ucs(r.B())
        p.IsOutput = (r.B() And 1) <> 0
        Dim t = r.B()
        Dim v As Object = DBNull.Value
        Select Case t
            Case &H1F : p.TypeName = "int"
            Case &H30 : v = CLng(r.B()) : p.TypeName = "tinyint"
            Case &H32 : v = r.B() <> 0 : p.TypeName = "bit"
            Case &H34 : v = CLng(BitConverter.ToInt16(r.Take(2), 0)) : p.TypeName = "smallint"
            Case &H38 : v = CLng(r.I32()) : p.TypeName = "int"
            Case &H7F : v = r.I64() : p.TypeName = "bigint"
            Case &H3B : v = CDbl(BitConverter.ToSingle(r.Take(4), 0)) : p.TypeName = "real"
            Case &H3E : v = BitConverter.ToDouble(r.Take(8), 0) : p.TypeName = "float"
            Case &H3C : v = Money8(r) : p.TypeName = "money"
            Case &H7A : v = CDec(r.I32()) / 10000D : p.TypeName = "money"
            Case &H3D : v = DateTime8(r) : p.TypeName = "datetime"
            Case &H3A : Dim dd = r.U16(), mm = r.U16() : v = New DateTime(1900, 1, 1).AddDays(dd).AddMinutes(mm) : p.TypeName = "datetime"
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                r.B()
                Dim n = r.B()
                p.TypeName = Select1(t, n)
                If n > 0 Then
                    Select Case t
                        Case &H26
                            Select Case n
                                Case 1 : v = CLng(r.B())
                                Case 2 : v = CLng(BitConverter.ToInt16(r.Take(2), 0))
                                Case 4 : v = CLng(r.I32())
                                Case Else : v = r.I64()
                            End Select
                        Case &H68 : v = r.B() <> 0
                        Case &H6D : v = If(n = 4, CDbl(BitConverter.ToSingle(r.Take(4), 0)), BitConverter.ToDouble(r.Take(8), 0))
                        Case &H6E : v = If(n = 4, CDec(r.I32()) / 10000D, Money8(r))
                        Case &H6F
                            If n = 4 Then
                                Dim dd = r.U16(), mm = r.U16() : v = New DateTime(1900, 1, 1).AddDays(dd).AddMinutes(mm)
                            Else
                                v = DateTime8(r)
                            End If
                        Case &H24 : v = New Guid(r.Take(16))
                    End Select
                End If
            Case &H6A, &H6C, &H37, &H3F
                r.B() : r.B()
                Dim scale = r.B(), n = r.B()
                p.TypeName = "decimal"
                If n > 0 Then
                    Dim sign = r.B()
                    Dim mag = r.Take(n - 1)
                    Dim bi As New BigInteger(mag.Concat(New Byte() {0}).ToArray())
                    Dim m = CDec(bi) / CDec(Math.Pow(10, scale))
                    v = If(sign = 1, m, -m)
                End If
            Case &H28
                p.TypeName = "date"
                Dim n = r.B()
                If n > 0 Then v = DateTime.MinValue.AddDays(r.D(r.P) Or (CInt(r.D(r.P + 1)) << 8) Or (CInt(r.D(r.P + 2)) << 16)) : r.P += 3
            Case &H29, &H2A, &H2B
                Dim scale = r.B(), n = r.B()
                p.TypeName = If(t = &H29, "time", "datetime2")
                If n > 0 Then
                    Dim tl = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                    Dim tb(7) As Byte
                    Array.Copy(r.D, r.P, tb, 0, tl) : r.P += tl
                    Dim units = BitConverter.ToInt64(tb, 0)
                    Dim tick = units * CLng(Math.Pow(10, 7 - scale))
                    If t = &H29 Then
                        v = New TimeSpan(tick).ToString()
                    Else
                        Dim days = r.D(r.P) Or (CInt(r.D(r.P + 1)) << 8) Or (CInt(r.D(r.P + 2)) << 16) : r.P += 3
                        v = DateTime.MinValue.AddDays(days).AddTicks(tick)
                        If t = &H2B Then r.P += 2
                    End If
                End If
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                Dim maxLen = r.U16()
                Dim isText = t <> &HA5 AndAlso t <> &HAD
                If isText Then r.Take(5)
                Dim uni = (t = &HE7 OrElse t = &HEF)
                p.TypeName = If(uni, "nvarchar", If(isText, "varchar", "varbinary"))
                Dim data As Byte() = Nothing
                If maxLen = &HFFFF Then
                    data = ReadPlp(r)
                Else
                    Dim n = r.U16()
                    If n <> &HFFFF Then data = r.Take(n)
                End If
                If data IsNot Nothing Then v = If(uni, Encoding.Unicode.GetString(data), If(isText, Latin(data), CObj(data)))
            Case &H63, &H23, &H22
                r.I32()
                If t <> &H22 Then r.Take(5)
                p.TypeName = If(t = &H63, "ntext", If(t = &H23, "text", "image"))
                Dim n = r.I32()
                If n <> -1 Then
                    Dim data = r.Take(n)
                    v = If(t = &H63, Encoding.Unicode.GetString(data), If(t = &H23, Latin(data), CObj(data)))
                End If
            Case Else
                Throw New Exception("TDS type 0x" & t.ToString("X2") & " of parameter " & p.Name)
        End Select
        p.Value = v
        Return p
    End Function

    Private Shared Function Select1(t As Integer, n As Integer) As String
        Select Case t
            Case &H26 : Return If(n = 1, "tinyint", If(n = 2, "smallint", If(n = 4, "int", "bigint")))
            Case &H68 : Return "bit"
            Case &H6D : Return If(n = 4, "real", "float")
            Case &H6E : Return "money"
            Case &H6F : Return "datetime"
            Case Else : Return "uniqueidentifier"
        End Select
    End Function

    Private Shared Function ReadPlp(r As TdsReader) As Byte()
        Dim total = r.I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n = r.I32()
            If n = 0 Then Exit Do
            ms.Write(r.D, r.P, n) : r.P += n
        Loop
        Return ms.ToArray()
    End Function

    Private Shared Function Money8(r As TdsReader) As Decimal
        Dim hi = CLng(r.I32()), lo = CLng(CUInt(BitConverter.ToUInt32(r.Take(4), 0)))
        Return CDec((hi << 32) Or lo) / 10000D
    End Function

    Private Shared Function DateTime8(r As TdsReader) As DateTime
        Dim days = r.I32(), ticks = CLng(CUInt(BitConverter.ToUInt32(r.Take(4), 0)))
        Return New DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks / 0.3))
    End Function
End Class
