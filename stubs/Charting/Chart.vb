' Stands in for System.Windows.Forms.DataVisualization.Charting (Mono's copy throws
' NotImplementedException from its collections and BeginInit). The members GozareshAmari calls:
' a Chart control with chart areas, legends and series of data points, drawn as columns (one group
' per point, one bar per series) or as a pie (the first series), with value labels and a legend.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        Line = 3
        Bar = 7
        Column = 10
        Pie = 17
    End Enum

    ''' <summary>A collection whose items are found by name too.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Friend Owner As Chart

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim it = Me.FirstOrDefault(Function(x) x.Name = name)
                If it Is Nothing Then Throw New ArgumentException("no element named " & name)
                Return it
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)
        Public Overloads Function Add(name As String) As ChartArea
            Dim a As New ChartArea(name)
            Add(a)
            Return a
        End Function
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)
        Implements IDisposable

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function

        ''' <summary>Lets go of the series' labels; the collection stays usable.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            For Each s In Me
                s.Points.Clear()
            Next
        End Sub
    End Class

    Public Class DataPoint
        Public Property YValues As Double() = {0}
        Public Property AxisLabel As String = ""
        Public Sub New()
        End Sub
        Public Sub New(y As Double)
            YValues = {y}
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Friend Owner As Chart

        Public Overloads Function Add(ParamArray y As Double()) As DataPoint
            Dim p As New DataPoint With {.YValues = If(y.Length = 0, New Double() {0}, y)}
            Add(p)
            Return p
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public ReadOnly Property Points As New DataPointCollection
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property Color As Color = Color.Empty
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property Font As Font = New Font("Tahoma", 8)
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelForeColor As Color = Color.Black
        Public Property LabelBackColor As Color = Color.Transparent

        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.SlateGray}

        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Legends As New LegendCollection
        Public ReadOnly Property Series As New SeriesCollection

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            ChartAreas.Owner = Me
            Legends.Owner = Me
            Series.Owner = Me
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Private Function SeriesColor(s As Series, i As Integer) As Color
            Return If(s.Color.IsEmpty, Palette(i Mod Palette.Length), s.Color)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.Clear(BackColor)
            If ChartAreas.Count = 0 Then Return
            For Each s In Series
                s.Points.Owner = Me
            Next
            Dim shown = Series.Where(Function(s) s.Points.Count > 0).ToList()
            If shown.Count = 0 Then Return
            Dim legendWidth = If(Legends.Count > 0, 140, 0)
            Dim plot As New Rectangle(40, 10, Math.Max(Width - 60 - legendWidth, 20), Math.Max(Height - 50, 20))
            Dim entries As New List(Of KeyValuePair(Of String, Color))
            If shown(0).ChartType = SeriesChartType.Pie Then
                Dim s = shown(0)
                Dim total = s.Points.Sum(Function(p) Math.Abs(p.YValues(0)))
                Dim d = Math.Min(plot.Width, plot.Height)
                Dim pie As New Rectangle(plot.Left + (plot.Width - d) \ 2, plot.Top, d, d)
                Dim start = -90.0F
                For i = 0 To s.Points.Count - 1
                    Dim p = s.Points(i)
                    Dim sweep = If(total = 0, 0.0F, CSng(360 * Math.Abs(p.YValues(0)) / total))
                    Using b As New SolidBrush(Palette(i Mod Palette.Length))
                        g.FillPie(b, pie, start, sweep)
                    End Using
                    g.DrawPie(Pens.White, pie, start, sweep)
                    If s.IsValueShownAsLabel AndAlso sweep > 0 Then
                        Dim a = (start + sweep / 2) * Math.PI / 180
                        Dim c As New PointF(CSng(pie.Left + d / 2 + Math.Cos(a) * d / 3), CSng(pie.Top + d / 2 + Math.Sin(a) * d / 3))
                        DrawLabel(g, s, p.YValues(0).ToString(), c)
                    End If
                    entries.Add(New KeyValuePair(Of String, Color)(If(p.AxisLabel = "", (i + 1).ToString(), p.AxisLabel), Palette(i Mod Palette.Length)))
                    start += sweep
                Next
            Else
                Dim count = shown.Max(Function(s) s.Points.Count)
                Dim top = Math.Max(shown.Max(Function(s) s.Points.Max(Function(p) p.YValues(0))), 0)
                If top = 0 Then top = 1
                g.DrawLine(Pens.Gray, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                g.DrawLine(Pens.Gray, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawString(top.ToString(), Font, Brushes.Gray, 0, plot.Top)
                Dim groupWidth = plot.Width / count
                Dim barWidth = groupWidth * 0.8 / shown.Count
                For i = 0 To count - 1
                    Dim label = ""
                    For k = 0 To shown.Count - 1
                        If i >= shown(k).Points.Count Then Continue For
                        Dim p = shown(k).Points(i)
                        If label = "" Then label = p.AxisLabel
                        Dim h = CSng(plot.Height * Math.Max(p.YValues(0), 0) / top)
                        Dim r As New RectangleF(CSng(plot.Left + i * groupWidth + groupWidth * 0.1 + k * barWidth), plot.Bottom - h, CSng(barWidth), h)
                        Using b As New SolidBrush(SeriesColor(shown(k), k))
                            g.FillRectangle(b, r)
                        End Using
                        If shown(k).IsValueShownAsLabel Then DrawLabel(g, shown(k), p.YValues(0).ToString(), New PointF(r.Left + r.Width / 2, r.Top - 8))
                    Next
                    Dim sf As New StringFormat With {.Alignment = StringAlignment.Center}
                    g.DrawString(label, Font, Brushes.Black, New RectangleF(CSng(plot.Left + i * groupWidth), plot.Bottom + 4, CSng(groupWidth), 30), sf)
                Next
                For k = 0 To shown.Count - 1
                    entries.Add(New KeyValuePair(Of String, Color)(shown(k).Name, SeriesColor(shown(k), k)))
                Next
            End If
            If legendWidth > 0 Then
                Dim y = plot.Top
                For Each en In entries
                    Using b As New SolidBrush(en.Value)
                        g.FillRectangle(b, Width - legendWidth + 5, y + 2, 10, 10)
                    End Using
                    g.DrawString(en.Key, Font, Brushes.Black, Width - legendWidth + 20, y)
                    y += 16
                Next
            End If
        End Sub

        Private Sub DrawLabel(g As Graphics, s As Series, text As String, center As PointF)
            Dim size = g.MeasureString(text, s.Font)
            Dim r As New RectangleF(center.X - size.Width / 2, center.Y - size.Height / 2, size.Width, size.Height)
            If s.LabelBackColor.A > 0 Then
                Using b As New SolidBrush(s.LabelBackColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            Using b As New SolidBrush(s.LabelForeColor)
                g.DrawString(text, s.Font, b, r.Location)
            End Using
        End Sub
    End Class
End Namespace
