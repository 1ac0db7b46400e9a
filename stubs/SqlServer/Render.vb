' SQL Server stand-in: turns a parsed T-SQL fragment (ScriptDom) into SQLite SQL text.
' Tokens are copied with small changes (dbo. dropped, [x] -> `x`, N'..' -> '..'); the nodes SQLite lacks
' (+ on strings, LEFT/RIGHT/LEN/ISNULL/CAST/CONVERT/GETDATE/NEWID, TOP, PIVOT, nested joins, @@ vars) are rewritten.
Imports System.Text
Imports Microsoft.SqlServer.TransactSql.ScriptDom

Public Class Renderer
    Inherits TSqlFragmentVisitor

    Private ReadOnly Toks As IList(Of TSqlParserToken)
    Private ReadOnly Root As TSqlFragment
    Private ReadOnly Nodes As New Dictionary(Of Integer, List(Of TSqlFragment))
    Private ReadOnly Extra As New Dictionary(Of Integer, String)
    Private ReadOnly Skip As New HashSet(Of Integer)
    Private ReadOnly Active As New HashSet(Of TSqlFragment)
    ''' <summary>Variables (@x) met while rendering, as written.</summary>
    Public ReadOnly Vars As New HashSet(Of String)
    Private ReadOnly Sess As Session

    Public Const NowExpr As String = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')"
    Public Const NewIdExpr As String = "lower(hex(randomblob(4))||'-'||hex(randomblob(2))||'-4'||substr(hex(randomblob(2)),2)||'-'||substr('89ab',1+(abs(random())%4),1)||substr(hex(randomblob(2)),2)||'-'||hex(randomblob(6)))"

    Private Shared ReadOnly Renames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"isnull", "ifnull"}, {"substring", "substr"}, {"len", "tsql_len"}, {"datalength", "length"},
        {"charindex", "tsql_charindex"}, {"getdate", ""}, {"getutcdate", ""}, {"sysdatetime", ""}, {"newid", ""},
        {"scope_identity", ""}, {"ident_current", ""}, {"error_message", ""}, {"object_id", ""},
        {"year", ""}, {"month", ""}, {"day", ""}, {"str", "tsql_str"}}

    Public Sub New(root As TSqlFragment, sess As Session)
        Me.Root = root : Me.Sess = sess
        Toks = root.ScriptTokenStream
        root.Accept(Me)
    End Sub

    Public Shared Function Q(name As String) As String
        Return "`" & name.Replace("`", "``") & "`"
    End Function

    Private Sub AddNode(n As TSqlFragment)
        If n.FirstTokenIndex < 0 Then Return
        Dim l As List(Of TSqlFragment) = Nothing
        If Not Nodes.TryGetValue(n.FirstTokenIndex, l) Then l = New List(Of TSqlFragment) : Nodes(n.FirstTokenIndex) = l
        l.Add(n)
    End Sub

    Private Function NextTok(i As Integer, Optional last As Integer = Integer.MaxValue) As Integer
        Dim j = i + 1
        While j < Toks.Count AndAlso j <= last AndAlso (Toks(j).TokenType = TSqlTokenType.WhiteSpace OrElse Toks(j).TokenType = TSqlTokenType.SingleLineComment OrElse Toks(j).TokenType = TSqlTokenType.MultilineComment)
            j += 1
        End While
        Return If(j < Toks.Count, j, -1)
    End Function

    Private Function FindTok(first As Integer, last As Integer, t As TSqlTokenType) As Integer
        For k = Math.Max(0, first) To last
            If Toks(k).TokenType = t Then Return k
        Next
        Return -1
    End Function

    Public Shared Function TableName(t As TableReference) As String
        Dim n = TryCast(t, NamedTableReference)
        Return If(n Is Nothing, Nothing, n.SchemaObject.BaseIdentifier.Value)
    End Function

    Public Overrides Sub Visit(node As TSqlFragment)
        Select Case True
            Case TypeOf node Is BinaryExpression
                If CType(node, BinaryExpression).BinaryExpressionType = BinaryExpressionType.Add Then AddNode(node)
            Case TypeOf node Is LeftFunctionCall, TypeOf node Is RightFunctionCall, TypeOf node Is CastCall, TypeOf node Is ConvertCall,
                 TypeOf node Is TryCastCall, TypeOf node Is TryConvertCall, TypeOf node Is GlobalVariableExpression, TypeOf node Is PivotedTableReference
                AddNode(node)
            Case TypeOf node Is FunctionCall
                If Renames.ContainsKey(CType(node, FunctionCall).FunctionName.Value) Then AddNode(node)
            Case TypeOf node Is QualifiedJoin
                If TypeOf CType(node, QualifiedJoin).SecondTableReference Is JoinTableReference Then AddNode(node)
            Case TypeOf node Is QuerySpecification
                Dim qs = CType(node, QuerySpecification)
                If qs.TopRowFilter IsNot Nothing Then
                    Dim tf = qs.TopRowFilter
                    Dim lim As New StringBuilder()
                    For k = tf.Expression.FirstTokenIndex To tf.Expression.LastTokenIndex
                        lim.Append(TokenText(k))
                    Next
                    For k = tf.FirstTokenIndex To tf.LastTokenIndex
                        Skip.Add(k)
                    Next
                    If Not tf.Percent Then
                        Dim old As String = Nothing
                        Extra.TryGetValue(qs.LastTokenIndex, old)
                        Extra(qs.LastTokenIndex) = old & " LIMIT " & lim.ToString()
                    End If
                End If
            Case TypeOf node Is InsertStatement
                Dim ins = CType(node, InsertStatement).InsertSpecification
                Dim k = FindTok(node.FirstTokenIndex, node.LastTokenIndex, TSqlTokenType.Insert)
                If k >= 0 AndAlso Toks(NextTok(k)).TokenType <> TSqlTokenType.Into Then Extra(k) = " INTO"
                Dim tbl = TableName(ins.Target)
                If ins.Columns.Count = 0 AndAlso tbl IsNot Nothing AndAlso TypeOf ins.InsertSource Is ValuesInsertSource Then
                    Dim idc = Sess.Db.IdentityCol(tbl)
                    If idc IsNot Nothing Then
                        Dim cols = Sess.Db.Columns(tbl).Where(Function(c) Not c.Equals(idc, StringComparison.OrdinalIgnoreCase)).Select(Function(c) Q(c))
                        Extra(ins.Target.LastTokenIndex) = " (" & String.Join(", ", cols) & ")"
                    End If
                End If
            Case TypeOf node Is DeleteStatement
                Dim k = FindTok(node.FirstTokenIndex, node.LastTokenIndex, TSqlTokenType.Delete)
                If k >= 0 AndAlso Toks(NextTok(k)).TokenType <> TSqlTokenType.From Then Extra(k) = " FROM"
                ViewTarget(CType(node, DeleteStatement).DeleteSpecification.Target)
            Case TypeOf node Is UpdateStatement
                ViewTarget(CType(node, UpdateStatement).UpdateSpecification.Target)
        End Select
        MyBase.Visit(node)
    End Sub

    Private Sub ViewTarget(t As TableReference)
        Dim n = TryCast(t, NamedTableReference)
        If n Is Nothing Then Return
        Dim b = Sess.Db.ViewBase(n.SchemaObject.BaseIdentifier.Value)
        If b Is Nothing Then Return
        Dim o = n.SchemaObject
        For k = o.FirstTokenIndex To o.LastTokenIndex
            Skip.Add(k)
        Next
        Extra(o.LastTokenIndex) = Q(b)
    End Sub

    Public Function RenderAll() As String
        Return RenderRange(Root.FirstTokenIndex, Root.LastTokenIndex)
    End Function

    Public Function Render(f As TSqlFragment) As String
        If f Is Nothing Then Return ""
        Return RenderRange(f.FirstTokenIndex, f.LastTokenIndex)
    End Function

    Public Function RenderRange(a As Integer, b As Integer) As String
        Dim sb As New StringBuilder()
        Dim i = a
        While i <= b
            Dim best As TSqlFragment = Nothing
            Dim l As List(Of TSqlFragment) = Nothing
            If Nodes.TryGetValue(i, l) Then
                For Each n In l
                    If Not Active.Contains(n) AndAlso n.LastTokenIndex <= b AndAlso (best Is Nothing OrElse n.LastTokenIndex > best.LastTokenIndex) Then best = n
                Next
            End If
            If best IsNot Nothing Then
                Active.Add(best)
                sb.Append(" ").Append(RenderNode(best)).Append(" ")
                Active.Remove(best)
                i = best.LastTokenIndex
            ElseIf Not Skip.Contains(i) Then
                sb.Append(TokenText(i))
            End If
            Dim ex As String = Nothing
            If Extra.TryGetValue(i, ex) Then sb.Append(ex)
            i += 1
        End While
        Return sb.ToString()
    End Function

    Private Function TokenText(i As Integer) As String
        Dim t = Toks(i)
        Select Case t.TokenType
            Case TSqlTokenType.WhiteSpace, TSqlTokenType.SingleLineComment, TSqlTokenType.MultilineComment
                Return " "
            Case TSqlTokenType.Identifier, TSqlTokenType.QuotedIdentifier
                Dim name = t.Text
                If t.TokenType = TSqlTokenType.QuotedIdentifier Then
                    If name.StartsWith("[") Then name = name.Substring(1, name.Length - 2).Replace("]]", "]") Else name = name.Substring(1, name.Length - 2).Replace("""""", """")
                End If
                Dim nx = NextTok(i)
                If name.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso nx >= 0 AndAlso Toks(nx).TokenType = TSqlTokenType.Dot Then
                    For k = i + 1 To nx
                        Skip.Add(k)
                    Next
                    Return ""
                End If
                If nx >= 0 AndAlso Toks(nx).TokenType = TSqlTokenType.LeftParenthesis AndAlso t.TokenType = TSqlTokenType.Identifier Then Return name
                Return Q(name)
            Case TSqlTokenType.AsciiStringOrQuotedIdentifier
                If t.Text.StartsWith("""") Then Return Q(t.Text.Substring(1, t.Text.Length - 2).Replace("""""", """"))
                Return t.Text
            Case TSqlTokenType.UnicodeStringLiteral
                Return t.Text.Substring(1)
            Case TSqlTokenType.Variable
                Vars.Add(t.Text)
                Return t.Text
            Case Else
                Return t.Text
        End Select
    End Function

    Private Function Args(ps As IEnumerable(Of ScalarExpression)) As String
        Return String.Join(", ", ps.Select(Function(p) Render(p)))
    End Function

    Private Function UseVar(name As String) As String
        Vars.Add(name) : Return name
    End Function

    Private Function RenderNode(n As TSqlFragment) As String
        Select Case True
            Case TypeOf n Is BinaryExpression
                Dim b = CType(n, BinaryExpression)
                Return "tsql_add(" & Render(b.FirstExpression) & ", " & Render(b.SecondExpression) & ")"
            Case TypeOf n Is LeftFunctionCall
                Return "tsql_left(" & Args(CType(n, LeftFunctionCall).Parameters) & ")"
            Case TypeOf n Is RightFunctionCall
                Return "tsql_right(" & Args(CType(n, RightFunctionCall).Parameters) & ")"
            Case TypeOf n Is CastCall
                Dim c = CType(n, CastCall)
                Return "tsql_cast(" & Render(c.Parameter) & ", '" & TypeText(c.DataType) & "')"
            Case TypeOf n Is TryCastCall
                Dim c = CType(n, TryCastCall)
                Return "tsql_trycast(" & Render(c.Parameter) & ", '" & TypeText(c.DataType) & "')"
            Case TypeOf n Is ConvertCall
                Dim c = CType(n, ConvertCall)
                Return "tsql_cast(" & Render(c.Parameter) & ", '" & TypeText(c.DataType) & "')"
            Case TypeOf n Is TryConvertCall
                Dim c = CType(n, TryConvertCall)
                Return "tsql_trycast(" & Render(c.Parameter) & ", '" & TypeText(c.DataType) & "')"
            Case TypeOf n Is GlobalVariableExpression
                Select Case CType(n, GlobalVariableExpression).Name.ToLowerInvariant()
                    Case "@@identity" : Return UseVar("@__identity")
                    Case "@@rowcount" : Return UseVar("@__rowcount")
                    Case "@@error", "@@trancount" : Return "0"
                    Case "@@version" : Return "'Microsoft SQL Server (SQLite stand-in)'"
                    Case "@@servername" : Return "'SQLSTANDIN'"
                    Case Else : Return "NULL"
                End Select
            Case TypeOf n Is FunctionCall
                Dim f = CType(n, FunctionCall)
                Dim name = f.FunctionName.Value.ToLowerInvariant()
                Select Case name
                    Case "getdate", "getutcdate", "sysdatetime" : Return NowExpr
                    Case "newid" : Return NewIdExpr
                    Case "scope_identity", "ident_current" : Return UseVar("@__identity")
                    Case "error_message" : Return UseVar("@__errmsg")
                    Case "year" : Return "CAST(strftime('%Y', " & Args(f.Parameters) & ") AS INTEGER)"
                    Case "month" : Return "CAST(strftime('%m', " & Args(f.Parameters) & ") AS INTEGER)"
                    Case "day" : Return "CAST(strftime('%d', " & Args(f.Parameters) & ") AS INTEGER)"
                    Case "object_id"
                        Return "(SELECT 1 FROM (SELECT name FROM sqlite_master UNION ALL SELECT name FROM __procs) WHERE name = replace(replace(replace(" &
                            Render(f.Parameters(0)) & ", 'dbo.', ''), '[', ''), ']', '') COLLATE NOCASE LIMIT 1)"
                End Select
                Return Renames(name) & "(" & Args(f.Parameters) & ")"
            Case TypeOf n Is QualifiedJoin
                Dim j = CType(n, QualifiedJoin)
                Dim kw = "INNER JOIN"
                Select Case j.QualifiedJoinType
                    Case QualifiedJoinType.LeftOuter : kw = "LEFT OUTER JOIN"
                    Case QualifiedJoinType.RightOuter : kw = "RIGHT OUTER JOIN"
                    Case QualifiedJoinType.FullOuter : kw = "FULL OUTER JOIN"
                End Select
                Return Render(j.FirstTableReference) & " " & kw & " (" & Render(j.SecondTableReference) & ") ON " & Render(j.SearchCondition)
            Case TypeOf n Is PivotedTableReference
                Return Pivot(CType(n, PivotedTableReference))
        End Select
        Return RenderRange(n.FirstTokenIndex, n.LastTokenIndex)
    End Function

    ''' <summary>PIVOT (AGG(v) FOR f IN ([a],[b])) AS p  ->  (SELECT others, AGG(CASE WHEN f='a' THEN v END) AS "a", ... GROUP BY others) AS p</summary>
    Private Function Pivot(p As PivotedTableReference) As String
        Dim src = Render(p.TableReference)
        Dim agg = p.AggregateFunctionIdentifier.Identifiers.Last().Value
        Dim valCol = p.ValueColumns(0).MultiPartIdentifier.Identifiers.Last().Value
        Dim forCol = p.PivotColumn.MultiPartIdentifier.Identifiers.Last().Value
        Dim names = Sess.QueryColumnNames("SELECT * FROM " & src & " LIMIT 0", Vars)
        Dim others = names.Where(Function(c) Not c.Equals(valCol, StringComparison.OrdinalIgnoreCase) AndAlso Not c.Equals(forCol, StringComparison.OrdinalIgnoreCase)).Select(Function(c) Q(c)).ToList()
        Dim sel As New List(Of String)(others)
        For Each c In p.InColumns
            sel.Add(agg & "(CASE WHEN " & Q(forCol) & " = '" & c.Value.Replace("'", "''") & "' THEN " & Q(valCol) & " END) AS " & Q(c.Value))
        Next
        Dim sql = "(SELECT " & String.Join(", ", sel) & " FROM " & src
        If others.Count > 0 Then sql &= " GROUP BY " & String.Join(", ", others)
        Return sql & ") AS " & Q(If(p.Alias IsNot Nothing, p.Alias.Value, "p"))
    End Function

    ''' <summary>T-SQL type name with its arguments, lower case ("nvarchar(50)").</summary>
    Public Shared Function TypeText(dt As DataTypeReference) As String
        Dim name As String
        Dim ps As New List(Of String)
        Dim sd = TryCast(dt, SqlDataTypeReference)
        If sd IsNot Nothing Then
            name = sd.SqlDataTypeOption.ToString().ToLowerInvariant()
            For Each l In sd.Parameters
                ps.Add(If(TypeOf l Is MaxLiteral, "max", l.Value))
            Next
        Else
            name = dt.Name.BaseIdentifier.Value.ToLowerInvariant()
        End If
        If name = "integer" Then name = "int"
        Return name & If(ps.Count > 0, "(" & String.Join(",", ps) & ")", "")
    End Function

    ''' <summary>The column type as declared in SQLite (kept so result columns are typed as on SQL Server).</summary>
    Public Shared Function SqliteDecl(dt As DataTypeReference) As String
        Dim t = TypeText(dt).ToUpperInvariant().Replace("MAX", "-1")
        Select Case BaseType(t)
            Case "real" : Return "SINGLE"
            Case "text" : Return "VARCHAR(-1)"
            Case "timestamp", "rowversion" : Return "VARBINARY(8)"
        End Select
        Return t
    End Function

    ''' <summary>Names and types that SQL Server gives select-list items SQLite can't type (CAST, COUNT, variables).</summary>
    Public Function SelectOverrides(qs As QuerySpecification) As List(Of String())
        Dim r As New List(Of String())
        For Each e In qs.SelectElements
            Dim se = TryCast(e, SelectScalarExpression)
            If se Is Nothing Then r.Add(Nothing) : Continue For
            Dim name As String = Nothing, type As String = Nothing
            Dim x = se.Expression
            While TypeOf x Is ParenthesisExpression
                x = CType(x, ParenthesisExpression).Expression
            End While
            If se.ColumnName IsNot Nothing Then
                name = se.ColumnName.Value
            ElseIf Not TypeOf x Is ColumnReferenceExpression Then
                name = ""
            ElseIf CType(x, ColumnReferenceExpression).MultiPartIdentifier IsNot Nothing Then
                ' A plain column is named by its last part, as SQL Server does (SQLite may add ":1" to repeats).
                name = CType(x, ColumnReferenceExpression).MultiPartIdentifier.Identifiers.Last().Value
            End If
            If TypeOf x Is CastCall Then type = TypeText(CType(x, CastCall).DataType)
            If TypeOf x Is ConvertCall Then type = TypeText(CType(x, ConvertCall).DataType)
            If TypeOf x Is FunctionCall Then
                Select Case CType(x, FunctionCall).FunctionName.Value.ToLowerInvariant()
                    Case "count", "len", "charindex", "datalength", "year", "month", "day" : type = "int"
                    Case "getdate", "getutcdate" : type = "datetime"
                    Case "sysdatetime" : type = "datetime2"
                    Case "newid" : type = "uniqueidentifier"
                    Case "scope_identity", "ident_current" : type = "decimal"
                    Case "sum", "min", "max"
                        Dim f = CType(x, FunctionCall)
                        If f.Parameters.Count = 1 AndAlso TypeOf f.Parameters(0) Is CastCall Then type = TypeText(CType(f.Parameters(0), CastCall).DataType)
                        If f.Parameters.Count = 1 AndAlso TypeOf f.Parameters(0) Is ConvertCall Then type = TypeText(CType(f.Parameters(0), ConvertCall).DataType)
                End Select
            End If
            If TypeOf x Is GlobalVariableExpression Then
                Select Case CType(x, GlobalVariableExpression).Name.ToLowerInvariant()
                    Case "@@identity" : type = "decimal"
                    Case "@@rowcount", "@@error", "@@trancount" : type = "int"
                End Select
            End If
            If TypeOf x Is VariableReference Then type = Sess.VarType(CType(x, VariableReference).Name)
            If type = "real" Then type = "single"
            r.Add(New String() {name, type})
        Next
        Return r
    End Function
End Class
