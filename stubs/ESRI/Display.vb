' Stand-in for ArcGIS Engine's ESRI.ArcGIS.Display (ArcObjects): the screen display and its
' map/screen transformation of an AxMapControl, the rubber band, fill symbols, colours and the
' random colour ramp. Written from MiveRa's calls only.
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry

Namespace ESRI.ArcGIS.Display

    Public Enum esriDisplayTransformationEnum
        esriTransformPosition = 1
        esriTransformSize = 2
        esriTransformToMap = 4
        esriTransformToDevice = 8
    End Enum

    Public Enum esriSimpleFillStyle
        esriSFSSolid = 0
        esriSFSNull = 1
        esriSFSHollow = 1
    End Enum

    Public Interface IScreenDisplay
        ReadOnly Property DisplayTransformation As IDisplayTransformation
    End Interface

    Public Interface IDisplayTransformation
        Sub TransformRect(rect As IEnvelope, ByRef deviceRect As tagRECT, options As Integer)
        Function ToMapPoint(x As Integer, y As Integer) As IPoint
        Sub FromMapPoint(mapPoint As IPoint, ByRef x As Integer, ByRef y As Integer)
    End Interface

    Public Interface IRubberBand
        Function TrackNew(screenDisplay As IScreenDisplay, symbol As ISymbol) As IGeometry
    End Interface

    Public Interface ISymbol : End Interface
    Public Interface IColor : End Interface

    Public Interface ILineSymbol : Inherits ISymbol
        Property Width As Double
        Property Color As IColor
    End Interface

    Public Interface ISimpleFillSymbol : Inherits ISymbol
        Property Color As IColor
        Property Outline As ILineSymbol
        Property Style As esriSimpleFillStyle
    End Interface

    Public Interface IEnumColors
        Function [Next]() As IColor
        Sub Reset()
    End Interface

    Public Interface IRandomColorRamp
        ReadOnly Property Colors As IEnumColors
        Sub CreateRamp(ByRef ok As Boolean)
        Property EndHue As Integer
        Property MaxSaturation As Integer
        Property MaxValue As Integer
        Property MinSaturation As Integer
        Property MinValue As Integer
        Property Seed As Integer
        Property Size As Integer
        Property StartHue As Integer
        Property UseSeed As Boolean
    End Interface

    ''' <summary>An RGB colour (what IColor objects carry here).</summary>
    Friend Class RgbColorData
        Implements IColor
        Public Value As Drawing.Color
        Public Sub New(c As Drawing.Color)
            Value = c
        End Sub
    End Class

    Friend Class LineSymbolData
        Implements ILineSymbol
        Public Property Width As Double = 1 Implements ILineSymbol.Width
        Public Property Color As IColor = New RgbColorData(Drawing.Color.Black) Implements ILineSymbol.Color
    End Class

    Public Class SimpleFillSymbol
        Implements ISimpleFillSymbol
        Public Property Color As IColor = New RgbColorData(Drawing.Color.LightGray) Implements ISimpleFillSymbol.Color
        Public Property Outline As ILineSymbol = New LineSymbolData Implements ISimpleFillSymbol.Outline
        Public Property Style As esriSimpleFillStyle Implements ISimpleFillSymbol.Style
    End Class

    Public Class SimpleFillSymbolClass : Inherits SimpleFillSymbol : End Class

    Friend Class ColorList
        Implements IEnumColors
        Public ReadOnly Items As New List(Of IColor)
        Private i As Integer

        Public Function [Next]() As IColor Implements IEnumColors.Next
            If i >= Items.Count Then Return Nothing
            i += 1
            Return Items(i - 1)
        End Function

        Public Sub Reset() Implements IEnumColors.Reset
            i = 0
        End Sub
    End Class

    ''' <summary>Size colours with hue, saturation and value drawn at random inside the given ranges (0-360, 0-100, 0-100).</summary>
    Public Class RandomColorRamp
        Implements IRandomColorRamp
        Private m_colors As New ColorList
        Public Property EndHue As Integer = 360 Implements IRandomColorRamp.EndHue
        Public Property MaxSaturation As Integer = 100 Implements IRandomColorRamp.MaxSaturation
        Public Property MaxValue As Integer = 100 Implements IRandomColorRamp.MaxValue
        Public Property MinSaturation As Integer Implements IRandomColorRamp.MinSaturation
        Public Property MinValue As Integer Implements IRandomColorRamp.MinValue
        Public Property Seed As Integer Implements IRandomColorRamp.Seed
        Public Property Size As Integer Implements IRandomColorRamp.Size
        Public Property StartHue As Integer Implements IRandomColorRamp.StartHue
        Public Property UseSeed As Boolean Implements IRandomColorRamp.UseSeed

        Public ReadOnly Property Colors As IEnumColors Implements IRandomColorRamp.Colors
            Get
                Return m_colors
            End Get
        End Property

        Public Sub CreateRamp(ByRef ok As Boolean) Implements IRandomColorRamp.CreateRamp
            Dim rnd = If(UseSeed, New Random(Seed), New Random())
            m_colors = New ColorList
            For k = 1 To Size
                Dim h = StartHue + rnd.NextDouble() * (EndHue - StartHue)
                Dim s = (MinSaturation + rnd.NextDouble() * (MaxSaturation - MinSaturation)) / 100
                Dim v = (MinValue + rnd.NextDouble() * (MaxValue - MinValue)) / 100
                m_colors.Items.Add(New RgbColorData(FromHsv(h, s, v)))
            Next
            ok = Size >= 0
        End Sub

        Private Shared Function FromHsv(h As Double, s As Double, v As Double) As Drawing.Color
            h = ((h Mod 360) + 360) Mod 360
            Dim c = v * s, x = c * (1 - Math.Abs((h / 60) Mod 2 - 1)), m = v - c
            Dim r, g, b As Double
            Select Case CInt(Math.Floor(h / 60))
                Case 0 : r = c : g = x
                Case 1 : r = x : g = c
                Case 2 : g = c : b = x
                Case 3 : g = x : b = c
                Case 4 : r = x : b = c
                Case Else : r = c : b = x
            End Select
            Return Drawing.Color.FromArgb(CInt((r + m) * 255), CInt((g + m) * 255), CInt((b + m) * 255))
        End Function
    End Class

    Public Class RandomColorRampClass : Inherits RandomColorRamp : End Class

    ''' <summary>The display of one map control: converts between map units and its pixels.</summary>
    Friend Class ScreenDisplayData
        Implements IScreenDisplay, IDisplayTransformation
        Public ReadOnly Control As AxMapControl

        Public Sub New(owner As AxMapControl)
            Control = owner
        End Sub

        Public ReadOnly Property DisplayTransformation As IDisplayTransformation Implements IScreenDisplay.DisplayTransformation
            Get
                Return Me
            End Get
        End Property

        Public Function ToMapPoint(x As Integer, y As Integer) As IPoint Implements IDisplayTransformation.ToMapPoint
            Dim m = Control.ScreenToMap(x, y)
            Dim p As New Point
            p.PutCoords(m.X, m.Y)
            Return p
        End Function

        Public Sub FromMapPoint(mapPoint As IPoint, ByRef x As Integer, ByRef y As Integer) Implements IDisplayTransformation.FromMapPoint
            Dim s = Control.MapToScreen(mapPoint.X, mapPoint.Y)
            x = CInt(Math.Round(s.X)) : y = CInt(Math.Round(s.Y))
        End Sub

        ''' <summary>esriTransformToMap: deviceRect (pixels) into rect; otherwise rect into deviceRect.</summary>
        Public Sub TransformRect(rect As IEnvelope, ByRef deviceRect As tagRECT, options As Integer) Implements IDisplayTransformation.TransformRect
            If (options And esriDisplayTransformationEnum.esriTransformToMap) <> 0 Then
                Dim a = Control.ScreenToMap(deviceRect.left, deviceRect.bottom), b = Control.ScreenToMap(deviceRect.right, deviceRect.top)
                CType(rect, Envelope).PutCoords(a.X, a.Y, b.X, b.Y)
            Else
                Dim a = Control.MapToScreen(rect.XMin, rect.YMax), b = Control.MapToScreen(rect.XMax, rect.YMin)
                deviceRect.left = CInt(a.X) : deviceRect.top = CInt(a.Y) : deviceRect.right = CInt(b.X) : deviceRect.bottom = CInt(b.Y)
            End If
        End Sub
    End Class

    ''' <summary>Drags a rectangle on the map control with the mouse button held down.</summary>
    Public Class RubberEnvelope
        Implements IRubberBand
        Public Function TrackNew(screenDisplay As IScreenDisplay, symbol As ISymbol) As IGeometry Implements IRubberBand.TrackNew
            Return CType(screenDisplay, ScreenDisplayData).Control.TrackRectangle()
        End Function
    End Class

    Public Class RubberEnvelopeClass : Inherits RubberEnvelope : End Class
End Namespace
