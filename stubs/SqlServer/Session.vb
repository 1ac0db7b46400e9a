' SQL Server stand-in: one client session. Runs T-SQL batches, RPC calls and stored procedure bodies
' (DECLARE/SET/IF/WHILE/BEGIN..END/RETURN/EXEC/TRY..CATCH) statement by statement on SQLite and writes the TDS answer.
Imports System.IO
Imports Microsoft.Data.Sqlite
Imports Microsoft.SqlServer.TransactSql.ScriptDom

Public Class Session
    Public ReadOnly Db As Database
    Private ReadOnly W As TdsWriter
    Private Vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Private VarTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private NoCount As Boolean
    Private RowCount As Long
    Private Identity As Object = DBNull.Value
    Private ErrMsg As String = ""
    Private Depth As Integer
    Private Returned, Broke, Continued As Boolean
    Private ReturnStatus As Integer
    Private TranDepth As Integer
    Private Shared ReadOnly Cache As New Dictionary(Of String, TSqlScript)

    Public Sub New(db As Database, w As TdsWriter)
        Me.Db = db : Me.W = w
    End Sub

    Public Shared Function Parse(text As String) As TSqlScript
        SyncLock Cache
            Dim s As TSqlScript = Nothing
            If Cache.TryGetValue(text, s) Then Return s
        End SyncLock
        Dim errors As IList(Of ParseError) = Nothing
        Dim f = New TSql160Parser(True).Parse(New StringReader(text), errors)
        If errors.Count > 0 Then
            Throw New SqlError(errors(0).Message, 102) With {.Line = errors(0).Line}
        End If
        SyncLock Cache
            If Cache.Count > 2000 Then Cache.Clear()
            Cache(text) = CType(f, TSqlScript)
        End SyncLock
        Return CType(f, TSqlScript)
    End Function

    Private ReadOnly Property DoneToken As Integer
        Get
            Return If(Depth > 0, &HFF, &HFD)
        End Get
    End Property

    Public Function VarType(name As String) As String
        Dim t As String = Nothing
        VarTypes.TryGetValue(name, t)
        Return t
    End Function

    ' ---------- requests ----------

    Private Sub SendError(ex As Exception)
        Dim num = 50000
        Dim msg = ErrorText(ex, num)
        W.Message(True, num, 16, msg, "", If(TypeOf ex Is SqlError, Math.Max(1, CType(ex, SqlError).Line), 1))
    End Sub

    ''' <summary>The SQL Server wording of an error (SQLite messages reworded where SQL Server has its own).</summary>
    Public Shared Function ErrorText(ex As Exception, ByRef num As Integer) As String
        Dim msg = ex.Message
        If TypeOf ex Is SqlError Then num = CType(ex, SqlError).Number
        If TypeOf ex Is SqliteException Then
            msg = CType(ex, SqliteException).Message
            Dim m = Text.RegularExpressions.Regex.Match(msg, "^SQLite Error \d+: '(.*)'\.?$", Text.RegularExpressions.RegexOptions.Singleline)
            If m.Success Then msg = m.Groups(1).Value
            If msg.StartsWith("no such table: ") Then msg = "Invalid object name '" & msg.Substring(15) & "'." : num = 208
            If msg.StartsWith("no such column: ") Then msg = "Invalid column name '" & msg.Substring(16) & "'." : num = 207
            If msg.StartsWith("CHECK constraint failed: type_") Then msg = "Conversion failed when converting a value to the data type of column '" & msg.Substring(30) & "'." : num = 245
            If msg.StartsWith("UNIQUE constraint failed: ") Then msg = "Violation of PRIMARY KEY or UNIQUE constraint. Cannot insert duplicate key in object 'dbo." & msg.Substring(26).Split("."c)(0) & "'." : num = 2627
            If msg.StartsWith("NOT NULL constraint failed: ") Then
                Dim tc = msg.Substring(28).Split("."c)
                msg = "Cannot insert the value NULL into column '" & tc.Last() & "', table 'dbo." & tc(0) & "'; column does not allow nulls. INSERT fails." : num = 515
            End If
        End If
        Return msg
    End Function

    Private Sub EndRequest()
        While TranDepth > 0
            Try
                Db.Exec("ROLLBACK TO tsql") : Db.Exec("RELEASE tsql")
            Catch
            End Try
            TranDepth -= 1
        End While
        Returned = False : Broke = False : Continued = False : Depth = 0
    End Sub

    ''' <summary>A SQL batch request.</summary>
    Public Sub RunBatchRequest(text As String)
        Try
            Dim s = Parse(text)
            For Each b In s.Batches
                ExecList(b.Statements)
            Next
            W.Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            SendError(ex)
            W.Done(&HFD, 2, 0, 0)
        End Try
        EndRequest()
    End Sub

    ''' <summary>sp_executesql: statement, parameter declarations, then the named parameters.</summary>
    Public Sub RunExecuteSql(ps As List(Of RpcParam))
        Dim saveV = Vars, saveT = VarTypes
        Try
            Vars = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            VarTypes = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For i = 2 To ps.Count - 1
                Dim n = If(ps(i).Name.StartsWith("@"), ps(i).Name, "@" & ps(i).Name)
                If Vars.ContainsKey(n) Then Throw New SqlError("The variable name '" & n & "' has already been declared. Variable names must be unique within a query batch or stored procedure.", 134)
                Vars(n) = ToSqlite(ps(i).Value) : VarTypes(n) = ps(i).TypeName
            Next
            Depth += 1
            Dim s = Parse(ToStr(ps(0).Value))
            For Each b In s.Batches
                ExecList(b.Statements)
            Next
            Depth -= 1
            W.ReturnStatus(0)
            For i = 2 To ps.Count - 1
                If ps(i).IsOutput Then SendOutput(i, ps(i), Vars(If(ps(i).Name.StartsWith("@"), ps(i).Name, "@" & ps(i).Name)))
            Next
            W.Done(&HFE, 0, 0, 0)
        Catch ex As Exception
            SendError(ex)
            W.Done(&HFE, 2, 0, 0)
        Finally
            Vars = saveV : VarTypes = saveT
        End Try
        EndRequest()
    End Sub

    ''' <summary>An RPC call of a stored procedure by name.</summary>
    Public Sub RunProcRequest(name As String, ps As List(Of RpcParam))
        Try
            Dim twice = ps.GroupBy(Function(p) p.Name, StringComparer.OrdinalIgnoreCase).FirstOrDefault(Function(g) g.Key <> "" AndAlso g.Count() > 1)
            If twice IsNot Nothing Then Throw New SqlError("Procedure or function " & name & " has too many arguments specified.", 8144)
            Dim status = CallProc(name, ps)
            W.ReturnStatus(status)
            For i = 0 To ps.Count - 1
                If ps(i).IsOutput Then SendOutput(i, ps(i), ps(i).Value)
            Next
            W.Done(&HFE, 0, 0, 0)
        Catch ex As Exception
            SendError(ex)
            W.Done(&HFE, 2, 0, 0)
        End Try
        EndRequest()
    End Sub

    Private Sub SendOutput(ordinal As Integer, p As RpcParam, v As Object)
        Dim c = WireType(If(p.TypeName = "real", "single", p.TypeName))
        If c Is Nothing Then c = New ColType() With {.Kind = "nvarchar"}
        If c.Kind = "nvarchar" Then c.IsMax = ToStr(v).Length > 4000
        If c.Kind = "varbinary" Then c.IsMax = Not IsNull(v) AndAlso ToBin(v).Length > 8000
        If c.Kind = "decimal" Then c.Scale = 4
        W.ReturnValue(ordinal, p.Name, c, v)
    End Sub

    ''' <summary>A batch of a script file, run at start on an empty database; failures are printed with their line.</summary>
    Public Sub RunScriptBatch(text As String, file As String, firstLine As Integer)
        If text.Trim() = "" Then Return
        Dim s As TSqlScript
        Try
            s = Parse(text)
        Catch ex As SqlError
            Console.Error.WriteLine("script " & file & " line " & (firstLine + ex.Line - 1) & ": " & ex.Message)
            Return
        End Try
        For Each b In s.Batches
            For Each st In b.Statements
                Try
                    ExecStmt(st)
                Catch ex As Exception
                    Console.Error.WriteLine("script " & file & " line " & (firstLine + st.StartLine - 1) & " (" & st.GetType().Name & "): " & ErrorText(ex, 0))
                End Try
                W.Buf.SetLength(0)
                Returned = False
            Next
        Next
    End Sub

    ' ---------- statements ----------

    Private Sub ExecList(list As IList(Of TSqlStatement))
        For Each s In list
            ExecStmt(s)
            If Returned OrElse Broke OrElse Continued Then Exit For
        Next
    End Sub

    Public Sub ExecStmt(s As TSqlStatement)
        Select Case True
            Case TypeOf s Is SelectStatement : DoSelect(CType(s, SelectStatement))
            Case TypeOf s Is InsertStatement : DoDml(s, &HC3)
            Case TypeOf s Is UpdateStatement : DoDml(s, &HC5)
            Case TypeOf s Is DeleteStatement : DoDml(s, &HC4)
            Case TypeOf s Is DeclareVariableStatement
                For Each d In CType(s, DeclareVariableStatement).Declarations
                    Dim t = Renderer.TypeText(d.DataType)
                    VarTypes(d.VariableName.Value) = t
                    Vars(d.VariableName.Value) = If(d.Value Is Nothing, DBNull.Value, CastTo(Eval(d.Value), t))
                Next
            Case TypeOf s Is SetVariableStatement
                Dim sv = CType(s, SetVariableStatement)
                Dim name = sv.Variable.Name
                If Not Vars.ContainsKey(name) Then Throw New SqlError("Must declare the scalar variable """ & name & """.", 137)
                Dim v = Eval(sv.Expression)
                If sv.AssignmentKind = AssignmentKind.AddEquals Then v = Scalar("SELECT tsql_add(@a, @b)", Vars(name), v)
                Vars(name) = CastTo(v, VarType(name))
            Case TypeOf s Is IfStatement
                Dim i = CType(s, IfStatement)
                If Cond(i.Predicate) Then
                    ExecStmt(i.ThenStatement)
                ElseIf i.ElseStatement IsNot Nothing Then
                    ExecStmt(i.ElseStatement)
                End If
            Case TypeOf s Is WhileStatement
                Dim wh = CType(s, WhileStatement)
                While Not Returned AndAlso Cond(wh.Predicate)
                    ExecStmt(wh.Statement)
                    Continued = False
                    If Broke Then Broke = False : Exit While
                End While
            Case TypeOf s Is BreakStatement : Broke = True
            Case TypeOf s Is ContinueStatement : Continued = True
            Case TypeOf s Is BeginEndBlockStatement : ExecList(CType(s, BeginEndBlockStatement).StatementList.Statements)
            Case TypeOf s Is ReturnStatement
                Dim r = CType(s, ReturnStatement)
                ReturnStatus = If(r.Expression Is Nothing, 0, CInt(ToLng(Eval(r.Expression))))
                Returned = True
            Case TypeOf s Is ExecuteStatement : DoExec(CType(s, ExecuteStatement))
            Case TypeOf s Is PredicateSetStatement
                Dim p = CType(s, PredicateSetStatement)
                If (p.Options And SetOptions.NoCount) <> 0 Then NoCount = p.IsOn
            Case TypeOf s Is SetOnOffStatement, TypeOf s Is UseStatement, TypeOf s Is CreateIndexStatement, TypeOf s Is CreateDatabaseStatement,
                 TypeOf s Is AlterTableConstraintModificationStatement
                ' nothing to do on SQLite
            Case TypeOf s Is CreateTableStatement : CreateTable(CType(s, CreateTableStatement))
            Case TypeOf s Is BackupDatabaseStatement : Db.Backup(ToStr(Eval(CType(s, BackupDatabaseStatement).Devices(0).PhysicalDevice)))
            Case TypeOf s Is RestoreStatement : Db.Restore(ToStr(Eval(CType(s, RestoreStatement).Devices(0).PhysicalDevice)))
            Case TypeOf s Is AlterTableAddTableElementStatement
                Dim a = CType(s, AlterTableAddTableElementStatement)
                For Each c In a.Definition.ColumnDefinitions
                    Db.Exec("ALTER TABLE " & Renderer.Q(a.SchemaObjectName.BaseIdentifier.Value) & " ADD COLUMN " & ColumnSql(c, Nothing))
                Next
            Case TypeOf s Is ViewStatementBody
                Dim v = CType(s, ViewStatementBody)
                Dim name = v.SchemaObjectName.BaseIdentifier.Value
                Dim r As New Renderer(v.SelectStatement, Me)
                Dim cols = If(v.Columns.Count > 0, " (" & String.Join(", ", v.Columns.Select(Function(c) Renderer.Q(c.Value))) & ")", "")
                Dim sql = "CREATE VIEW " & Renderer.Q(name) & cols & " AS " & r.RenderAll()
                If Not TypeOf s Is CreateViewStatement Then Db.Exec("DROP VIEW IF EXISTS " & Renderer.Q(name))
                NonQuery(sql, r.Vars)
                ViewTriggers(name, v)
            Case TypeOf s Is ProcedureStatementBody
                Dim p = CType(s, ProcedureStatementBody)
                Dim toks = s.ScriptTokenStream
                Dim sb As New Text.StringBuilder()
                For k = s.FirstTokenIndex To s.LastTokenIndex
                    sb.Append(toks(k).Text)
                Next
                Dim name = p.ProcedureReference.Name.BaseIdentifier.Value
                If TypeOf s Is CreateProcedureStatement AndAlso Db.GetProc(name) IsNot Nothing Then
                    Throw New SqlError("There is already an object named '" & name & "' in the database.", 2714)
                End If
                Db.SaveProc(name, sb.ToString())
            Case TypeOf s Is DropTableStatement
                For Each o In CType(s, DropTableStatement).Objects
                    Db.DropTable(o.BaseIdentifier.Value)
                Next
            Case TypeOf s Is DropViewStatement
                For Each o In CType(s, DropViewStatement).Objects
                    Db.Exec("DROP VIEW IF EXISTS " & Renderer.Q(o.BaseIdentifier.Value))
                Next
            Case TypeOf s Is DropProcedureStatement
                For Each o In CType(s, DropProcedureStatement).Objects
                    Db.DropProc(o.BaseIdentifier.Value)
                Next
            Case TypeOf s Is BeginTransactionStatement
                Db.Exec("SAVEPOINT tsql") : TranDepth += 1
            Case TypeOf s Is CommitTransactionStatement
                If TranDepth > 0 Then Db.Exec("RELEASE tsql") : TranDepth -= 1
            Case TypeOf s Is RollbackTransactionStatement
                While TranDepth > 0
                    Db.Exec("ROLLBACK TO tsql") : Db.Exec("RELEASE tsql") : TranDepth -= 1
                End While
            Case TypeOf s Is PrintStatement
                W.Message(False, 0, 0, ToStr(Eval(CType(s, PrintStatement).Expression)), "", 1)
            Case TypeOf s Is RaiseErrorStatement
                Dim r = CType(s, RaiseErrorStatement)
                Dim msg = ToStr(Eval(r.FirstParameter))
                Dim args = r.OptionalParameters.Select(Function(x) ToStr(Eval(x))).ToList()
                For Each a In args
                    Dim m = Text.RegularExpressions.Regex.Match(msg, "%[-+ 0#]*\d*[dsiuxXo]")
                    If m.Success Then msg = msg.Substring(0, m.Index) & a & msg.Substring(m.Index + m.Length)
                Next
                If ToLng(Eval(r.SecondParameter)) > 10 Then Throw New SqlError(msg, 50000)
                W.Message(False, 50000, 0, msg, "", 1)
            Case TypeOf s Is ThrowStatement
                Dim t = CType(s, ThrowStatement)
                If t.Message Is Nothing Then Throw New SqlError(ErrMsg)
                Throw New SqlError(ToStr(Eval(t.Message)), CInt(ToLng(Eval(t.ErrorNumber))))
            Case TypeOf s Is TryCatchStatement
                Dim tc = CType(s, TryCatchStatement)
                Try
                    ExecList(tc.TryStatements.Statements)
                Catch ex As Exception When TypeOf ex Is SqlError OrElse TypeOf ex Is SqliteException
                    ErrMsg = ex.Message
                    ExecList(tc.CatchStatements.Statements)
                End Try
            Case Else
                Throw New SqlError("The SQL Server stand-in does not run " & s.GetType().Name & " statements.", 40000)
        End Select
    End Sub

    ' ---------- expressions ----------

    Private Function MakeCommand(sql As String, names As IEnumerable(Of String)) As SqliteCommand
        Dim c = Db.Conn.CreateCommand()
        c.CommandText = sql
        For Each n In names
            Dim v As Object = Nothing
            Select Case n.ToLowerInvariant()
                Case "@__identity" : v = Identity
                Case "@__rowcount" : v = RowCount
                Case "@__errmsg" : v = ErrMsg
                Case Else
                    If Not Vars.TryGetValue(n, v) Then
                        c.Dispose()
                        Throw New SqlError("Must declare the scalar variable """ & n & """.", 137)
                    End If
            End Select
            c.Parameters.AddWithValue(n, ToSqlite(v))
        Next
        Return c
    End Function

    Private Function Scalar(sql As String, a As Object, b As Object) As Object
        Using c = Db.Conn.CreateCommand()
            c.CommandText = sql
            c.Parameters.AddWithValue("@a", ToSqlite(a)) : c.Parameters.AddWithValue("@b", ToSqlite(b))
            Dim r = c.ExecuteScalar()
            Return If(r, DBNull.Value)
        End Using
    End Function

    Private Function Eval(e As ScalarExpression) As Object
        Dim r As New Renderer(e, Me)
        Using c = MakeCommand("SELECT " & r.RenderAll(), r.Vars)
            Dim v = c.ExecuteScalar()
            Return If(v, DBNull.Value)
        End Using
    End Function

    Private Function Cond(e As BooleanExpression) As Boolean
        Dim r As New Renderer(e, Me)
        Using c = MakeCommand("SELECT CASE WHEN " & r.RenderAll() & " THEN 1 ELSE 0 END", r.Vars)
            Return ToLng(c.ExecuteScalar()) = 1
        End Using
    End Function

    Private Function NonQuery(sql As String, names As IEnumerable(Of String)) As Integer
        Using c = MakeCommand(sql, names)
            Return c.ExecuteNonQuery()
        End Using
    End Function

    Public Function QueryColumnNames(sql As String, names As IEnumerable(Of String)) As List(Of String)
        Using c = MakeCommand(sql, names), rd = c.ExecuteReader()
            Return Enumerable.Range(0, rd.FieldCount).Select(Function(i) rd.GetName(i)).ToList()
        End Using
    End Function

    ' ---------- SELECT / DML ----------

    Private Sub DoSelect(sel As SelectStatement)
        Dim qs = TryCast(sel.QueryExpression, QuerySpecification)
        Dim r As New Renderer(sel, Me)
        If qs IsNot Nothing AndAlso qs.SelectElements.Any(Function(e) TypeOf e Is SelectSetVariable) Then
            Dim els = qs.SelectElements.Cast(Of SelectSetVariable)().ToList()
            Dim sql = "SELECT " & String.Join(", ", els.Select(Function(e) r.Render(e.Expression))) & " " &
                r.RenderRange(qs.SelectElements.Last().LastTokenIndex + 1, sel.LastTokenIndex)
            Dim n = 0
            Using c = MakeCommand(sql, r.Vars), rd = c.ExecuteReader()
                While rd.Read()
                    n += 1
                    For i = 0 To els.Count - 1
                        Dim name = els(i).Variable.Name
                        If Not Vars.ContainsKey(name) Then Throw New SqlError("Must declare the scalar variable """ & name & """.", 137)
                        Vars(name) = CastTo(rd.GetValue(i), VarType(name))
                    Next
                End While
            End Using
            RowCount = n
            Return
        End If
        If sel.Into IsNot Nothing Then Throw New SqlError("SELECT INTO is not run by the SQL Server stand-in.", 40000)
        Dim text = r.RenderAll()
        Dim over = If(qs IsNot Nothing, r.SelectOverrides(qs), Nothing)
        Dim cols As New List(Of ColType), rows As New List(Of Object())
        Using c = MakeCommand(text, r.Vars), rd = c.ExecuteReader()
            Dim n = rd.FieldCount
            Dim decl(n - 1) As String
            For i = 0 To n - 1
                Try
                    decl(i) = rd.GetDataTypeName(i)
                Catch
                End Try
            Next
            While rd.Read()
                Dim v(n - 1) As Object
                rd.GetValues(v)
                rows.Add(v)
            End While
            For i = 0 To n - 1
                Dim ot As String = Nothing, name = rd.GetName(i)
                Dim o = OverrideFor(over, n, i)
                If o IsNot Nothing Then
                    If o(0) IsNot Nothing Then name = o(0)
                    ot = o(1)
                End If
                cols.Add(ColumnType(name, If(ot IsNot Nothing, ot, decl(i)), rows, i))
            Next
        End Using
        Dim tw As New TdsWriter()
        tw.ColMetadata(cols)
        For Each v In rows
            tw.Row(cols, v)
        Next
        tw.Buf.WriteTo(W.Buf)
        RowCount = rows.Count
        W.Done(DoneToken, If(NoCount, 0, &H10) Or 1, &HC1, rows.Count)
    End Sub

    ''' <summary>Wire type of a result column: the declared T-SQL type, else guessed from the values.</summary>
    Private Shared Function OverrideFor(over As List(Of String()), n As Integer, i As Integer) As String()
        If over Is Nothing Then Return Nothing
        Dim stars = over.Where(Function(x) x Is Nothing).Count()
        If stars = 0 Then Return If(over.Count = n, over(i), Nothing)
        If stars > 1 Then Return Nothing
        Dim s = over.IndexOf(Nothing)
        If i < s Then Return over(i)
        Dim j = over.Count - (n - i)
        Return If(j > s, over(j), Nothing)
    End Function

    Private Shared Function ColumnType(name As String, decl As String, rows As List(Of Object()), i As Integer) As ColType
        Dim c = WireType(decl)
        If c Is Nothing Then
            Dim hasS = False, hasB = False, hasD = False, hasL = False, big = False
            For Each r In rows
                Dim v = r(i)
                If TypeOf v Is String Then hasS = True
                If TypeOf v Is Byte() Then hasB = True
                If TypeOf v Is Double Then hasD = True
                If TypeOf v Is Long Then hasL = True : big = big OrElse CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue
            Next
            c = New ColType()
            If hasS OrElse Not (hasB OrElse hasD OrElse hasL) Then
                c.Kind = "nvarchar"
            ElseIf hasB Then
                c.Kind = "varbinary"
            ElseIf hasD Then
                c.Kind = "float" : c.Size = 8
            Else
                c.Kind = "int" : c.Size = If(big, 8, 4)
            End If
        End If
        c.Name = name
        If c.Kind = "nvarchar" Then c.IsMax = rows.Any(Function(r) Not IsNull(r(i)) AndAlso ToStr(r(i)).Length > 4000)
        If c.Kind = "varbinary" Then c.IsMax = rows.Any(Function(r) Not IsNull(r(i)) AndAlso ToBin(r(i)).Length > 8000)
        Dim m = If(decl Is Nothing, Nothing, Text.RegularExpressions.Regex.Match(decl, "\(\s*\d+\s*,\s*(\d+)\s*\)"))
        If c.Kind = "decimal" AndAlso m IsNot Nothing AndAlso m.Success Then
            c.Scale = Math.Min(38, CInt(m.Groups(1).Value))
        ElseIf c.Kind = "decimal" Then
            For Each r In rows
                If Not IsNull(r(i)) Then
                    Dim d = ToDec(r(i))
                    c.Scale = Math.Min(10, Math.Max(c.Scale, (Decimal.GetBits(d)(3) >> 16) And &HFF))
                End If
            Next
        End If
        Return c
    End Function

    Private Sub DoDml(s As TSqlStatement, curCmd As Integer)
        Dim r As New Renderer(s, Me)
        Dim n = NonQuery(r.RenderAll(), r.Vars)
        RowCount = n
        If TypeOf s Is InsertStatement AndAlso n > 0 Then
            Dim tbl = Renderer.TableName(CType(s, InsertStatement).InsertSpecification.Target)
            If tbl IsNot Nothing AndAlso Db.IdentityCol(tbl) IsNot Nothing Then Identity = Db.LastIdentity(tbl)
        End If
        If Not NoCount Then W.Done(DoneToken, &H11, curCmd, n)
    End Sub

    ' ---------- procedures ----------

    Private Sub DoExec(ex As ExecuteStatement)
        Dim spec = ex.ExecuteSpecification
        If TypeOf spec.ExecutableEntity Is ExecutableStringList Then
            Dim text = String.Concat(CType(spec.ExecutableEntity, ExecutableStringList).Strings.Select(Function(x) ToStr(Eval(x))))
            Dim saveV = Vars, saveT = VarTypes
            Vars = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            VarTypes = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Try
                For Each b In Parse(text).Batches
                    ExecList(b.Statements)
                Next
            Finally
                Vars = saveV : VarTypes = saveT
            End Try
            Return
        End If
        Dim pr = CType(spec.ExecutableEntity, ExecutableProcedureReference)
        Dim name = pr.ProcedureReference.ProcedureReference.Name.BaseIdentifier.Value
        Dim args As New List(Of RpcParam)
        For Each p In pr.Parameters
            Dim a As New RpcParam() With {.Name = If(p.Variable IsNot Nothing, p.Variable.Name, ""), .IsOutput = p.IsOutput}
            Dim cr = TryCast(p.ParameterValue, ColumnReferenceExpression)
            If cr IsNot Nothing AndAlso cr.MultiPartIdentifier IsNot Nothing AndAlso cr.MultiPartIdentifier.Count = 1 Then
                a.Value = cr.MultiPartIdentifier.Identifiers(0).Value ' EXEC p abc: a bare word is a string
            Else
                a.Value = Eval(p.ParameterValue)
            End If
            args.Add(a)
        Next
        Dim status = CallProc(name, args)
        For i = 0 To args.Count - 1
            Dim vr = TryCast(pr.Parameters(i).ParameterValue, VariableReference)
            If args(i).IsOutput AndAlso vr IsNot Nothing Then Vars(vr.Name) = CastTo(args(i).Value, VarType(vr.Name))
        Next
        If spec.Variable IsNot Nothing Then Vars(spec.Variable.Name) = CLng(status)
    End Sub

    ''' <summary>Runs a stored procedure with the caller's parameters (by name, else by position); returns its status.</summary>
    Public Function CallProc(name As String, args As List(Of RpcParam)) As Integer
        name = name.Replace("[", "").Replace("]", "")
        If name.Contains("."c) Then name = name.Substring(name.LastIndexOf("."c) + 1)
        Dim def = Db.GetProc(name)
        If def Is Nothing Then Throw New SqlError("Could not find stored procedure '" & name & "'.", 2812)
        Dim nv As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Dim nt As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim used As New HashSet(Of RpcParam)
        For idx = 0 To def.Parameters.Count - 1
            Dim p = def.Parameters(idx)
            Dim pname = p.VariableName.Value, ptype = Renderer.TypeText(p.DataType)
            Dim a = args.FirstOrDefault(Function(x) x.Name <> "" AndAlso pname.Equals(If(x.Name.StartsWith("@"), x.Name, "@" & x.Name), StringComparison.OrdinalIgnoreCase))
            If a Is Nothing AndAlso idx < args.Count AndAlso args(idx).Name = "" Then a = args(idx)
            nt(pname) = ptype
            If a IsNot Nothing Then
                used.Add(a)
                nv(pname) = CastTo(a.Value, ptype)
            ElseIf p.Value IsNot Nothing Then
                nv(pname) = CastTo(Eval(p.Value), ptype)
            Else
                Throw New SqlError("Procedure or function '" & name & "' expects parameter '" & pname & "', which was not supplied.", 201)
            End If
        Next
        For Each a In args
            If Not used.Contains(a) Then
                If a.Name <> "" Then Throw New SqlError(a.Name & " is not a parameter for procedure " & name & ".", 8145)
                Throw New SqlError("Procedure or function " & name & " has too many arguments specified.", 8144)
            End If
        Next
        Dim saveV = Vars, saveT = VarTypes, saveNc = NoCount
        Vars = nv : VarTypes = nt
        Depth += 1
        Try
            Returned = False : ReturnStatus = 0
            ExecList(def.StatementList.Statements)
            For Each p In def.Parameters
                If p.Modifier = ParameterModifier.Output Then
                    Dim a = args.FirstOrDefault(Function(x) used.Contains(x) AndAlso (x.Name = "" OrElse p.VariableName.Value.Equals(If(x.Name.StartsWith("@"), x.Name, "@" & x.Name), StringComparison.OrdinalIgnoreCase)))
                    If a IsNot Nothing Then a.Value = nv(p.VariableName.Value)
                End If
            Next
            Return ReturnStatus
        Finally
            Depth -= 1
            Returned = False
            Vars = saveV : VarTypes = saveT : NoCount = saveNc
        End Try
    End Function

    ''' <summary>A view over one table with plain columns is updatable on SQL Server: INSTEAD OF triggers do it here.</summary>
    Private Sub ViewTriggers(view As String, v As ViewStatementBody)
        Dim qs = TryCast(v.SelectStatement.QueryExpression, QuerySpecification)
        If qs Is Nothing OrElse qs.FromClause Is Nothing OrElse qs.FromClause.TableReferences.Count <> 1 OrElse qs.GroupByClause IsNot Nothing OrElse
            qs.UniqueRowFilter = UniqueRowFilter.Distinct OrElse v.Columns.Count > 0 Then Return
        Dim tbl = Renderer.TableName(qs.FromClause.TableReferences(0))
        If tbl Is Nothing Then Return
        Dim map As New List(Of String())
        For Each e In qs.SelectElements
            Dim se = TryCast(e, SelectScalarExpression)
            Dim cr = If(se Is Nothing, Nothing, TryCast(se.Expression, ColumnReferenceExpression))
            If cr Is Nothing OrElse cr.MultiPartIdentifier Is Nothing Then Return
            Dim col = cr.MultiPartIdentifier.Identifiers.Last().Value
            map.Add(New String() {If(se.ColumnName IsNot Nothing, se.ColumnName.Value, col), col})
        Next
        Dim q As Func(Of String, String) = AddressOf Renderer.Q
        If qs.WhereClause Is Nothing AndAlso map.All(Function(m) m(0).Equals(m(1), StringComparison.OrdinalIgnoreCase)) Then Db.SetViewBase(view, tbl)
        Dim match = String.Join(" AND ", map.Select(Function(m) q(m(1)) & " IS OLD." & q(m(0))))
        Db.Exec("CREATE TRIGGER " & q("__vu_" & view) & " INSTEAD OF UPDATE ON " & q(view) & " BEGIN UPDATE " & q(tbl) & " SET " &
                String.Join(", ", map.Select(Function(m) q(m(1)) & " = NEW." & q(m(0)))) & " WHERE " & match & "; END")
        Db.Exec("CREATE TRIGGER " & q("__vd_" & view) & " INSTEAD OF DELETE ON " & q(view) & " BEGIN DELETE FROM " & q(tbl) & " WHERE " & match & "; END")
        Db.Exec("CREATE TRIGGER " & q("__vi_" & view) & " INSTEAD OF INSERT ON " & q(view) & " BEGIN INSERT INTO " & q(tbl) & " (" &
                String.Join(", ", map.Select(Function(m) q(m(1)))) & ") VALUES (" & String.Join(", ", map.Select(Function(m) "NEW." & q(m(0)))) & "); END")
    End Sub

    ' ---------- tables ----------

    Private Function ColumnSql(c As ColumnDefinition, ByRef ident As Long?) As String
        Dim name = Renderer.Q(c.ColumnIdentifier.Value)
        If c.ComputedColumnExpression IsNot Nothing Then
            Return name & " AS (" & New Renderer(c.ComputedColumnExpression, Me).RenderAll() & ")"
        End If
        Dim decl = Renderer.SqliteDecl(c.DataType)
        Dim sb As New Text.StringBuilder(name & " " & decl)
        Dim isIdent = c.IdentityOptions IsNot Nothing
        If isIdent Then ident = If(c.IdentityOptions.IdentitySeed Is Nothing, 1L, ToLng(Eval(c.IdentityOptions.IdentitySeed)))
        For Each k In c.Constraints
            If TypeOf k Is NullableConstraintDefinition AndAlso Not CType(k, NullableConstraintDefinition).Nullable AndAlso Not isIdent Then sb.Append(" NOT NULL")
            If TypeOf k Is UniqueConstraintDefinition Then sb.Append(If(CType(k, UniqueConstraintDefinition).IsPrimaryKey, " PRIMARY KEY", " UNIQUE"))
        Next
        If c.DefaultConstraint IsNot Nothing Then sb.Append(" DEFAULT (" & New Renderer(c.DefaultConstraint.Expression, Me).RenderAll() & ")")
        Dim chk = Renderer.Q("type_" & c.ColumnIdentifier.Value)
        Select Case BaseType(decl)
            Case "char", "varchar", "nchar", "nvarchar", "ntext", "sysname"
                sb.Append(" COLLATE NOCASE")
            Case "uniqueidentifier"
                sb.Append(" COLLATE NOCASE CONSTRAINT " & chk & " CHECK (" & name & " IS NULL OR (length(" & name & ") = 36 AND " & name & " GLOB '????????-????-????-????-????????????'))")
            Case "bigint", "int", "smallint", "tinyint", "bit", "float", "single", "decimal", "numeric", "money", "smallmoney"
                sb.Append(" CONSTRAINT " & chk & " CHECK (typeof(" & name & ") IN ('integer', 'real', 'null'))")
        End Select
        Return sb.ToString()
    End Function

    Private Sub CreateTable(t As CreateTableStatement)
        Dim name = t.SchemaObjectName.BaseIdentifier.Value
        Dim parts As New List(Of String)
        Dim identCol As String = Nothing, seed As Long = 1
        For Each c In t.Definition.ColumnDefinitions
            Dim ident As Long? = Nothing
            parts.Add(ColumnSql(c, ident))
            If ident.HasValue Then identCol = c.ColumnIdentifier.Value : seed = ident.Value
        Next
        For Each k In t.Definition.TableConstraints
            Dim u = TryCast(k, UniqueConstraintDefinition)
            If u IsNot Nothing Then
                parts.Add(If(u.IsPrimaryKey, "PRIMARY KEY", "UNIQUE") & " (" &
                    String.Join(", ", u.Columns.Select(Function(x) Renderer.Q(x.Column.MultiPartIdentifier.Identifiers.Last().Value))) & ")")
            End If
        Next
        Db.Exec("CREATE " & If(name.StartsWith("#"), "TEMP ", "") & "TABLE " & Renderer.Q(name) & " (" & String.Join(", ", parts) & ")")
        If identCol IsNot Nothing Then Db.AddIdentity(name, identCol, seed)
    End Sub
End Class
