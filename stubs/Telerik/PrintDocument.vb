' Stand-in for Telerik UI for WinForms printing (Telerik.WinControls.UI): RadPrintDocument, a
' System.Drawing.Printing.PrintDocument that prints its AssociatedObject (a RadGridView) page by page
' between a header (LeftHeader/MiddleHeader/RightHeader, "[Logo]") and a footer, through the
' overridable PrintHeader, PrintFooter and PrintLogo; RadPrintPreviewDialog shows it.
Imports System.Drawing.Printing

Namespace Telerik.WinControls.UI

    ''' <summary>Lays a grid out on pages and draws it: header row, group rows, data rows, summary rows.</summary>
    Friend Class GridPagePainter
        Private ReadOnly _grid As RadGridView
        Private ReadOnly _rows As List(Of GridViewRowInfo)
        Private ReadOnly _cols As List(Of GridViewDataColumn)
        Private ReadOnly _style As GridPrintStyle
        Private ReadOnly _fit As Boolean
        ''' <summary>Printing raises PrintCellFormatting; an export instead takes the rows' screen fill when asked.</summary>
        Friend Printing As Boolean = True
        Friend VisualSettings As Boolean

        Public Sub New(grid As RadGridView, summaries As Boolean, hiddenColumns As Boolean, fitWidth As Boolean)
            _grid = grid
            _style = grid.PrintStyle
            _cols = grid.ShownColumns(hiddenColumns OrElse _style.PrintHiddenColumns)
            _rows = grid.ShownRows().Where(Function(r) summaries OrElse Not TypeOf r Is GridViewSummaryRowInfo).ToList()
            _fit = fitWidth
        End Sub

        ''' <summary>Makes one drawing unit a hundredth of an inch on a bitmap of the given dots per inch
        ''' (the bitmap keeps 100 dpi so fonts in points come out at their size).</summary>
        Friend Shared Sub UseHundredths(g As Graphics, dpi As Integer)
            g.PageUnit = GraphicsUnit.Pixel
            g.ScaleTransform(dpi / 100.0F, dpi / 100.0F)
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Private ReadOnly Property CellFont As Font
            Get
                Return If(_style.CellFont, _grid.Font)
            End Get
        End Property

        Private ReadOnly Property HeaderFont As Font
            Get
                Return If(_style.HeaderCellFont, New Font(_grid.Font, FontStyle.Bold))
            End Get
        End Property

        ''' <summary>The x and width of each column inside area.</summary>
        Private Function ColumnBounds(area As Rectangle) As List(Of Rectangle)
            Dim total = Math.Max(_cols.Sum(Function(c) Math.Max(c.Width, 1)), 1)
            Dim scale = 1.0
            If _fit OrElse _style.FitWidthMode = PrintFitWidthMode.FitPageWidth OrElse _grid.MasterTemplate.AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill Then scale = area.Width / total
            Dim used = CInt(total * scale)
            Dim start = 0
            If _style.FitWidthMode = PrintFitWidthMode.NoFitCentered AndAlso used < area.Width Then start = (area.Width - used) \ 2
            Dim rtl = _grid.RightToLeft = RightToLeft.Yes
            Dim list As New List(Of Rectangle)
            Dim x = start
            For Each c In _cols
                Dim w = CInt(Math.Max(c.Width, 1) * scale)
                If rtl Then
                    list.Add(New Rectangle(area.Right - x - w, 0, w, 0))
                Else
                    list.Add(New Rectangle(area.Left + x, 0, w, 0))
                End If
                x += w
            Next
            Return list
        End Function

        Private Function Format(row As GridViewRowInfo, c As GridViewDataColumn) As CellPrintElement
            Dim el As New CellPrintElement()
            el.DrawFill = True
            el.TextAlignment = c.TextAlignment
            el.BorderColor = _style.BorderColor
            If TypeOf row Is GridViewTableHeaderRowInfo Then
                el.Text = c.HeaderText
                el.Font = HeaderFont
                el.BackColor = _style.HeaderCellBackColor
                el.TextAlignment = ContentAlignment.MiddleCenter
            ElseIf TypeOf row Is GridViewSummaryRowInfo Then
                el.Text = Convert.ToString(row.GetValue(c))
                el.Font = If(_style.SummaryCellFont, CellFont)
                el.BackColor = _style.SummaryCellBackColor
            ElseIf TypeOf row Is GridViewGroupRowInfo Then
                el.Font = If(_style.GroupRowFont, New Font(CellFont, FontStyle.Bold))
                el.BackColor = _style.GroupRowBackColor
            Else
                Dim v = row.GetValue(c)
                el.Text = If(TypeOf c Is GridViewCheckBoxColumn, "", c.FormatValue(v))
                el.Font = CellFont
                el.BackColor = _style.CellBackColor
                If VisualSettings AndAlso _grid.RowFormat(row).BackColor <> Color.Empty Then el.BackColor = _grid.RowFormat(row).BackColor
                Dim st = row.HasStyle(c)
                If st IsNot Nothing AndAlso st.BackColor <> Color.Empty Then el.BackColor = st.BackColor
            End If
            If Printing Then _grid.RaisePrintCellFormatting(New PrintCellFormattingEventArgs(row, c, el))
            Return el
        End Function

        Private Function RowHeight(g As Graphics, row As GridViewRowInfo, cells As List(Of CellPrintElement), bounds As List(Of Rectangle)) As Integer
            If row.HasHeight Then Return row.Height
            Dim h = 20
            Dim pad = _style.CellPadding.Vertical + 4
            For i As Integer = 0 To cells.Count - 1
                Dim el = cells(i)
                Dim wrap = _cols(i).WrapText OrElse TypeOf row Is GridViewTableHeaderRowInfo
                Dim size = If(wrap, g.MeasureString(el.Text, el.Font, Math.Max(bounds(i).Width - 4, 4)), g.MeasureString(el.Text, el.Font))
                h = Math.Max(h, CInt(Math.Ceiling(size.Height)) + pad)
                If TypeOf _cols(i) Is GridViewImageColumn AndAlso Not TypeOf row Is GridViewTableHeaderRowInfo AndAlso Not TypeOf row Is GridViewSummaryRowInfo Then
                    If GridViewImageColumn.ToImage(row.GetValue(_cols(i))) IsNot Nothing Then h = Math.Max(h, 28)
                End If
            Next
            Return h
        End Function

        Private Function StringFormatFor(el As CellPrintElement, wrap As Boolean) As StringFormat
            Dim sf As New StringFormat()
            Dim a = el.TextAlignment
            Dim rtl = _grid.RightToLeft = RightToLeft.Yes
            Dim h = StringAlignment.Near
            If a = ContentAlignment.TopCenter OrElse a = ContentAlignment.MiddleCenter OrElse a = ContentAlignment.BottomCenter Then h = StringAlignment.Center
            If a = ContentAlignment.TopRight OrElse a = ContentAlignment.MiddleRight OrElse a = ContentAlignment.BottomRight Then h = StringAlignment.Far
            sf.Alignment = h
            sf.LineAlignment = StringAlignment.Center
            If a = ContentAlignment.TopLeft OrElse a = ContentAlignment.TopCenter OrElse a = ContentAlignment.TopRight Then sf.LineAlignment = StringAlignment.Near
            If rtl Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.DirectionRightToLeft
            If Not wrap Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoWrap : sf.Trimming = StringTrimming.EllipsisCharacter
            Return sf
        End Function

        Private Sub DrawRow(g As Graphics, row As GridViewRowInfo, cells As List(Of CellPrintElement), bounds As List(Of Rectangle), y As Integer, h As Integer)
            If TypeOf row Is GridViewGroupRowInfo Then
                Dim left = bounds.Min(Function(b) b.Left)
                Dim right = bounds.Max(Function(b) b.Right)
                Dim rect As New Rectangle(left, y, right - left, h)
                Dim el = cells(0)
                Using b As New SolidBrush(el.BackColor)
                    g.FillRectangle(b, rect)
                End Using
                Using p As New Pen(el.BorderColor)
                    g.DrawRectangle(p, rect)
                End Using
                Dim sf = StringFormatFor(el, False)
                sf.Alignment = StringAlignment.Near
                g.DrawString(CType(row, GridViewGroupRowInfo).HeaderText, el.Font, Brushes.Black, RectangleF.Inflate(rect, -4, 0), sf)
                Return
            End If
            For i As Integer = 0 To cells.Count - 1
                Dim el = cells(i)
                Dim rect As New Rectangle(bounds(i).X, y, bounds(i).Width, h)
                If el.DrawFill AndAlso el.BackColor <> Color.Empty Then
                    Using b As New SolidBrush(el.BackColor)
                        g.FillRectangle(b, rect)
                    End Using
                End If
                Using p As New Pen(If(el.BorderColor = Color.Empty, Color.Black, el.BorderColor))
                    g.DrawRectangle(p, rect)
                End Using
                Dim inner = Rectangle.Inflate(rect, -3, -2)
                Dim c = _cols(i)
                Dim dataRow = Not TypeOf row Is GridViewTableHeaderRowInfo AndAlso Not TypeOf row Is GridViewSummaryRowInfo
                If dataRow AndAlso TypeOf c Is GridViewImageColumn Then
                    Dim img = GridViewImageColumn.ToImage(row.GetValue(c))
                    If img IsNot Nothing Then
                        Dim s = Math.Min(inner.Width / img.Width, inner.Height / img.Height)
                        Dim w = CInt(img.Width * s), hh = CInt(img.Height * s)
                        g.DrawImage(img, inner.X + (inner.Width - w) \ 2, inner.Y + (inner.Height - hh) \ 2, w, hh)
                    End If
                ElseIf dataRow AndAlso TypeOf c Is GridViewCheckBoxColumn Then
                    Dim s = Math.Min(Math.Min(inner.Width, inner.Height), 12)
                    Dim box As New Rectangle(inner.X + (inner.Width - s) \ 2, inner.Y + (inner.Height - s) \ 2, s, s)
                    g.DrawRectangle(Pens.Black, box)
                    If GridViewCheckBoxColumn.ToBool(row.GetValue(c)) Then
                        g.DrawLines(Pens.Black, {New Point(box.X + 2, box.Y + s \ 2), New Point(box.X + s \ 2 - 1, box.Bottom - 3), New Point(box.Right - 2, box.Y + 2)})
                    End If
                Else
                    Dim wrap = c.WrapText OrElse TypeOf row Is GridViewTableHeaderRowInfo
                    Using b As New SolidBrush(If(el.ForeColor = Color.Empty, Color.Black, el.ForeColor))
                        g.DrawString(el.Text, el.Font, b, inner, StringFormatFor(el, wrap))
                    End Using
                End If
            Next
        End Sub

        ''' <summary>Draws rows from startRow into area; returns the index of the first row left for the next page.</summary>
        Public Function PaintPage(g As Graphics, area As Rectangle, startRow As Integer, withHeader As Boolean, draw As Boolean) As Integer
            Dim bounds = ColumnBounds(area)
            Dim y = area.Top
            If withHeader Then
                Dim header As New GridViewTableHeaderRowInfo(_grid.MasterTemplate)
                Dim cells = _cols.Select(Function(c) Format(header, c)).ToList()
                Dim h = RowHeight(g, header, cells, bounds)
                If draw Then DrawRow(g, header, cells, bounds, y, h)
                y += h
            End If
            Dim i = startRow
            While i < _rows.Count
                Dim row = _rows(i)
                Dim cells = _cols.Select(Function(c) Format(row, c)).ToList()
                Dim h = RowHeight(g, row, cells, bounds)
                If y + h > area.Bottom AndAlso i > startRow Then Exit While
                If draw Then DrawRow(g, row, cells, bounds, y, h)
                y += h
                i += 1
            End While
            Return i
        End Function
    End Class

    Public Class RadPrintDocument
        Inherits PrintDocument

        Private _painter As GridPagePainter
        Private _nextRow As Integer
        Private _page As Integer
        Private _pageCount As Integer
        Private _landscape As Boolean
        Private _margins As New Margins(100, 100, 100, 100)
        Private _paper As PaperSize

        Public Sub New()
        End Sub

        ''' <summary>What the document prints: a RadGridView.</summary>
        Public Property AssociatedObject As Object
        Public Property HeaderHeight As Integer
        Public Property FooterHeight As Integer
        Public Property LeftHeader As String = ""
        Public Property MiddleHeader As String = ""
        Public Property RightHeader As String = ""
        Public Property LeftFooter As String = ""
        Public Property MiddleFooter As String = ""
        Public Property RightFooter As String = ""
        Public Property HeaderFont As Font = New Font("Tahoma", 10)
        Public Property FooterFont As Font = New Font("Tahoma", 10)
        Public Property Logo As Image

        ''' <summary>Prints across the long side (kept here as well: Mono's page settings need an installed printer).</summary>
        Public Property Landscape As Boolean
            Get
                Return _landscape
            End Get
            Set(value As Boolean)
                _landscape = value
                Try
                    DefaultPageSettings.Landscape = value
                Catch ex As InvalidPrinterException
                End Try
            End Set
        End Property

        ''' <summary>The page margins in hundredths of an inch.</summary>
        Public Property Margins As Margins
            Get
                Return _margins
            End Get
            Set(value As Margins)
                _margins = If(value, New Margins(100, 100, 100, 100))
            End Set
        End Property

        ''' <summary>The paper (portrait measures, hundredths of an inch); Letter when no printer gives one.</summary>
        Public Property PaperSize As PaperSize
            Get
                If _paper IsNot Nothing Then Return _paper
                Dim p As PaperSize = Nothing
                Try
                    p = DefaultPageSettings.PaperSize
                Catch
                End Try
                If p Is Nothing OrElse p.Width <= 0 OrElse p.Height <= 0 Then p = New PaperSize("Letter", 850, 1100)
                Return p
            End Get
            Set(value As PaperSize)
                _paper = value
                Try
                    DefaultPageSettings.PaperSize = value
                Catch
                End Try
            End Set
        End Property

        Public ReadOnly Property PrintedPage As Integer
            Get
                Return _page
            End Get
        End Property

        Public ReadOnly Property PageCount As Integer
            Get
                Return _pageCount
            End Get
        End Property

        ''' <summary>The page and margin rectangles in hundredths of an inch.</summary>
        Friend Sub PageBounds(ByRef page As Rectangle, ByRef margin As Rectangle)
            Dim p = PaperSize
            page = If(_landscape, New Rectangle(0, 0, p.Height, p.Width), New Rectangle(0, 0, p.Width, p.Height))
            margin = New Rectangle(_margins.Left, _margins.Top, page.Width - _margins.Left - _margins.Right, page.Height - _margins.Top - _margins.Bottom)
        End Sub

        ''' <summary>Draws every page into images (the preview; works with no printer installed).</summary>
        Friend Function RenderPages(dpi As Integer) As List(Of Bitmap)
            Dim pages As New List(Of Bitmap)
            Dim page As Rectangle, margin As Rectangle
            PageBounds(page, margin)
            Dim settings As PageSettings = Nothing
            Try
                settings = CType(DefaultPageSettings.Clone(), PageSettings)
            Catch
            End Try
            OnBeginPrint(New PrintEventArgs())
            Dim more = True
            While more AndAlso pages.Count < 1000
                Dim bmp As New Bitmap(page.Width * dpi \ 100, page.Height * dpi \ 100)
                bmp.SetResolution(100, 100)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    GridPagePainter.UseHundredths(g, dpi)
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                    Dim e As New PrintPageEventArgs(g, margin, page, settings)
                    OnPrintPage(e)
                    more = e.HasMorePages
                End Using
                pages.Add(bmp)
            End While
            OnEndPrint(New PrintEventArgs())
            Return pages
        End Function

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            Try
                DefaultPageSettings.Margins = _margins
                DefaultPageSettings.Landscape = _landscape
            Catch ex As InvalidPrinterException
            End Try
            MyBase.OnBeginPrint(e)
            _painter = Nothing
            _nextRow = 0
            _page = 0
            _pageCount = 0
        End Sub

        Private Function ContentArea(bounds As Rectangle) As Rectangle
            Return New Rectangle(bounds.Left, bounds.Top + HeaderHeight, bounds.Width, Math.Max(bounds.Height - HeaderHeight - FooterHeight, 20))
        End Function

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim grid = TryCast(AssociatedObject, RadGridView)
            Dim area = ContentArea(e.MarginBounds)
            If _painter Is Nothing AndAlso grid IsNot Nothing Then
                _painter = New GridPagePainter(grid, grid.PrintStyle.PrintSummaries, False, False)
                ' Count the pages first so the header and footer can show "[Total Pages]".
                Dim r = 0, n = 0
                Do
                    r = _painter.PaintPage(e.Graphics, area, r, n = 0 OrElse grid.PrintStyle.PrintHeaderOnEachPage, False)
                    n += 1
                Loop While r < _painter.RowCount AndAlso n < 10000
                _pageCount = n
            End If
            If _pageCount = 0 Then _pageCount = 1
            _page += 1
            If HeaderHeight > 0 Then PrintHeader(e)
            If FooterHeight > 0 Then PrintFooter(e)
            If _painter IsNot Nothing Then
                _nextRow = _painter.PaintPage(e.Graphics, area, _nextRow, _page = 1 OrElse grid.PrintStyle.PrintHeaderOnEachPage, True)
                e.HasMorePages = _nextRow < _painter.RowCount
            End If
        End Sub

        ''' <summary>Draws the three header slots across the top HeaderHeight of the margins.</summary>
        Protected Overridable Sub PrintHeader(args As PrintPageEventArgs)
            Dim b = args.MarginBounds
            PrintSlots(args.Graphics, New Rectangle(b.Left, b.Top, b.Width, HeaderHeight), LeftHeader, MiddleHeader, RightHeader, HeaderFont)
        End Sub

        ''' <summary>Draws the three footer slots across the bottom FooterHeight of the margins.</summary>
        Protected Overridable Sub PrintFooter(args As PrintPageEventArgs)
            Dim b = args.MarginBounds
            PrintSlots(args.Graphics, New Rectangle(b.Left, b.Bottom - FooterHeight, b.Width, FooterHeight), LeftFooter, MiddleFooter, RightFooter, FooterFont)
        End Sub

        ''' <summary>Draws the Logo image into rect.</summary>
        Protected Overridable Sub PrintLogo(g As Graphics, rect As Rectangle)
            If Logo IsNot Nothing Then g.DrawImage(Logo, rect)
        End Sub

        Private Sub PrintSlots(g As Graphics, area As Rectangle, left As String, middle As String, right As String, font As Font)
            Dim w = area.Width \ 3
            PrintSlot(g, New Rectangle(area.Left, area.Top, w, area.Height), left, font, StringAlignment.Near)
            PrintSlot(g, New Rectangle(area.Left + w, area.Top, w, area.Height), middle, font, StringAlignment.Center)
            PrintSlot(g, New Rectangle(area.Left + 2 * w, area.Top, area.Width - 2 * w, area.Height), right, font, StringAlignment.Far)
        End Sub

        Private Sub PrintSlot(g As Graphics, rect As Rectangle, text As String, font As Font, align As StringAlignment)
            If String.IsNullOrEmpty(text) Then Return
            If text.Contains("[Logo]") Then
                Dim s = Math.Min(rect.Height, rect.Width)
                Dim x = If(align = StringAlignment.Near, rect.Left, If(align = StringAlignment.Center, rect.Left + (rect.Width - s) \ 2, rect.Right - s))
                PrintLogo(g, New Rectangle(x, rect.Top, s, s))
                text = text.Replace("[Logo]", "")
                If text.Trim() = "" Then Return
            End If
            text = text.Replace("[Page #]", _page.ToString()).Replace("[Total Pages]", _pageCount.ToString()) _
                       .Replace("[Date Printed]", DateTime.Now.ToShortDateString()).Replace("[Time Printed]", DateTime.Now.ToShortTimeString())
            Dim sf As New StringFormat()
            sf.Alignment = align
            sf.LineAlignment = StringAlignment.Center
            g.DrawString(text, If(font, SystemFonts.DefaultFont), Brushes.Black, rect, sf)
        End Sub
    End Class

    ''' <summary>A print preview window: the document's pages drawn as images, with page, zoom and print buttons.</summary>
    Public Class RadPrintPreviewDialog
        Inherits Form

        Private _document As PrintDocument
        Private _pages As List(Of Bitmap)
        Private _index As Integer
        Private _zoom As Single = 1.0F
        Private ReadOnly _view As New PictureBox()
        Private ReadOnly _panel As New Panel()
        Private ReadOnly _label As New ToolStripLabel()

        Public Sub New()
            Text = "Print Preview"
            Size = New Size(1000, 750)
            StartPosition = FormStartPosition.CenterParent
            _panel.Dock = DockStyle.Fill
            _panel.AutoScroll = True
            _panel.BackColor = Color.DimGray
            _view.SizeMode = PictureBoxSizeMode.Zoom
            _view.Location = New Point(10, 10)
            _panel.Controls.Add(_view)
            Dim bar As New ToolStrip()
            bar.Items.Add("Print", Nothing, AddressOf PrintClick)
            bar.Items.Add(New ToolStripSeparator())
            bar.Items.Add("<", Nothing, Sub() ShowPage(_index - 1))
            bar.Items.Add(_label)
            bar.Items.Add(">", Nothing, Sub() ShowPage(_index + 1))
            bar.Items.Add(New ToolStripSeparator())
            bar.Items.Add(ChrW(&H2212), Nothing, Sub() SetZoom(_zoom / 1.25F))
            bar.Items.Add("+", Nothing, Sub() SetZoom(_zoom * 1.25F))
            bar.Items.Add(New ToolStripSeparator())
            bar.Items.Add("Close", Nothing, Sub() Close())
            Controls.Add(_panel)
            Controls.Add(bar)
        End Sub

        Public Sub New(document As PrintDocument)
            Me.New()
            Me.Document = document
        End Sub

        Public Property Document As PrintDocument
            Get
                Return _document
            End Get
            Set(value As PrintDocument)
                _document = value
                _pages = Nothing
            End Set
        End Property

        ''' <summary>The pages as shown (drawn on first use).</summary>
        Friend ReadOnly Property Pages As List(Of Bitmap)
            Get
                If _pages Is Nothing Then
                    Dim rad = TryCast(_document, RadPrintDocument)
                    If rad IsNot Nothing Then
                        _pages = rad.RenderPages(96)
                    ElseIf _document IsNot Nothing Then
                        Dim pc As New PreviewPrintController()
                        _document.PrintController = pc
                        _document.Print()
                        _pages = pc.GetPreviewPageInfo().Select(Function(p) New Bitmap(p.Image)).ToList()
                    Else
                        _pages = New List(Of Bitmap)
                    End If
                End If
                Return _pages
            End Get
        End Property

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            If Pages.Count > 0 Then _zoom = Math.Max(0.2F, (_panel.ClientSize.Width - 40.0F) / Pages(0).Width)
            ShowPage(0)
        End Sub

        Private Sub ShowPage(i As Integer)
            If Pages.Count = 0 Then Return
            _index = Math.Max(0, Math.Min(i, Pages.Count - 1))
            _view.Image = Pages(_index)
            _label.Text = (_index + 1) & " / " & Pages.Count
            SetZoom(_zoom)
        End Sub

        Private Sub SetZoom(z As Single)
            _zoom = Math.Max(0.2F, Math.Min(z, 4.0F))
            If _view.Image Is Nothing Then Return
            _view.Size = New Size(CInt(_view.Image.Width * _zoom), CInt(_view.Image.Height * _zoom))
        End Sub

        Private Sub PrintClick(sender As Object, e As EventArgs)
            If _document Is Nothing Then Return
            Try
                _document.PrintController = New StandardPrintController()
                _document.Print()
            Catch ex As InvalidPrinterException
                MessageBox.Show(Me, ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub
    End Class

End Namespace
