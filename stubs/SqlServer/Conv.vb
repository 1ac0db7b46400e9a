' SQL Server stand-in: value conversions between TDS (.NET) values, SQLite values and T-SQL types.
Imports System.Globalization

''' <summary>An error sent to the client as an ERROR token (SqlException there).</summary>
Public Class SqlError
    Inherits Exception
    Public Number As Integer
    Public Line As Integer
    Public Sub New(msg As String, Optional number As Integer = 50000)
        MyBase.New(msg)
        Me.Number = number
    End Sub
End Class

Public Module Conv
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public Const DateFmt As String = "yyyy-MM-dd HH:mm:ss.fff"

    Public Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Public Function ToStr(v As Object) As String
        If IsNull(v) Then Return ""
        If TypeOf v Is String Then Return CStr(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        If TypeOf v Is DateTime Then Return CDate(v).ToString(DateFmt, Inv)
        If TypeOf v Is Guid Then Return CType(v, Guid).ToString("D")
        If TypeOf v Is Byte() Then Return "0x" & Convert.ToHexString(CType(v, Byte()))
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", Inv)
        Return Convert.ToString(v, Inv)
    End Function

    Private Function Fail(v As Object, t As String) As Exception
        Return New SqlError("Conversion failed when converting the value '" & ToStr(v) & "' to data type " & t & ".", 245)
    End Function

    Public Function ToLng(v As Object) As Long
        If TypeOf v Is Long Then Return CLng(v)
        If TypeOf v Is Double OrElse TypeOf v Is Single Then Return CLng(Math.Truncate(CDbl(v)))
        If TypeOf v Is Decimal Then Return CLng(Math.Truncate(CDec(v)))
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim(), l As Long, d As Decimal
            If s = "" Then Return 0
            If Long.TryParse(s, NumberStyles.Integer, Inv, l) Then Return l
            If Decimal.TryParse(s, NumberStyles.Float, Inv, d) Then Return CLng(Math.Truncate(d))
            Throw Fail(v, "int")
        End If
        Return Convert.ToInt64(v, Inv)
    End Function

    Public Function ToDbl(v As Object) As Double
        If TypeOf v Is String Then
            Dim d As Double
            If CStr(v).Trim() = "" Then Return 0
            If Double.TryParse(CStr(v).Trim(), NumberStyles.Float, Inv, d) Then Return d
            Throw Fail(v, "float")
        End If
        If TypeOf v Is Boolean Then Return If(CBool(v), 1.0, 0.0)
        Return Convert.ToDouble(v, Inv)
    End Function

    Public Function ToDec(v As Object) As Decimal
        If TypeOf v Is String Then
            Dim d As Decimal
            If Decimal.TryParse(CStr(v).Trim(), NumberStyles.Float, Inv, d) Then Return d
            Throw Fail(v, "decimal")
        End If
        If TypeOf v Is Boolean Then Return If(CBool(v), 1D, 0D)
        If TypeOf v Is Double Then Return CDec(CDbl(v))
        Return Convert.ToDecimal(v, Inv)
    End Function

    Public Function ToBool(v As Object) As Boolean
        If TypeOf v Is Boolean Then Return CBool(v)
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim().ToLowerInvariant()
            If s = "true" Then Return True
            If s = "false" OrElse s = "" Then Return False
            Return ToDbl(v) <> 0
        End If
        Return ToDbl(v) <> 0
    End Function

    Public Function ToDate(v As Object) As DateTime?
        If TypeOf v Is DateTime Then Return CDate(v)
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim(), d As DateTime
            Dim fmts = {DateFmt, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "HH:mm:ss", "HH:mm:ss.fffffff"}
            If DateTime.TryParseExact(s, fmts, Inv, DateTimeStyles.None, d) Then Return d
            If DateTime.TryParse(s, Inv, DateTimeStyles.None, d) Then Return d
            Throw Fail(v, "datetime")
        End If
        If TypeOf v Is Double OrElse TypeOf v Is Long Then Return New DateTime(1900, 1, 1).AddDays(ToDbl(v))
        Return Nothing
    End Function

    Public Function ToGuid(v As Object) As Guid?
        If TypeOf v Is Guid Then Return CType(v, Guid)
        If TypeOf v Is Byte() AndAlso CType(v, Byte()).Length = 16 Then Return New Guid(CType(v, Byte()))
        Dim g As Guid
        If Guid.TryParse(ToStr(v).Trim(), g) Then Return g
        Throw New SqlError("Conversion failed when converting from a character string to uniqueidentifier.", 8169)
    End Function

    Public Function ToBin(v As Object) As Byte()
        If TypeOf v Is Byte() Then Return CType(v, Byte())
        If TypeOf v Is Guid Then Return CType(v, Guid).ToByteArray()
        If TypeOf v Is Long Then Dim b = BitConverter.GetBytes(CLng(v)) : Array.Reverse(b) : Return b
        Return Text.Encoding.Unicode.GetBytes(ToStr(v))
    End Function

    ''' <summary>A .NET value as it is stored in SQLite.</summary>
    Public Function ToSqlite(v As Object) As Object
        If IsNull(v) Then Return DBNull.Value
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is SByte OrElse TypeOf v Is UShort OrElse TypeOf v Is UInteger Then Return Convert.ToInt64(v)
        If TypeOf v Is Single Then Return CDbl(CSng(v))
        If TypeOf v Is Decimal Then
            Dim m = CDec(v)
            If m = Math.Truncate(m) AndAlso Math.Abs(m) < 9.0E+18D Then Return CLng(m)
            Return CDbl(m)
        End If
        If TypeOf v Is DateTime Then Return CDate(v).ToString(DateFmt, Inv)
        If TypeOf v Is Guid Then Return CType(v, Guid).ToString("D")
        If TypeOf v Is TimeSpan OrElse TypeOf v Is Char Then Return v.ToString()
        Return v
    End Function

    ''' <summary>Base name of a T-SQL type ("nvarchar(50)" -> "nvarchar").</summary>
    Public Function BaseType(t As String) As String
        If t Is Nothing Then Return ""
        Dim i = t.IndexOf("("c)
        Return If(i >= 0, t.Substring(0, i), t).Trim().ToLowerInvariant()
    End Function

    ''' <summary>CAST/CONVERT of a SQLite value to a T-SQL type; the result is again a SQLite value.</summary>
    Public Function CastTo(v As Object, typeName As String) As Object
        v = ToSqlite(v)
        If IsNull(v) Then Return DBNull.Value
        Select Case BaseType(typeName)
            Case "bigint", "int", "smallint", "tinyint" : Return ToLng(v)
            Case "bit" : Return If(ToBool(v), 1L, 0L)
            Case "float", "real", "single", "decimal", "numeric", "money", "smallmoney"
                Dim d = ToDbl(v)
                If BaseType(typeName) <> "float" AndAlso BaseType(typeName) <> "real" AndAlso d = Math.Truncate(d) AndAlso Math.Abs(d) < 9.0E+18 Then Return CLng(d)
                Return d
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "xml"
                If TypeOf v Is Double Then
                    Return CDbl(v).ToString("G", Inv)
                End If
                Return ToStr(v)
            Case "uniqueidentifier" : Return ToGuid(v).Value.ToString("D")
            Case "datetime", "smalldatetime", "datetime2", "datetimeoffset"
                Return ToDate(v).Value.ToString(DateFmt, Inv)
            Case "date" : Return ToDate(v).Value.ToString("yyyy-MM-dd", Inv)
            Case "time" : Return ToDate(v).Value.ToString("HH:mm:ss.fffffff", Inv)
            Case "binary", "varbinary", "image" : Return ToBin(v)
        End Select
        Return v
    End Function

    ''' <summary>The wire column for a T-SQL type name; Nothing when the type is not known.</summary>
    Public Function WireType(t As String) As ColType
        Dim c As New ColType()
        Select Case BaseType(t)
            Case "bigint" : c.Kind = "int" : c.Size = 8
            Case "int" : c.Kind = "int" : c.Size = 4
            Case "smallint" : c.Kind = "int" : c.Size = 2
            Case "tinyint" : c.Kind = "int" : c.Size = 1
            Case "bit" : c.Kind = "bit"
            Case "float" : c.Kind = "float" : c.Size = 8
            Case "single" : c.Kind = "float" : c.Size = 4
            Case "decimal", "numeric" : c.Kind = "decimal"
            Case "money", "smallmoney" : c.Kind = "money"
            Case "datetime", "smalldatetime" : c.Kind = "datetime"
            Case "datetime2", "datetimeoffset" : c.Kind = "datetime2"
            Case "date" : c.Kind = "date"
            Case "time" : c.Kind = "time"
            Case "uniqueidentifier" : c.Kind = "guid"
            Case "char", "varchar", "nchar", "nvarchar", "ntext", "sysname", "xml" : c.Kind = "nvarchar"
            Case "binary", "varbinary", "image", "timestamp", "rowversion" : c.Kind = "varbinary"
            Case Else : Return Nothing
        End Select
        Return c
    End Function
End Module
