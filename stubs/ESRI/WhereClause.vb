' Stand-in for the attribute query (SQL where clause) that ArcGIS Engine's IQueryFilter.WhereClause
' is run by. A small evaluator over one feature's field values, for the clauses MiveRa builds:
'   F = 'x' [or F = 'y' ...], F = n, SelectedFlag = 1, and also AND, NOT, ( ), <> != < > <= >=,
'   F IN ('a', 'b'), F LIKE 'a%_', F IS [NOT] NULL. Field names are case-insensitive and may be
'   written [F] or "F"; string literals double a quote to hold it ('B''2').
Imports System.Globalization
Imports ESRI.ArcGIS.Geodatabase

Namespace ESRI.ArcGIS.Geodatabase

    Friend Class WhereClause
        Private ReadOnly toks As New List(Of String)
        Private pos As Integer
        Private feat As Feature

        Public Sub New(text As String)
            Dim i = 0
            Dim s = If(text, "")
            Do While i < s.Length
                Dim c = s(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "'"c Then
                    Dim sb As New Text.StringBuilder("'")
                    i += 1
                    Do
                        If i >= s.Length Then Throw Bad(text)
                        If s(i) = "'"c Then
                            If i + 1 < s.Length AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue Do
                            i += 1 : Exit Do
                        End If
                        sb.Append(s(i)) : i += 1
                    Loop
                    toks.Add(sb.ToString)
                ElseIf c = "["c OrElse c = """"c Then
                    Dim close = s.IndexOf(If(c = "["c, "]"c, """"c), i + 1)
                    If close < 0 Then Throw Bad(text)
                    toks.Add("#" & s.Substring(i + 1, close - i - 1))
                    i = close + 1
                ElseIf "<>!=".IndexOf(c) >= 0 Then
                    If i + 1 < s.Length AndAlso "=>".IndexOf(s(i + 1)) >= 0 AndAlso c <> "="c Then toks.Add(s.Substring(i, 2)) : i += 2 Else toks.Add(c) : i += 1
                ElseIf c = "("c OrElse c = ")"c OrElse c = ","c Then
                    toks.Add(c) : i += 1
                Else
                    Dim j = i
                    Do While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "."c OrElse (s(j) = "-"c AndAlso j = i))
                        j += 1
                    Loop
                    If j = i Then Throw Bad(text)
                    Dim w = s.Substring(i, j - i)
                    Dim d As Double
                    If Double.TryParse(w, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then toks.Add("=" & w) Else toks.Add("#" & w)
                    i = j
                End If
            Loop
        End Sub

        Private Shared Function Bad(text As String) As Exception
            Return New Runtime.InteropServices.COMException("An invalid SQL statement was used: " & text)
        End Function

        Public Function Matches(f As Feature) As Boolean
            If toks.Count = 0 Then Return True
            feat = f : pos = 0
            Dim r = OrExpr()
            If pos <> toks.Count Then Throw Bad(String.Join(" ", toks))
            Return r
        End Function

        Private Function Peek(Optional k As Integer = 0) As String
            Return If(pos + k < toks.Count, toks(pos + k), "")
        End Function

        Private Function IsWord(t As String, w As String) As Boolean
            Return t.StartsWith("#") AndAlso String.Equals(t.Substring(1), w, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function OrExpr() As Boolean
            Dim r = AndExpr()
            Do While IsWord(Peek(), "or")
                pos += 1
                Dim b = AndExpr()
                r = r Or b
            Loop
            Return r
        End Function

        Private Function AndExpr() As Boolean
            Dim r = NotExpr()
            Do While IsWord(Peek(), "and")
                pos += 1
                Dim b = NotExpr()
                r = r And b
            Loop
            Return r
        End Function

        Private Function NotExpr() As Boolean
            If IsWord(Peek(), "not") Then pos += 1 : Return Not NotExpr()
            If Peek() = "(" Then
                pos += 1
                Dim r = OrExpr()
                If Peek() <> ")" Then Throw Bad(String.Join(" ", toks))
                pos += 1
                Return r
            End If
            Return Comparison()
        End Function

        Private Function Operand() As Object
            Dim t = Peek()
            pos += 1
            If t.StartsWith("'") Then Return t.Substring(1)
            If t.StartsWith("=") Then Return Double.Parse(t.Substring(1), CultureInfo.InvariantCulture)
            If t.StartsWith("#") Then
                Dim i = feat.Cls.FieldList.FindField(t.Substring(1))
                If i < 0 Then Throw Bad("field " & t.Substring(1) & " not found")
                Return feat.Value(i)
            End If
            Throw Bad(String.Join(" ", toks))
        End Function

        Private Function Comparison() As Boolean
            Dim left = Operand()
            Dim op = Peek()
            If IsWord(op, "is") Then
                pos += 1
                Dim neg = IsWord(Peek(), "not")
                If neg Then pos += 1
                If Not IsWord(Peek(), "null") Then Throw Bad(String.Join(" ", toks))
                pos += 1
                Return IsNull(left) Xor neg
            End If
            Dim negate = False
            If IsWord(op, "not") Then negate = True : pos += 1 : op = Peek()
            If IsWord(op, "in") Then
                pos += 1
                If Peek() <> "(" Then Throw Bad(String.Join(" ", toks))
                pos += 1
                Dim found = False
                Do
                    If Compare(left, Operand()) = 0 Then found = True
                    If Peek() = "," Then pos += 1 : Continue Do
                    If Peek() = ")" Then pos += 1 : Exit Do
                    Throw Bad(String.Join(" ", toks))
                Loop
                Return found Xor negate
            End If
            If IsWord(op, "like") Then
                pos += 1
                Dim pat = CStr(Operand())
                If IsNull(left) Then Return False
                Dim rx = "^" & Text.RegularExpressions.Regex.Escape(pat).Replace("%", ".*").Replace("_", ".") & "$"
                Return Text.RegularExpressions.Regex.IsMatch(Convert.ToString(left, CultureInfo.InvariantCulture), rx) Xor negate
            End If
            pos += 1
            Dim right = Operand()
            If IsNull(left) OrElse IsNull(right) Then Return False
            Dim c = Compare(left, right)
            Select Case op
                Case "=" : Return c = 0
                Case "<>", "!=" : Return c <> 0
                Case "<" : Return c < 0
                Case ">" : Return c > 0
                Case "<=" : Return c <= 0
                Case ">=" : Return c >= 0
            End Select
            Throw Bad(String.Join(" ", toks))
        End Function

        Private Shared Function IsNum(v As Object) As Boolean
            Return TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal
        End Function

        Private Shared Function IsNull(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        ''' <summary>Numbers compare as numbers when both sides read as numbers, else as text (case-sensitive).</summary>
        Private Shared Function Compare(a As Object, b As Object) As Integer
            If IsNull(a) OrElse IsNull(b) Then Return If(IsNull(a) AndAlso IsNull(b), 0, 1)
            Dim x As Double, y As Double
            Dim sa = Convert.ToString(a, CultureInfo.InvariantCulture), sb = Convert.ToString(b, CultureInfo.InvariantCulture)
            If (IsNum(a) OrElse IsNum(b)) AndAlso
               Double.TryParse(sa, NumberStyles.Float, CultureInfo.InvariantCulture, x) AndAlso
               Double.TryParse(sb, NumberStyles.Float, CultureInfo.InvariantCulture, y) Then
                Return x.CompareTo(y)
            End If
            Return String.CompareOrdinal(sa, sb)
        End Function
    End Class
End Namespace
