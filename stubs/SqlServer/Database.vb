' SQL Server stand-in: the SQLite file behind it (tables with their declared T-SQL types, identity
' counters, stored procedure texts) and the T-SQL helper functions registered on the SQLite connection.
Imports System.IO
Imports Microsoft.Data.Sqlite
Imports Microsoft.SqlServer.TransactSql.ScriptDom

Public Class Database
    Public ReadOnly Lock As New Object()
    Public ReadOnly Conn As SqliteConnection
    Private ReadOnly Procs As New Dictionary(Of String, ProcedureStatementBody)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(path As String)
        Conn = New SqliteConnection("Data Source=" & path)
        Conn.Open()
        Conn.CreateFunction(Of Object, Object, Object)("tsql_add", AddressOf AddValues)
        Conn.CreateFunction(Of Object, Object, Object)("tsql_left", Function(s, n) If(IsNull(s) OrElse IsNull(n), DBNull.Value, CObj(Left(ToStr(s), ToLng(n)))), True)
        Conn.CreateFunction(Of Object, Object, Object)("tsql_right", Function(s, n) If(IsNull(s) OrElse IsNull(n), DBNull.Value, CObj(Right(ToStr(s), ToLng(n)))), True)
        Conn.CreateFunction(Of Object, Object)("tsql_len", Function(s) If(IsNull(s), DBNull.Value, CObj(CLng(ToStr(s).TrimEnd(" "c).Length))), True)
        Conn.CreateFunction(Of Object, Object)("tsql_str", Function(s) If(IsNull(s), DBNull.Value, CObj(ToLng(Math.Round(ToDbl(s))).ToString())), True)
        Conn.CreateFunction(Of Object, Object, Object)("tsql_cast", Function(v, t) CastTo(v, CStr(t)), True)
        Conn.CreateFunction(Of Object, Object, Object)("tsql_trycast", Function(v, t) TryCastTo(v, CStr(t)), True)
        Conn.CreateFunction(Of Object, Object, Object)("tsql_charindex", Function(f, s) If(IsNull(f) OrElse IsNull(s), DBNull.Value, CObj(CLng(ToStr(s).IndexOf(ToStr(f), StringComparison.OrdinalIgnoreCase) + 1))), True)
    End Sub

    Private Shared Function Left(s As String, n As Long) As String
        Return s.Substring(0, CInt(Math.Max(0, Math.Min(n, s.Length))))
    End Function
    Private Shared Function Right(s As String, n As Long) As String
        Dim k = CInt(Math.Max(0, Math.Min(n, s.Length)))
        Return s.Substring(s.Length - k)
    End Function
    Private Shared Function TryCastTo(v As Object, t As String) As Object
        Try
            Return CastTo(v, t)
        Catch ex As Exception
            Return DBNull.Value
        End Try
    End Function

    ''' <summary>T-SQL "+": strings join, numbers add, NULL gives NULL.</summary>
    Private Shared Function AddValues(a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return DBNull.Value
        Dim sa = TypeOf a Is String, sb = TypeOf b Is String
        If sa AndAlso sb Then Return CStr(a) & CStr(b)
        If sa OrElse sb Then
            Dim d As Double
            Dim s = CStr(If(sa, a, b))
            If Not Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return ToStr(a) & ToStr(b)
            If sa Then a = d Else b = d
        End If
        If TypeOf a Is Byte() AndAlso TypeOf b Is Byte() Then Return CType(a, Byte()).Concat(CType(b, Byte())).ToArray()
        If TypeOf a Is Long AndAlso TypeOf b Is Long Then Return CLng(a) + CLng(b)
        Return ToDbl(a) + ToDbl(b)
    End Function

    Public Sub Exec(sql As String)
        Using c = Conn.CreateCommand()
            c.CommandText = sql
            c.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Scalar(sql As String, ParamArray ps As Object()) As Object
        Using c = Conn.CreateCommand()
            c.CommandText = sql
            For i = 0 To ps.Length - 1
                c.Parameters.AddWithValue("@p" & i, ps(i))
            Next
            Return c.ExecuteScalar()
        End Using
    End Function

    ''' <summary>True when the file holds no table or view of the program yet.</summary>
    Public Function IsEmpty() As Boolean
        Return CLng(Scalar("SELECT count(*) FROM sqlite_master WHERE type IN ('table','view') AND name NOT IN ('__ident','__procs','__vbase')")) = 0
    End Function

    Public Sub EnsureCatalog()
        Exec("CREATE TABLE IF NOT EXISTS __ident(tbl TEXT PRIMARY KEY COLLATE NOCASE, col TEXT, last INTEGER)")
        Exec("CREATE TABLE IF NOT EXISTS __procs(name TEXT PRIMARY KEY COLLATE NOCASE, body TEXT)")
    End Sub

    Public Sub SetViewBase(view As String, table As String)
        Exec("CREATE TABLE IF NOT EXISTS __vbase(""view"" TEXT PRIMARY KEY COLLATE NOCASE, tbl TEXT)")
        Scalar("INSERT OR REPLACE INTO __vbase VALUES (@p0, @p1)", view, table)
    End Sub

    ' The table under a plain one-table view, so writes through the view count their rows.
    Public Function ViewBase(view As String) As String
        Try
            Dim r = Scalar("SELECT tbl FROM __vbase WHERE ""view"" = @p0", view)
            Return If(IsNull(r), Nothing, CStr(r))
        Catch ex As SqliteException
            Return Nothing
        End Try
    End Function

    Public Function IdentityCol(table As String) As String
        Dim r = Scalar("SELECT col FROM __ident WHERE tbl = @p0", table)
        Return If(IsNull(r), Nothing, CStr(r))
    End Function

    Public Function LastIdentity(table As String) As Object
        Return Scalar("SELECT last FROM __ident WHERE tbl = @p0", table)
    End Function

    Public Function Columns(table As String) As List(Of String)
        Dim r As New List(Of String)
        Using c = Conn.CreateCommand()
            c.CommandText = "SELECT name FROM pragma_table_info(@p0)"
            c.Parameters.AddWithValue("@p0", table)
            Using rd = c.ExecuteReader()
                While rd.Read()
                    r.Add(rd.GetString(0))
                End While
            End Using
        End Using
        Return r
    End Function

    ''' <summary>Identity column: a counter in __ident and triggers that fill the column after an insert.</summary>
    Public Sub AddIdentity(table As String, col As String, seed As Long)
        Exec("INSERT OR REPLACE INTO __ident(tbl, col, last) VALUES ('" & table.Replace("'", "''") & "', '" & col.Replace("'", "''") & "', " & (seed - 1) & ")")
        Dim t = Renderer.Q(table), c = Renderer.Q(col), lit = "'" & table.Replace("'", "''") & "'"
        Dim trg = Renderer.Q("__id_" & table)
        Exec("CREATE TRIGGER " & trg & " AFTER INSERT ON " & t & " FOR EACH ROW WHEN NEW." & c & " IS NULL BEGIN " &
             "UPDATE __ident SET last = last + 1 WHERE tbl = " & lit & "; " &
             "UPDATE " & t & " SET " & c & " = (SELECT last FROM __ident WHERE tbl = " & lit & ") WHERE rowid = NEW.rowid; END")
        Exec("CREATE TRIGGER " & Renderer.Q("__idx_" & table) & " AFTER INSERT ON " & t & " FOR EACH ROW WHEN NEW." & c & " IS NOT NULL BEGIN " &
             "UPDATE __ident SET last = max(last, NEW." & c & ") WHERE tbl = " & lit & "; END")
    End Sub

    Public Sub DropTable(table As String)
        Exec("DROP TABLE IF EXISTS " & Renderer.Q(table))
        Scalar("DELETE FROM __ident WHERE tbl = @p0", table)
    End Sub

    Public Sub SaveProc(name As String, text As String)
        Scalar("INSERT OR REPLACE INTO __procs(name, body) VALUES (@p0, @p1)", name, text)
        Procs.Remove(name)
    End Sub

    Public Sub DropProc(name As String)
        Scalar("DELETE FROM __procs WHERE name = @p0", name)
        Procs.Remove(name)
    End Sub

    Public Function GetProc(name As String) As ProcedureStatementBody
        Dim p As ProcedureStatementBody = Nothing
        If Procs.TryGetValue(name, p) Then Return p
        Dim body = Scalar("SELECT body FROM __procs WHERE name = @p0", name)
        If IsNull(body) Then Return Nothing
        Dim script = Session.Parse(CStr(body))
        p = script.Batches(0).Statements.OfType(Of ProcedureStatementBody)().First()
        Procs(name) = p
        Return p
    End Function

    ''' <summary>BACKUP DATABASE: the SQLite file's data copied to the given file.</summary>
    Public Sub Backup(file As String)
        Using dest As New SqliteConnection("Data Source=" & file & ";Pooling=False")
            dest.Open()
            Conn.BackupDatabase(dest)
        End Using
    End Sub

    ''' <summary>RESTORE DATABASE: the data of a backup file copied over the database's own.</summary>
    Public Sub Restore(file As String)
        If Not IO.File.Exists(file) Then Throw New SqlError("Cannot open backup device '" & file & "'. Operating system error 2(The system cannot find the file specified.).", 3201)
        Using src As New SqliteConnection("Data Source=" & file & ";Mode=ReadOnly;Pooling=False")
            src.Open()
            src.BackupDatabase(Conn)
        End Using
        Procs.Clear()
    End Sub

    ''' <summary>Runs every *.sql of the folder in name order (batches split on GO lines); failures go to stderr.</summary>
    Public Sub LoadScripts(dir As String)
        Dim sess As New Session(Me, New TdsWriter())
        For Each f In Directory.GetFiles(dir, "*.sql").OrderBy(Function(x) Path.GetFileName(x), StringComparer.Ordinal)
            Dim lines = File.ReadAllLines(f)
            Dim batch As New Text.StringBuilder(), startLine = 1
            Exec("BEGIN")
            For i = 0 To lines.Length
                If i = lines.Length OrElse Text.RegularExpressions.Regex.IsMatch(lines(i), "^\s*GO\s*(--.*)?$", Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                    sess.RunScriptBatch(batch.ToString(), Path.GetFileName(f), startLine)
                    batch.Clear() : startLine = i + 2
                Else
                    batch.AppendLine(lines(i))
                End If
            Next
            Exec("COMMIT")
        Next
    End Sub
End Class
