' Stand-in for Telerik UI for WinForms (Telerik.WinControls.UI): the visual elements a grid hands to
' its formatting events (LightVisualElement, row, cell and header cell elements, the print cell),
' the event arguments (GridViewCellEventArgs, RowFormattingEventArgs, CellFormattingEventArgs,
' PrintCellFormattingEventArgs) and the grid's print style.

Namespace Telerik.WinControls.UI

    ''' <summary>An element with its own fill and text settings; ResetValue puts a setting back to its default.</summary>
    Public Class LightVisualElement
        Inherits VisualElement

        Public Shared ReadOnly DrawFillProperty As New RadProperty("DrawFill")
        Public Shared ReadOnly GradientStyleProperty As New RadProperty("GradientStyle")
        Public Shared ReadOnly TextAlignmentProperty As New RadProperty("TextAlignment")

        Public Property DrawFill As Boolean
        Public Property GradientStyle As GradientStyles = GradientStyles.Solid
        Public Property TextAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property DrawBorder As Boolean = True
        Public Property BorderColor As Color = Color.Empty
        Public Property Text As String = ""
        Public Property Image As Image

        ''' <summary>SetValue and ResetValue on the known keys set or reset the matching property.</summary>
        Protected Overrides Sub OnNotifyPropertyChanged(name As String)
            Dim v As Object
            Select Case name
                Case "BackColor"
                    v = GetValue(BackColorProperty)
                    BackColor = If(v Is Nothing, Color.Empty, CType(v, Color))
                Case "ForeColor"
                    v = GetValue(ForeColorProperty)
                    ForeColor = If(v Is Nothing, Color.Empty, CType(v, Color))
                Case "Font"
                    Font = TryCast(GetValue(FontProperty), Font)
                Case "DrawFill"
                    v = GetValue(DrawFillProperty)
                    DrawFill = v IsNot Nothing AndAlso CBool(v)
                Case "GradientStyle"
                    v = GetValue(GradientStyleProperty)
                    GradientStyle = If(v Is Nothing, GradientStyles.Solid, CType(v, GradientStyles))
                Case "TextAlignment"
                    v = GetValue(TextAlignmentProperty)
                    TextAlignment = If(v Is Nothing, ContentAlignment.MiddleLeft, CType(v, ContentAlignment))
            End Select
            MyBase.OnNotifyPropertyChanged(name)
        End Sub
    End Class

    ''' <summary>The element of a shown row; RowFormatting sets its fill.</summary>
    Public Class GridRowElement
        Inherits LightVisualElement
        Private ReadOnly _row As GridViewRowInfo
        Friend Sub New(row As GridViewRowInfo)
            _row = row
        End Sub
        Public ReadOnly Property RowInfo As GridViewRowInfo
            Get
                Return _row
            End Get
        End Property
        Public ReadOnly Property Data As GridViewRowInfo
            Get
                Return _row
            End Get
        End Property
    End Class

    Public Class GridDataRowElement
        Inherits GridRowElement
        Friend Sub New(row As GridViewRowInfo)
            MyBase.New(row)
        End Sub
    End Class

    ''' <summary>The element of a shown cell; CellFormatting sets its look.</summary>
    Public Class GridCellElement
        Inherits LightVisualElement
        Private ReadOnly _row As GridViewRowInfo
        Private ReadOnly _column As GridViewDataColumn
        Friend Sub New(row As GridViewRowInfo, column As GridViewDataColumn)
            _row = row
            _column = column
        End Sub
        Public ReadOnly Property RowInfo As GridViewRowInfo
            Get
                Return _row
            End Get
        End Property
        Public ReadOnly Property ColumnInfo As GridViewDataColumn
            Get
                Return _column
            End Get
        End Property
        Public ReadOnly Property ColumnIndex As Integer
            Get
                Return _column.Index
            End Get
        End Property
        Public ReadOnly Property RowIndex As Integer
            Get
                Return _row.Index
            End Get
        End Property
        Public Property Value As Object
        Public Property TextOrientation As Orientation = Orientation.Horizontal
    End Class

    Public Class GridDataCellElement
        Inherits GridCellElement
        Friend Sub New(row As GridViewRowInfo, column As GridViewDataColumn)
            MyBase.New(row, column)
        End Sub
    End Class

    ''' <summary>A column header cell; TextOrientation Vertical turns its caption.</summary>
    Public Class GridHeaderCellElement
        Inherits GridCellElement
        Friend Sub New(row As GridViewRowInfo, column As GridViewDataColumn)
            MyBase.New(row, column)
        End Sub
    End Class

    ''' <summary>A cell about to be printed; PrintCellFormatting sets its fill, alignment and font.</summary>
    Public Class CellPrintElement
        Inherits LightVisualElement
        Public Property TextOrientation As Orientation = Orientation.Horizontal
    End Class

    Public Class GridViewCellEventArgs
        Inherits EventArgs
        Private ReadOnly _row As GridViewRowInfo
        Private ReadOnly _column As GridViewDataColumn
        Public Sub New(row As GridViewRowInfo, column As GridViewDataColumn)
            _row = row
            _column = column
        End Sub
        Public ReadOnly Property Row As GridViewRowInfo
            Get
                Return _row
            End Get
        End Property
        Public ReadOnly Property Column As GridViewDataColumn
            Get
                Return _column
            End Get
        End Property
        ''' <summary>The row's index in the grid's Rows (-1 for the header, group and summary rows).</summary>
        Public ReadOnly Property RowIndex As Integer
            Get
                If _row Is Nothing Then Return -1
                Return _row.Index
            End Get
        End Property
        ''' <summary>The column's index in the grid's Columns (-1 for the row header).</summary>
        Public ReadOnly Property ColumnIndex As Integer
            Get
                If _column Is Nothing Then Return -1
                Return _column.Index
            End Get
        End Property
        Public ReadOnly Property Value As Object
            Get
                If _row Is Nothing OrElse _column Is Nothing Then Return Nothing
                Return _row.GetValue(_column)
            End Get
        End Property
    End Class

    Public Class RowFormattingEventArgs
        Inherits EventArgs
        Private ReadOnly _element As GridRowElement
        Public Sub New(rowElement As GridRowElement)
            _element = rowElement
        End Sub
        Public ReadOnly Property RowElement As GridRowElement
            Get
                Return _element
            End Get
        End Property
    End Class

    Public Class CellFormattingEventArgs
        Inherits EventArgs
        Private ReadOnly _element As GridCellElement
        Public Sub New(cellElement As GridCellElement)
            _element = cellElement
        End Sub
        Public ReadOnly Property CellElement As GridCellElement
            Get
                Return _element
            End Get
        End Property
        Public ReadOnly Property Row As GridViewRowInfo
            Get
                Return _element.RowInfo
            End Get
        End Property
        Public ReadOnly Property Column As GridViewDataColumn
            Get
                Return _element.ColumnInfo
            End Get
        End Property
    End Class

    Public Class PrintCellFormattingEventArgs
        Inherits EventArgs
        Private ReadOnly _row As GridViewRowInfo
        Private ReadOnly _column As GridViewDataColumn
        Private ReadOnly _cell As CellPrintElement
        Public Sub New(row As GridViewRowInfo, column As GridViewDataColumn, printCell As CellPrintElement)
            _row = row
            _column = column
            _cell = printCell
        End Sub
        Public ReadOnly Property Row As GridViewRowInfo
            Get
                Return _row
            End Get
        End Property
        Public ReadOnly Property Column As GridViewDataColumn
            Get
                Return _column
            End Get
        End Property
        Public ReadOnly Property PrintCell As CellPrintElement
            Get
                Return _cell
            End Get
        End Property
    End Class

    Public Enum PrintFitWidthMode
        NoFit = 0
        NoFitCentered = 1
        FitPageWidth = 2
    End Enum

    ''' <summary>How the grid prints: fonts, fitting to the page width, header on each page.</summary>
    Public Class GridPrintStyle
        Public Property FitWidthMode As PrintFitWidthMode = PrintFitWidthMode.FitPageWidth
        Public Property PrintHeaderOnEachPage As Boolean = True
        Public Property PrintSummaries As Boolean = True
        Public Property PrintGrouping As Boolean = True
        Public Property PrintHiddenColumns As Boolean
        Public Property HeaderCellFont As Font
        Public Property CellFont As Font
        Public Property GroupRowFont As Font
        Public Property SummaryCellFont As Font
        Public Property BorderColor As Color = Color.Black
        Public Property HeaderCellBackColor As Color = Color.Gainsboro
        Public Property SummaryCellBackColor As Color = Color.WhiteSmoke
        Public Property GroupRowBackColor As Color = Color.LightGray
        Public Property CellBackColor As Color = Color.White
        Public Property CellPadding As Padding = New Padding(2)
    End Class

End Namespace
