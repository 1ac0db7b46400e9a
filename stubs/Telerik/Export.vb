' Stand-in for Telerik UI for WinForms export (Telerik.WinControls.UI.Export): ExportToCSV,
' ExportToHTML, ExportToExcelML (SpreadsheetML 2003 XML) and ExportToPDF write the grid's visible
' columns and shown rows (with the summary rows the SummariesExportOption asks for) to a file.
' Text is written as UTF-8; the PDF holds each page as a JPEG image drawn with System.Drawing.
Imports System.IO
Imports System.Text
Imports System.Drawing.Imaging

Namespace Telerik.WinControls.UI.Export

    Public Enum SummariesOption
        ExportAll = 0
        ExportOnlyTop = 1
        ExportOnlyBottom = 2
        DoNotExport = 3
    End Enum

    ''' <summary>What every exporter shares: the grid, the options, and the rows and columns to write.</summary>
    Public MustInherit Class GridExportBase
        Protected ReadOnly Grid As RadGridView

        Protected Sub New(grid As RadGridView)
            If grid Is Nothing Then Throw New ArgumentNullException("grid")
            Me.Grid = grid
        End Sub

        Public Property SummariesExportOption As SummariesOption = SummariesOption.ExportAll
        Public Property ExportVisualSettings As Boolean
        Public Property FileExtension As String = ""

        Public MustOverride Sub RunExport(fileName As String)

        Protected Function Columns() As List(Of GridViewDataColumn)
            Return Grid.ShownColumns(False)
        End Function

        ''' <summary>The shown rows, with the summary rows the option keeps.</summary>
        Protected Function Rows() As List(Of GridViewRowInfo)
            Dim all = Grid.ShownRows()
            Dim topCount = Grid.MasterTemplate.SummaryRowsTop.Count
            Dim bottomCount = Grid.MasterTemplate.SummaryRowsBottom.Count
            Dim list As New List(Of GridViewRowInfo)
            For i As Integer = 0 To all.Count - 1
                If TypeOf all(i) Is GridViewSummaryRowInfo Then
                    Dim isTop = i < topCount
                    Select Case SummariesExportOption
                        Case SummariesOption.DoNotExport : Continue For
                        Case SummariesOption.ExportOnlyTop : If Not isTop Then Continue For
                        Case SummariesOption.ExportOnlyBottom : If isTop Then Continue For
                    End Select
                End If
                list.Add(all(i))
            Next
            Return list
        End Function

        ''' <summary>The text a cell exports as.</summary>
        Protected Shared Function CellText(row As GridViewRowInfo, c As GridViewDataColumn) As String
            If TypeOf row Is GridViewSummaryRowInfo Then Return Convert.ToString(row.GetValue(c))
            Dim v = row.GetValue(c)
            If TypeOf c Is GridViewCheckBoxColumn Then Return GridViewCheckBoxColumn.ToBool(v).ToString()
            Return c.FormatValue(v)
        End Function

        ''' <summary>The fill a row has on screen (RowFormatting), when visual settings are exported.</summary>
        Protected Function RowBackColor(row As GridViewRowInfo) As Color
            If Not ExportVisualSettings OrElse TypeOf row Is GridViewSummaryRowInfo OrElse TypeOf row Is GridViewGroupRowInfo Then Return Color.Empty
            Return Grid.RowFormat(row).BackColor
        End Function

        Protected Function CellBackColor(row As GridViewRowInfo, c As GridViewDataColumn) As Color
            If Not ExportVisualSettings Then Return Color.Empty
            Dim st = row.HasStyle(c)
            If st IsNot Nothing AndAlso st.BackColor <> Color.Empty Then Return st.BackColor
            Return RowBackColor(row)
        End Function

        Protected ReadOnly Property RightToLeft As Boolean
            Get
                Return Grid.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            End Get
        End Property

        Protected Shared Function Hex(c As Color) As String
            Return "#" & c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2")
        End Function
    End Class

    ''' <summary>Comma-separated values, UTF-8 with a byte order mark.</summary>
    Public Class ExportToCSV
        Inherits GridExportBase

        Public Sub New(grid As RadGridView)
            MyBase.New(grid)
            FileExtension = "csv"
        End Sub

        Public Property ColumnDelimiter As String = ","

        Private Function Quote(s As String) As String
            If s.Contains(ColumnDelimiter) OrElse s.Contains("""") OrElse s.Contains(vbCr) OrElse s.Contains(vbLf) Then
                Return """" & s.Replace("""", """""") & """"
            End If
            Return s
        End Function

        Public Overrides Sub RunExport(fileName As String)
            Dim cols = Columns()
            Dim sb As New StringBuilder()
            sb.AppendLine(String.Join(ColumnDelimiter, cols.Select(Function(c) Quote(c.HeaderText))))
            For Each r In Rows()
                If TypeOf r Is GridViewGroupRowInfo Then
                    sb.AppendLine(Quote(CType(r, GridViewGroupRowInfo).HeaderText))
                Else
                    sb.AppendLine(String.Join(ColumnDelimiter, cols.Select(Function(c) Quote(CellText(r, c)))))
                End If
            Next
            File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(True))
        End Sub
    End Class

    ''' <summary>An HTML page with one table; UTF-8 with meta charset.</summary>
    Public Class ExportToHTML
        Inherits GridExportBase

        Public Sub New(grid As RadGridView)
            MyBase.New(grid)
            FileExtension = "htm"
        End Sub

        Public Property TableCaption As String = ""

        Private Shared Function Enc(s As String) As String
            Return Net.WebUtility.HtmlEncode(If(s, ""))
        End Function

        Public Overrides Sub RunExport(fileName As String)
            Dim cols = Columns()
            Dim sb As New StringBuilder()
            sb.AppendLine("<!DOCTYPE html>")
            sb.AppendLine("<html" & If(RightToLeft, " dir=""rtl""", "") & "><head><meta charset=""utf-8"">")
            sb.AppendLine("<title>" & Enc(If(TableCaption <> "", TableCaption, Grid.Name)) & "</title>")
            sb.AppendLine("<style>table{border-collapse:collapse;font-family:Tahoma,sans-serif;font-size:10pt}th,td{border:1px solid #888;padding:2px 6px}th{background:#e0e0e0}tr.s td{background:#f0f0e8;font-weight:bold}tr.g td{background:#d8d8d8;font-weight:bold}</style>")
            sb.AppendLine("</head><body>")
            sb.AppendLine("<table>")
            If TableCaption <> "" Then sb.AppendLine("<caption>" & Enc(TableCaption) & "</caption>")
            sb.Append("<tr>")
            For Each c In cols
                sb.Append("<th>" & Enc(c.HeaderText) & "</th>")
            Next
            sb.AppendLine("</tr>")
            For Each r In Rows()
                If TypeOf r Is GridViewGroupRowInfo Then
                    sb.AppendLine("<tr class=""g""><td colspan=""" & cols.Count & """>" & Enc(CType(r, GridViewGroupRowInfo).HeaderText) & "</td></tr>")
                    Continue For
                End If
                sb.Append(If(TypeOf r Is GridViewSummaryRowInfo, "<tr class=""s"">", "<tr>"))
                For Each c In cols
                    Dim bc = CellBackColor(r, c)
                    sb.Append(If(bc <> Color.Empty, "<td style=""background:" & Hex(bc) & """>", "<td>") & Enc(CellText(r, c)) & "</td>")
                Next
                sb.AppendLine("</tr>")
            Next
            sb.AppendLine("</table>")
            sb.AppendLine("</body></html>")
            File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(False))
        End Sub
    End Class

    ''' <summary>An Excel XML (SpreadsheetML 2003) workbook with one sheet.</summary>
    Public Class ExportToExcelML
        Inherits GridExportBase

        Public Sub New(grid As RadGridView)
            MyBase.New(grid)
            FileExtension = "xls"
        End Sub

        Public Property SheetName As String = "Sheet1"

        Private Shared Function Enc(s As String) As String
            Return Security.SecurityElement.Escape(If(s, ""))
        End Function

        Private Shared Function IsNumber(v As Object) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal, TypeCode.UInt16, TypeCode.UInt32, TypeCode.UInt64, TypeCode.SByte
                    Return True
            End Select
            Return False
        End Function

        Public Overrides Sub RunExport(fileName As String)
            Dim cols = Columns()
            Dim shown = Rows()
            Dim styles As New Dictionary(Of String, String)
            Dim styleOf = Function(c As Color) As String
                              If c = Color.Empty Then Return ""
                              Dim h = Hex(c)
                              If Not styles.ContainsKey(h) Then styles(h) = "c" & styles.Count
                              Return styles(h)
                          End Function
            Dim body As New StringBuilder()
            body.AppendLine("  <Table>")
            For Each c In cols
                body.AppendLine("   <Column ss:Width=""" & Math.Max(c.Width, 20) * 3 \ 4 & """/>")
            Next
            body.Append("   <Row>")
            For Each c In cols
                body.Append("<Cell ss:StyleID=""h""><Data ss:Type=""String"">" & Enc(c.HeaderText) & "</Data></Cell>")
            Next
            body.AppendLine("</Row>")
            For Each r In shown
                body.Append("   <Row>")
                If TypeOf r Is GridViewGroupRowInfo Then
                    body.Append("<Cell ss:StyleID=""g""" & If(cols.Count > 1, " ss:MergeAcross=""" & (cols.Count - 1) & """", "") & "><Data ss:Type=""String"">" & Enc(CType(r, GridViewGroupRowInfo).HeaderText) & "</Data></Cell>")
                Else
                    For Each c In cols
                        Dim sid As String
                        If TypeOf r Is GridViewSummaryRowInfo Then sid = "s" Else sid = styleOf(CellBackColor(r, c))
                        Dim v = If(TypeOf r Is GridViewSummaryRowInfo, Nothing, r.GetValue(c))
                        Dim typ = If(IsNumber(v), "Number", "String")
                        Dim text = If(typ = "Number", Convert.ToString(v, Globalization.CultureInfo.InvariantCulture), CellText(r, c))
                        If TypeOf c Is GridViewCheckBoxColumn AndAlso Not TypeOf r Is GridViewSummaryRowInfo Then
                            typ = "Boolean"
                            text = If(GridViewCheckBoxColumn.ToBool(v), "1", "0")
                        End If
                        body.Append("<Cell" & If(sid <> "", " ss:StyleID=""" & sid & """", "") & "><Data ss:Type=""" & typ & """>" & Enc(text) & "</Data></Cell>")
                    Next
                End If
                body.AppendLine("</Row>")
            Next
            body.AppendLine("  </Table>")
            Dim name = If(String.IsNullOrEmpty(SheetName), "Sheet1", SheetName)
            For Each ch In "[]:*?/\"
                name = name.Replace(ch, "_"c)
            Next
            If name.Length > 31 Then name = name.Substring(0, 31)
            Dim sb As New StringBuilder()
            sb.AppendLine("<?xml version=""1.0"" encoding=""utf-8""?>")
            sb.AppendLine("<?mso-application progid=""Excel.Sheet""?>")
            sb.AppendLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:o=""urn:schemas-microsoft-com:office:office"" xmlns:x=""urn:schemas-microsoft-com:office:excel"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:html=""http://www.w3.org/TR/REC-html40"">")
            sb.AppendLine(" <Styles>")
            sb.AppendLine("  <Style ss:ID=""Default"" ss:Name=""Normal""><Alignment ss:Vertical=""Center""/><Font ss:FontName=""Tahoma"" ss:Size=""10""/></Style>")
            sb.AppendLine("  <Style ss:ID=""h""><Alignment ss:Horizontal=""Center"" ss:Vertical=""Center"" ss:WrapText=""1""/><Font ss:FontName=""Tahoma"" ss:Size=""10"" ss:Bold=""1""/><Interior ss:Color=""#E0E0E0"" ss:Pattern=""Solid""/></Style>")
            sb.AppendLine("  <Style ss:ID=""s""><Font ss:FontName=""Tahoma"" ss:Size=""10"" ss:Bold=""1""/><Interior ss:Color=""#F0F0E8"" ss:Pattern=""Solid""/></Style>")
            sb.AppendLine("  <Style ss:ID=""g""><Font ss:FontName=""Tahoma"" ss:Size=""10"" ss:Bold=""1""/><Interior ss:Color=""#D8D8D8"" ss:Pattern=""Solid""/></Style>")
            For Each kv In styles
                sb.AppendLine("  <Style ss:ID=""" & kv.Value & """><Interior ss:Color=""" & kv.Key & """ ss:Pattern=""Solid""/></Style>")
            Next
            sb.AppendLine(" </Styles>")
            sb.AppendLine(" <Worksheet ss:Name=""" & Enc(name) & """>")
            sb.Append(body.ToString())
            sb.AppendLine("  <WorksheetOptions xmlns=""urn:schemas-microsoft-com:office:excel"">" & If(RightToLeft, "<DisplayRightToLeft/>", "") & "</WorksheetOptions>")
            sb.AppendLine(" </Worksheet>")
            sb.AppendLine("</Workbook>")
            File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(False))
        End Sub
    End Class

    ''' <summary>A PDF file: the grid drawn page by page (A4) and stored as JPEG images.</summary>
    Public Class ExportToPDF
        Inherits GridExportBase

        Public Sub New(grid As RadGridView)
            MyBase.New(grid)
            FileExtension = "pdf"
        End Sub

        Public Property PageTitle As String = ""

        Private Const Dpi As Integer = 150

        Public Overrides Sub RunExport(fileName As String)
            ' Page in hundredths of an inch (A4), landscape when the columns are wider than a portrait page.
            Dim pw = 827, ph = 1169
            If Columns().Sum(Function(c) c.Width) > 900 Then pw = 1169 : ph = 827
            Dim margin = 40
            Dim area As New Rectangle(margin, margin, pw - 2 * margin, ph - 2 * margin)
            Dim summaries = SummariesExportOption <> SummariesOption.DoNotExport
            Dim painter As New GridPagePainter(Grid, summaries, False, True)
            painter.Printing = False
            painter.VisualSettings = ExportVisualSettings
            Dim pages As New List(Of Byte())
            Dim bw = pw * Dpi \ 100, bh = ph * Dpi \ 100
            Dim nextRow = 0
            Do
                Using bmp As New Bitmap(bw, bh)
                    bmp.SetResolution(100, 100)
                    Using g = Graphics.FromImage(bmp)
                        g.Clear(Color.White)
                        GridPagePainter.UseHundredths(g, Dpi)
                        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                        nextRow = painter.PaintPage(g, area, nextRow, True, True)
                    End Using
                    pages.Add(Jpeg(bmp))
                End Using
            Loop While nextRow < painter.RowCount AndAlso pages.Count < 2000
            WritePdf(fileName, pages, bw, bh, pw * 72 \ 100, ph * 72 \ 100)
        End Sub

        Private Shared Function Jpeg(bmp As Bitmap) As Byte()
            Dim codec = ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
            Dim p As New EncoderParameters(1)
            p.Param(0) = New EncoderParameter(Imaging.Encoder.Quality, 90L)
            Using ms As New MemoryStream()
                bmp.Save(ms, codec, p)
                Return ms.ToArray()
            End Using
        End Function

        ''' <summary>Writes a minimal PDF: one page per image, the image filling the page.</summary>
        Private Shared Sub WritePdf(fileName As String, pages As List(Of Byte()), pixW As Integer, pixH As Integer, ptW As Integer, ptH As Integer)
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                Dim offsets As New List(Of Long)
                Dim latin = Encoding.ASCII
                Dim write = Sub(s As String)
                                Dim b = latin.GetBytes(s)
                                fs.Write(b, 0, b.Length)
                            End Sub
                Dim beginObj = Sub(n As Integer)
                                   While offsets.Count < n
                                       offsets.Add(0)
                                   End While
                                   offsets(n - 1) = fs.Position
                                   write(n & " 0 obj" & vbLf)
                               End Sub
                write("%PDF-1.4" & vbLf)
                fs.Write(New Byte() {&H25, &HE2, &HE3, &HCF, &HD3, &HA}, 0, 6)
                ' 1 catalog, 2 pages, then per page: page, content, image.
                Dim kids As New StringBuilder()
                For i As Integer = 0 To pages.Count - 1
                    kids.Append((3 + i * 3) & " 0 R ")
                Next
                beginObj(1)
                write("<< /Type /Catalog /Pages 2 0 R >>" & vbLf & "endobj" & vbLf)
                beginObj(2)
                write("<< /Type /Pages /Kids [" & kids.ToString().Trim() & "] /Count " & pages.Count & " >>" & vbLf & "endobj" & vbLf)
                For i As Integer = 0 To pages.Count - 1
                    Dim pageNo = 3 + i * 3
                    beginObj(pageNo)
                    write("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & ptW & " " & ptH & "] /Resources << /XObject << /Im1 " & (pageNo + 2) & " 0 R >> >> /Contents " & (pageNo + 1) & " 0 R >>" & vbLf & "endobj" & vbLf)
                    Dim content = "q " & ptW & " 0 0 " & ptH & " 0 0 cm /Im1 Do Q" & vbLf
                    beginObj(pageNo + 1)
                    write("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf & content & "endstream" & vbLf & "endobj" & vbLf)
                    beginObj(pageNo + 2)
                    write("<< /Type /XObject /Subtype /Image /Width " & pixW & " /Height " & pixH & " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length " & pages(i).Length & " >>" & vbLf & "stream" & vbLf)
                    fs.Write(pages(i), 0, pages(i).Length)
                    write(vbLf & "endstream" & vbLf & "endobj" & vbLf)
                Next
                Dim xref = fs.Position
                Dim sb As New StringBuilder()
                sb.Append("xref" & vbLf & "0 " & (offsets.Count + 1) & vbLf)
                sb.Append("0000000000 65535 f " & vbLf)
                For Each o In offsets
                    sb.Append(o.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                sb.Append("trailer" & vbLf & "<< /Size " & (offsets.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
                write(sb.ToString())
            End Using
        End Sub
    End Class

End Namespace
