' Extends the Telerik RadPrintDocument so printed pages get a grid of text cells in the header and
' footer and a logo in a fixed spot. Callers set public properties before printing: each cell has
' a text, a font and a Double offset. The overridden PrintHeader, PrintFooter and PrintLogo first
' let the base class draw, then read those properties and draw on top using the page's Graphics.
' Nothing here validates or resets the properties, so they keep their values until a caller
' changes them.
Imports Telerik.WinControls.UI

Public Class MyPrintDocument

   Inherits RadPrintDocument


#Region "HEADER & FOOTER PROPERTIES"
   ' Left
   Private m_LeftUpperText As String
   ''' <summary>
   ''' Each header cell is driven by three plain backing-field properties: its text, its font and a
   ''' Tool value. None of them checks its input, so unset texts and fonts stay Nothing and unset
   ''' Tool values stay 0.
   ''' </summary>
   Public Property LeftUpperText() As String
      Get
         Return m_LeftUpperText
      End Get
      Set(ByVal value As String)
         m_LeftUpperText = value
      End Set
   End Property

   Private m_LeftUpperFont As Font
   Public Property LeftUpperFont() As Font
      Get
         Return m_LeftUpperFont
      End Get
      Set(ByVal value As Font)
         m_LeftUpperFont = value
      End Set
   End Property

   ''' <summary>
   ''' PrintHeader reads this as a horizontal shift. The cell's left edge is moved this many units
   ''' left of its column's right boundary, plus a fixed 10 more. At the default 0, the cell starts
   ''' 10 units left of that boundary. The other header Tool values work the same way, except
   ''' ToolMiddleUpperText.
   ''' </summary>
   Private m_ToolLeftUpperText As Double
   Public Property ToolLeftUpperText() As Double
      Get
         Return m_ToolLeftUpperText
      End Get
      Set(ByVal value As Double)
         m_ToolLeftUpperText = value
      End Set
   End Property

   ' Left Middle
   Private m_LeftMiddleText As String
   Public Property LeftMiddleText() As String
      Get
         Return m_LeftMiddleText
      End Get
      Set(ByVal value As String)
         m_LeftMiddleText = value
      End Set
   End Property

   Private m_LeftMiddleFont As Font
   Public Property LeftMiddleFont() As Font
      Get
         Return m_LeftMiddleFont
      End Get
      Set(ByVal value As Font)
         m_LeftMiddleFont = value
      End Set
   End Property

   Private m_ToolLeftMiddleText As Double
   Public Property ToolLeftMiddleText() As Double
      Get
         Return m_ToolLeftMiddleText
      End Get
      Set(ByVal value As Double)
         m_ToolLeftMiddleText = value
      End Set
   End Property

   ' Left Lower
   Private m_LeftLowerText As String
   Public Property LeftLowerText() As String
      Get
         Return m_LeftLowerText
      End Get
      Set(ByVal value As String)
         m_LeftLowerText = value
      End Set
   End Property

   Private m_LeftLowerFont As Font
   Public Property LeftLowerFont() As Font
      Get
         Return m_LeftLowerFont
      End Get
      Set(ByVal value As Font)
         m_LeftLowerFont = value
      End Set
   End Property

   Private m_ToolLeftLowerText As Double
   Public Property ToolLeftLowerText() As Double
      Get
         Return m_ToolLeftLowerText
      End Get
      Set(ByVal value As Double)
         m_ToolLeftLowerText = value
      End Set
   End Property

   ' Right upper
   Private m_RightUpperText As String
   Public Property RightUpperText() As String
      Get
         Return m_RightUpperText
      End Get
      Set(ByVal value As String)
         m_RightUpperText = value
      End Set
   End Property

   Private m_RightUpperFont As Font
   Public Property RightUpperFont() As Font
      Get
         Return m_RightUpperFont
      End Get
      Set(ByVal value As Font)
         m_RightUpperFont = value
      End Set
   End Property

   Private m_ToolRightUpperText As Double
   Public Property ToolRightUpperText() As Double
      Get
         Return m_ToolRightUpperText
      End Get
      Set(ByVal value As Double)
         m_ToolRightUpperText = value
      End Set
   End Property

   ' Middle Upper
   Private m_MiddleUpperText As String
   Public Property MiddleUpperText() As String
      Get
         Return m_MiddleUpperText
      End Get
      Set(ByVal value As String)
         m_MiddleUpperText = value
      End Set
   End Property

   Private m_MiddleUpperFont As Font
   Public Property MiddleUpperFont() As Font
      Get
         Return m_MiddleUpperFont
      End Get
      Set(ByVal value As Font)
         m_MiddleUpperFont = value
      End Set
   End Property

   Private m_ToolMiddleUpperText As Double
   ''' <summary>
   ''' Unlike the other header shifts, PrintHeader subtracts only half of this value from the band's
   ''' midpoint and adds no fixed 10. The cell's left edge therefore sits at X + Width/2 - value/2.
   ''' </summary>
   Public Property ToolMiddleUpperText() As Double
      Get
         Return m_ToolMiddleUpperText
      End Get
      Set(ByVal value As Double)
         m_ToolMiddleUpperText = value
      End Set
   End Property

   ' Middle Middle
   Private m_MiddleMiddleText As String
   Public Property MiddleMiddleText() As String
      Get
         Return m_MiddleMiddleText
      End Get
      Set(ByVal value As String)
         m_MiddleMiddleText = value
      End Set
   End Property

   Private m_MiddleMiddleFont As Font
   Public Property MiddleMiddleFont() As Font
      Get
         Return m_MiddleMiddleFont
      End Get
      Set(ByVal value As Font)
         m_MiddleMiddleFont = value
      End Set
   End Property

   Private m_ToolMiddleMiddleText As Double
   Public Property ToolMiddleMiddleText() As Double
      Get
         Return m_ToolMiddleMiddleText
      End Get
      Set(ByVal value As Double)
         m_ToolMiddleMiddleText = value
      End Set
   End Property

   ' Middle Lower
   Private m_MiddleLowerText As String
   Public Property MiddleLowerText() As String
      Get
         Return m_MiddleLowerText
      End Get
      Set(ByVal value As String)
         m_MiddleLowerText = value
      End Set
   End Property

   Private m_MiddleLowerFont As Font
   Public Property MiddleLowerFont() As Font
      Get
         Return m_MiddleLowerFont
      End Get
      Set(ByVal value As Font)
         m_MiddleLowerFont = value
      End Set
   End Property

   Private m_ToolMiddleLowerText As Double
   Public Property ToolMiddleLowerText() As Double
      Get
         Return m_ToolMiddleLowerText
      End Get
      Set(ByVal value As Double)
         m_ToolMiddleLowerText = value
      End Set
   End Property

#End Region

#Region "Print Header"

   ''' <summary>
   ''' Draws seven text cells in a three-row grid over the header band, then frames the band. The
   ''' left cells are placed from the one-third line, the middle-middle and middle-lower cells from
   ''' the two-thirds line, and the right-upper cell from the full width. The middle-upper cell is
   ''' placed from the midpoint instead.
   ''' </summary>
   Protected Overrides Sub PrintHeader(ByVal args As System.Drawing.Printing.PrintPageEventArgs)


      ' The base header is drawn first so that the grid text and frame drawn later paint over it.
      MyBase.PrintHeader(args)

      ' The band starts at the top-left of the margins, spans the margin width and takes its
      ' height from the inherited HeaderHeight. The cell offsets below mix Integer and Double
      ' arithmetic and are rounded back to Integer for each Rectangle. For example, a HeaderHeight
      ' of 100 gives rows at Y, Y+33 and Y+67, each 33 tall. With X=50, width 600 and
      ' ToolLeftUpperText 40, the left-upper cell starts at 50+200-40-10 = 200. With
      ' ToolMiddleUpperText 120, the middle-upper cell starts at 50+300-60 = 290.
      Dim HeaderArea As New Rectangle(args.MarginBounds.Location, New Size(args.MarginBounds.Width, HeaderHeight))

      ' All seven cells share this one StringFormat, which is disposed by hand at the end.
      Dim sf As New StringFormat()
      ' Near alignment makes each string begin at the left edge of its rectangle, so the computed
      ' X is where the text starts, not where it is centred.
      sf.Alignment = StringAlignment.Near

      ' Print the left upper text in the top left corner
      args.Graphics.DrawString(Me.LeftUpperText, LeftUpperFont, Brushes.Black, New Rectangle(HeaderArea.X + (HeaderArea.Width / 3) - Me.ToolLeftUpperText - 10, HeaderArea.Y, HeaderArea.Width / 3, HeaderArea.Height / 3), sf)



      ' Print the left middle text
      args.Graphics.DrawString(Me.LeftMiddleText, LeftMiddleFont, Brushes.Black, _
                              New Rectangle(HeaderArea.X + (HeaderArea.Width / 3) - Me.ToolLeftMiddleText - 10, _
                              HeaderArea.Y + (HeaderArea.Height / 3), _
                           HeaderArea.Width / 3, HeaderArea.Height / 3), sf)


      ' Print the left lower text
      args.Graphics.DrawString(Me.LeftLowerText, LeftLowerFont, Brushes.Black, _
                               New Rectangle(HeaderArea.X + (HeaderArea.Width / 3) - Me.ToolLeftLowerText - 10, _
                               (HeaderArea.Y + (HeaderArea.Height * 2) / 3), _
                      HeaderArea.Width / 3, HeaderArea.Height / 3), sf)



      ' Print the right upper text at the right edge
      args.Graphics.DrawString(Me.RightUpperText, RightUpperFont, Brushes.Black, _
                               New Rectangle(HeaderArea.X + (HeaderArea.Width) - Me.ToolRightUpperText - 10, HeaderArea.Y, _
                               HeaderArea.Width / 3, HeaderArea.Height / 3), sf)


      ' Print the middle upper text in the top middle
      args.Graphics.DrawString(Me.MiddleUpperText, MiddleUpperFont, Brushes.Black, _
         New Rectangle(HeaderArea.X + (HeaderArea.Width) / 2 - Me.ToolMiddleUpperText / 2, HeaderArea.Y, _
         HeaderArea.Width / 3, HeaderArea.Height / 3), sf)

      ' Print the middle middle text
      args.Graphics.DrawString(Me.MiddleMiddleText, MiddleMiddleFont, Brushes.Black, _
                              New Rectangle(HeaderArea.X + ((HeaderArea.Width * 2) / 3) - Me.ToolMiddleMiddleText - 10, _
                              HeaderArea.Y + (HeaderArea.Height / 3), _
         HeaderArea.Width / 3, HeaderArea.Height / 3), sf)

      ' Print the middle lower text
      args.Graphics.DrawString(Me.MiddleLowerText, MiddleLowerFont, Brushes.Black, _
                               New Rectangle(HeaderArea.X + ((HeaderArea.Width * 2) / 3) - Me.ToolMiddleLowerText - 10, _
                               HeaderArea.Y + ((HeaderArea.Height * 2) / 3), _
         HeaderArea.Width / 3, HeaderArea.Height / 3), sf)

      ' Draw frame
      Using framePen As New Pen(Brushes.Black)
         ' The frame is drawn after the text and is 10 units shorter than the band. The lower row
         ' reaches the band's full height, so it runs 10 units below the frame's bottom line. The
         ' right-upper cell starts ToolRightUpperText + 10 left of the right edge and is a third
         ' of the width wide, so it can reach past the frame's right side.
         args.Graphics.DrawRectangle(framePen, HeaderArea.Location.X, HeaderArea.Location.Y, HeaderArea.Width, (HeaderArea.Height - 10))
      End Using
      ' Brushes.Black is a shared system brush, so only the StringFormat and the pen are released
      ' here.
      sf.Dispose()


   End Sub

#End Region

#Region "Print Footer"


#Region "Footer Declaration"

   ' Middle Lower Footer
   Private m_FooterMiddleLowerText As String
   ''' <summary>
   ''' The six footer cells use the same text, font and Tool triple as the header cells. PrintFooter
   ''' subtracts each Tool value, plus a further 10, from the right boundary of that cell's column.
   ''' </summary>
   Public Property FooterMiddleLowerText() As String
      Get
         Return m_FooterMiddleLowerText
      End Get
      Set(ByVal value As String)
         m_FooterMiddleLowerText = value
      End Set
   End Property

   Private m_FooterMiddleLowerFont As Font
   Public Property FooterMiddleLowerFont() As Font
      Get
         Return m_FooterMiddleLowerFont
      End Get
      Set(ByVal value As Font)
         m_FooterMiddleLowerFont = value
      End Set
   End Property

   Private m_ToolFooterMiddleLowerText As Double
   Public Property ToolFooterMiddleLowerText() As Double
      Get
         Return m_ToolFooterMiddleLowerText
      End Get
      Set(ByVal value As Double)
         m_ToolFooterMiddleLowerText = value
      End Set
   End Property

   ' Middle Upper Footer
   Private m_FooterMiddleUpperText As String
   Public Property FooterMiddleUpperText() As String
      Get
         Return m_FooterMiddleUpperText
      End Get
      Set(ByVal value As String)
         m_FooterMiddleUpperText = value
      End Set
   End Property

   Private m_FooterMiddleUpperFont As Font
   Public Property FooterMiddleUpperFont() As Font
      Get
         Return m_FooterMiddleUpperFont
      End Get
      Set(ByVal value As Font)
         m_FooterMiddleUpperFont = value
      End Set
   End Property

   Private m_ToolFooterMiddleUpperText As Double
   Public Property ToolFooterMiddleUpperText() As Double
      Get
         Return m_ToolFooterMiddleUpperText
      End Get
      Set(ByVal value As Double)
         m_ToolFooterMiddleUpperText = value
      End Set
   End Property

   ' Right Lower Footer
   Private m_FooterRightLowerText As String
   Public Property FooterRightLowerText() As String
      Get
         Return m_FooterRightLowerText
      End Get
      Set(ByVal value As String)
         m_FooterRightLowerText = value
      End Set
   End Property

   Private m_FooterRightLowerFont As Font
   Public Property FooterRightLowerFont() As Font
      Get
         Return m_FooterRightLowerFont
      End Get
      Set(ByVal value As Font)
         m_FooterRightLowerFont = value
      End Set
   End Property

   Private m_ToolFooterRightLowerText As Double
   Public Property ToolFooterRightLowerText() As Double
      Get
         Return m_ToolFooterRightLowerText
      End Get
      Set(ByVal value As Double)
         m_ToolFooterRightLowerText = value
      End Set
   End Property

   ' Right Upper Footer
   Private m_FooterRightUpperText As String
   Public Property FooterRightUpperText() As String
      Get
         Return m_FooterRightUpperText
      End Get
      Set(ByVal value As String)
         m_FooterRightUpperText = value
      End Set
   End Property

   Private m_FooterRightUpperFont As Font
   Public Property FooterRightUpperFont() As Font
      Get
         Return m_FooterRightUpperFont
      End Get
      Set(ByVal value As Font)
         m_FooterRightUpperFont = value
      End Set
   End Property

   Private m_ToolFooterRightUpperText As Double
   Public Property ToolFooterRightUpperText() As Double
      Get
         Return m_ToolFooterRightUpperText
      End Get
      Set(ByVal value As Double)
         m_ToolFooterRightUpperText = value
      End Set
   End Property

   ' Left Lower Footer
   Private m_FooterLeftLowerText As String
   Public Property FooterLeftLowerText() As String
      Get
         Return m_FooterLeftLowerText
      End Get
      Set(ByVal value As String)
         m_FooterLeftLowerText = value
      End Set
   End Property

   Private m_FooterLeftLowerFont As Font
   Public Property FooterLeftLowerFont() As Font
      Get
         Return m_FooterLeftLowerFont
      End Get
      Set(ByVal value As Font)
         m_FooterLeftLowerFont = value
      End Set
   End Property

   Private m_ToolFooterLeftLowerText As Double
   Public Property ToolFooterLeftLowerText() As Double
      Get
         Return m_ToolFooterLeftLowerText
      End Get
      Set(ByVal value As Double)
         m_ToolFooterLeftLowerText = value
      End Set
   End Property

   ' Left Upper Footer
   Private m_FooterLeftUpperText As String
   Public Property FooterLeftUpperText() As String
      Get
         Return m_FooterLeftUpperText
      End Get
      Set(ByVal value As String)
         m_FooterLeftUpperText = value
      End Set
   End Property

   Private m_FooterLeftUpperFont As Font
   Public Property FooterLeftUpperFont() As Font
      Get
         Return m_FooterLeftUpperFont
      End Get
      Set(ByVal value As Font)
         m_FooterLeftUpperFont = value
      End Set
   End Property

   Private m_ToolFooterLeftUpperText As Double
   Public Property ToolFooterLeftUpperText() As Double
      Get
         Return m_ToolFooterLeftUpperText
      End Get
      Set(ByVal value As Double)
         m_ToolFooterLeftUpperText = value
      End Set
   End Property

#End Region

   ''' <summary>
   ''' Draws six text cells in two rows and three columns across a fixed 120-unit band at the bottom
   ''' of the margins, then the grid lines and the frame. The base footer is drawn first, so this
   ''' output overlays it. Left cells are placed from the divider at one third of the width, middle
   ''' cells from the divider at two thirds, and right cells from the right edge.
   ''' </summary>
   Protected Overrides Sub PrintFooter(ByVal argsFoot As System.Drawing.Printing.PrintPageEventArgs)

      MyBase.PrintFooter(argsFoot)
      ' The top is MarginBounds.Bottom - 120, so the footer ends at the bottom margin whatever the
      ' top margin is.
      Dim FooterArea As New Rectangle(New Point(argsFoot.MarginBounds.Left, argsFoot.MarginBounds.Bottom - 120), New Size(argsFoot.MarginBounds.Width, 120))

      ' A default StringFormat lays text out from the top-left of each cell, like the Near
      ' alignment set in PrintHeader.
      Dim sf As New StringFormat()


      'Middle Text Down
      argsFoot.Graphics.DrawString(Me.FooterMiddleLowerText, FooterMiddleLowerFont, Brushes.Black, _
                               New Rectangle(FooterArea.X + ((FooterArea.Width * 2) / 3) - Me.ToolFooterMiddleLowerText - 10, _
                               FooterArea.Y + ((FooterArea.Height * 2) / 3), _
         FooterArea.Width / 3, FooterArea.Height / 3), sf)


      'Middle text up
      argsFoot.Graphics.DrawString(Me.FooterMiddleUpperText, FooterMiddleUpperFont, Brushes.Black, _
                               New Rectangle(FooterArea.X + ((FooterArea.Width * 2) / 3) - Me.ToolFooterMiddleUpperText - 10, _
                               FooterArea.Y + ((FooterArea.Height) / 6), _
         FooterArea.Width / 3, FooterArea.Height / 3), sf)


      'Right Text Down
      argsFoot.Graphics.DrawString(Me.FooterRightLowerText, FooterRightLowerFont, Brushes.Black, _
                               New Rectangle(FooterArea.X + (FooterArea.Width) - Me.ToolFooterRightLowerText - 10, _
                               FooterArea.Y + ((FooterArea.Height * 2) / 3), _
         FooterArea.Width / 3, FooterArea.Height / 3), sf)

      'Right Text UP
      argsFoot.Graphics.DrawString(Me.FooterRightUpperText, FooterRightUpperFont, Brushes.Black, _
                               New Rectangle(FooterArea.X + FooterArea.Width - Me.ToolFooterRightUpperText - 10, _
                               FooterArea.Y + ((FooterArea.Height) / 6), _
         FooterArea.Width / 3, FooterArea.Height / 3), sf)

      'Left Text Down
      argsFoot.Graphics.DrawString(Me.FooterLeftLowerText, FooterLeftLowerFont, Brushes.Black, _
         New Rectangle(FooterArea.X + (FooterArea.Width / 3) - Me.ToolFooterLeftLowerText - 10, _
         FooterArea.Y + (FooterArea.Height * 2 / 3), _
         FooterArea.Width / 3, FooterArea.Height / 3), sf)

      'Left Text UP
      argsFoot.Graphics.DrawString(Me.FooterLeftUpperText, FooterLeftUpperFont, Brushes.Black, _
                              New Rectangle(FooterArea.X + (FooterArea.Width / 3) - Me.ToolFooterLeftUpperText - 10, _
                              FooterArea.Y + ((FooterArea.Height) / 6), _
        FooterArea.Width / 3, FooterArea.Height / 3), sf)


      ' For a band with top Y, the horizontal divider sits at Y+55 and both vertical dividers run
      ' from Y to Y+110. The upper cells span Y+20 to Y+60, so their text starts below the top
      ' line and their rectangles cross the divider. The lower cells span Y+80 to Y+120, which is
      ' 10 units past the frame.
      Using linePen As New Pen(Brushes.Black)
      ' The divider sits halfway between the top and the frame bottom: (120 - 10) / 2 = 55.
      argsFoot.Graphics.DrawLine(linePen, New Point(FooterArea.Location.X, FooterArea.Location.Y + ((FooterArea.Height - 10) / 2)), New Point(FooterArea.Location.X + FooterArea.Width, FooterArea.Location.Y + ((FooterArea.Height - 10) / 2)))
      ' This is the first column divider, and the left cells are placed from it. With X 50 and
      ' width 600 it is at 250, so a ToolFooterLeftUpperText of 80 starts that cell at 250-80-10 =
      ' 160.
      argsFoot.Graphics.DrawLine(linePen, New Point(FooterArea.Location.X + ((FooterArea.Width / 3)), FooterArea.Location.Y), New Point(FooterArea.Location.X + ((FooterArea.Width / 3)), FooterArea.Location.Y + (FooterArea.Height - 10)))

      ' This is the second divider, at two thirds of the width; the middle cells are offset from
      ' here.
      argsFoot.Graphics.DrawLine(linePen, New Point(FooterArea.Location.X + ((FooterArea.Width * 2) / 3), FooterArea.Location.Y), New Point(FooterArea.Location.X + ((FooterArea.Width * 2) / 3), FooterArea.Location.Y + (FooterArea.Height - 10)))
      ' The frame is 10 units shorter than the band, so it ends at Y+110 and the band's bottom 10
      ' units lie outside it.
      argsFoot.Graphics.DrawRectangle(linePen, FooterArea.Location.X, FooterArea.Location.Y, FooterArea.Width, (FooterArea.Height - 10))
      End Using
      ' The StringFormat is released by hand, while the Using block frees the pen.
      sf.Dispose()

   End Sub

#End Region

#Region "PRINT LOGO"

   ''' <summary>
   ''' All four fields of the incoming rectangle are replaced before it goes to the base, so the
   ''' caller's position and size have no effect and the logo box is always 40 by 40. Rectangle is a
   ''' structure passed ByVal, so these assignments change only the local copy.
   ''' </summary>
   Protected Overrides Sub PrintLogo(ByVal g As System.Drawing.Graphics, ByVal rect As System.Drawing.Rectangle)

      rect.Width = 40
      rect.Height = 40

      ' X comes from the paper height and Y from the paper width. For a PaperSize of 850 by 1100,
      ' X = 1100 - 183.33, which rounds to 917 when converted to Integer, and Y = 850 / 25 = 34.
      rect.X = PaperSize.Height - (PaperSize.Height / 6)
      rect.Y = PaperSize.Width / 25
      MyBase.PrintLogo(g, rect)

   End Sub

#End Region


End Class
