' Stand-in for ArcGIS Engine's ESRI.ArcGIS.Geometry (ArcObjects): points, polygons, lines, envelopes,
' a point buffer and the intersection tests the map searches need. Written from MiveRa's calls only.
Namespace ESRI.ArcGIS.Geometry

    Public Interface ISpatialReference : End Interface
    Public Interface IGeographicCoordinateSystem : Inherits ISpatialReference : End Interface
    Public Interface IProjectedCoordinateSystem : Inherits ISpatialReference : End Interface

    Public Interface IGeometry
        ReadOnly Property IsEmpty As Boolean
        Sub Project(newReferenceSystem As ISpatialReference)
        Property SpatialReference As ISpatialReference
    End Interface

    Public Interface IPoint : Inherits IGeometry
        Sub PutCoords(x As Double, y As Double)
        Property X As Double
        Property Y As Double
    End Interface

    Public Interface IPolygon : Inherits IGeometry : End Interface
    Public Interface IPolyline : Inherits IGeometry : End Interface

    Public Interface IEnvelope : Inherits IGeometry
        Sub CenterAt(p As IPoint)
        Property Width As Double
        Property Height As Double
        Property XMin As Double
        Property YMin As Double
        Property XMax As Double
        Property YMax As Double
    End Interface

    Public Interface IArea
        ReadOnly Property Area As Double
    End Interface

    Public Interface ITopologicalOperator
        Function Buffer(distance As Double) As IGeometry
    End Interface

    Public Interface ISpatialReferenceFactory2
        Function CreateGeographicCoordinateSystem(gcsType As Integer) As IGeographicCoordinateSystem
        Function CreateProjectedCoordinateSystem(pcsType As Integer) As IProjectedCoordinateSystem
    End Interface

    ''' <summary>Base of the stand-in geometries: vertices in map units and a spatial reference.</summary>
    Public MustInherit Class GeometryBase
        Implements IGeometry
        Friend Pts As New List(Of PointF2)
        Private m_sr As ISpatialReference

        Public Overridable ReadOnly Property IsEmpty As Boolean Implements IGeometry.IsEmpty
            Get
                Return Pts.Count = 0
            End Get
        End Property

        Public Property SpatialReference As ISpatialReference Implements IGeometry.SpatialReference
            Get
                Return m_sr
            End Get
            Set(v As ISpatialReference)
                m_sr = v
            End Set
        End Property

        ''' <summary>Geographic (degrees) to a UTM projected system and back; anything else only takes the reference.</summary>
        Public Sub Project(newReferenceSystem As ISpatialReference) Implements IGeometry.Project
            Dim fromGcs = TypeOf m_sr Is IGeographicCoordinateSystem
            Dim toPcs = TryCast(newReferenceSystem, CoordinateSystem)
            If fromGcs AndAlso toPcs IsNot Nothing AndAlso toPcs.UtmZone <> 0 Then
                For i = 0 To Pts.Count - 1
                    Pts(i) = GeoMath.LonLatToUtm(Pts(i).X, Pts(i).Y, toPcs.UtmZone, toPcs.North)
                Next
            ElseIf TypeOf m_sr Is CoordinateSystem AndAlso CType(m_sr, CoordinateSystem).UtmZone <> 0 AndAlso TypeOf newReferenceSystem Is IGeographicCoordinateSystem Then
                Dim c = CType(m_sr, CoordinateSystem)
                For i = 0 To Pts.Count - 1
                    Pts(i) = GeoMath.UtmToLonLat(Pts(i).X, Pts(i).Y, c.UtmZone, c.North)
                Next
            End If
            m_sr = newReferenceSystem
        End Sub

        Friend Function Bounds() As EnvelopeClass
            Dim e As New EnvelopeClass
            If Pts.Count = 0 Then Return e
            e.PutCoords(Pts.Min(Function(p) p.X), Pts.Min(Function(p) p.Y), Pts.Max(Function(p) p.X), Pts.Max(Function(p) p.Y))
            Return e
        End Function
    End Class

    ''' <summary>A vertex (double precision).</summary>
    Friend Structure PointF2
        Public X As Double, Y As Double
        Public Sub New(x As Double, y As Double)
            Me.X = x : Me.Y = y
        End Sub
    End Structure

    Public Class Point
        Inherits GeometryBase
        Implements IPoint, ITopologicalOperator

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property IsEmpty As Boolean
            Get
                Return Double.IsNaN(X)
            End Get
        End Property

        Public Sub PutCoords(x As Double, y As Double) Implements IPoint.PutCoords
            Pts.Clear()
            Pts.Add(New PointF2(x, y))
        End Sub

        Public Property X As Double Implements IPoint.X
            Get
                Return If(Pts.Count = 0, Double.NaN, Pts(0).X)
            End Get
            Set(v As Double)
                PutCoords(v, If(Pts.Count = 0, 0, Pts(0).Y))
            End Set
        End Property

        Public Property Y As Double Implements IPoint.Y
            Get
                Return If(Pts.Count = 0, Double.NaN, Pts(0).Y)
            End Get
            Set(v As Double)
                PutCoords(If(Pts.Count = 0, 0, Pts(0).X), v)
            End Set
        End Property

        ''' <summary>A circle of the given radius round the point, as a 36-sided polygon.</summary>
        Public Function Buffer(distance As Double) As IGeometry Implements ITopologicalOperator.Buffer
            Dim pg As New Polygon
            For i = 0 To 35
                Dim a = i * Math.PI / 18
                pg.Pts.Add(New PointF2(X + distance * Math.Cos(a), Y + distance * Math.Sin(a)))
            Next
            pg.SpatialReference = SpatialReference
            Return pg
        End Function
    End Class

    Public Class PointClass : Inherits Point : End Class

    ''' <summary>A closed ring (the last vertex joins the first).</summary>
    Public Class Polygon
        Inherits GeometryBase
        Implements IPolygon, IArea

        Public ReadOnly Property Area As Double Implements IArea.Area
            Get
                Dim s As Double = 0
                For i = 0 To Pts.Count - 1
                    Dim a = Pts(i), b = Pts((i + 1) Mod Pts.Count)
                    s += a.X * b.Y - b.X * a.Y
                Next
                Return Math.Abs(s) / 2
            End Get
        End Property
    End Class

    Public Class Polyline
        Inherits GeometryBase
        Implements IPolyline
    End Class

    Public Class Envelope
        Inherits GeometryBase
        Implements IEnvelope, IArea
        Private x1 As Double = Double.NaN, y1 As Double, x2 As Double, y2 As Double

        Public Overrides ReadOnly Property IsEmpty As Boolean
            Get
                Return Double.IsNaN(x1)
            End Get
        End Property

        Public Sub PutCoords(xmin As Double, ymin As Double, xmax As Double, ymax As Double)
            x1 = Math.Min(xmin, xmax) : x2 = Math.Max(xmin, xmax)
            y1 = Math.Min(ymin, ymax) : y2 = Math.Max(ymin, ymax)
            Pts.Clear()
            Pts.AddRange({New PointF2(x1, y1), New PointF2(x2, y1), New PointF2(x2, y2), New PointF2(x1, y2)})
        End Sub

        Public Property XMin As Double Implements IEnvelope.XMin
            Get
                Return x1
            End Get
            Set(v As Double)
                PutCoords(v, y1, x2, y2)
            End Set
        End Property
        Public Property YMin As Double Implements IEnvelope.YMin
            Get
                Return y1
            End Get
            Set(v As Double)
                PutCoords(x1, v, x2, y2)
            End Set
        End Property
        Public Property XMax As Double Implements IEnvelope.XMax
            Get
                Return x2
            End Get
            Set(v As Double)
                PutCoords(x1, y1, v, y2)
            End Set
        End Property
        Public Property YMax As Double Implements IEnvelope.YMax
            Get
                Return y2
            End Get
            Set(v As Double)
                PutCoords(x1, y1, x2, v)
            End Set
        End Property

        ''' <summary>Width kept about the centre, as the host does.</summary>
        Public Property Width As Double Implements IEnvelope.Width
            Get
                Return If(IsEmpty, 0, x2 - x1)
            End Get
            Set(v As Double)
                Dim c = (x1 + x2) / 2
                PutCoords(c - v / 2, y1, c + v / 2, y2)
            End Set
        End Property

        Public Property Height As Double Implements IEnvelope.Height
            Get
                Return If(IsEmpty, 0, y2 - y1)
            End Get
            Set(v As Double)
                Dim c = (y1 + y2) / 2
                PutCoords(x1, c - v / 2, x2, c + v / 2)
            End Set
        End Property

        Public Sub CenterAt(p As IPoint) Implements IEnvelope.CenterAt
            Dim w = Width, h = Height
            PutCoords(p.X - w / 2, p.Y - h / 2, p.X + w / 2, p.Y + h / 2)
        End Sub

        Public ReadOnly Property Area As Double Implements IArea.Area
            Get
                Return Width * Height
            End Get
        End Property

        Friend Function Copy() As EnvelopeClass
            Dim e As New EnvelopeClass
            If Not IsEmpty Then e.PutCoords(x1, y1, x2, y2)
            e.SpatialReference = SpatialReference
            Return e
        End Function

        Friend Sub Union(o As Envelope)
            If o Is Nothing OrElse o.IsEmpty Then Return
            If IsEmpty Then PutCoords(o.x1, o.y1, o.x2, o.y2) Else PutCoords(Math.Min(x1, o.x1), Math.Min(y1, o.y1), Math.Max(x2, o.x2), Math.Max(y2, o.y2))
        End Sub
    End Class

    Public Class EnvelopeClass : Inherits Envelope : End Class

    ''' <summary>A coordinate system made by its EPSG-style code (geographic, or UTM for 269xx/326xx/327xx).</summary>
    Friend Class CoordinateSystem
        Implements IProjectedCoordinateSystem
        Public Code As Integer, UtmZone As Integer, North As Boolean = True
    End Class

    Friend Class GeographicSystem
        Implements IGeographicCoordinateSystem
        Public Code As Integer
    End Class

    Public Class SpatialReferenceEnvironment
        Implements ISpatialReferenceFactory2

        Public Function CreateGeographicCoordinateSystem(gcsType As Integer) As IGeographicCoordinateSystem Implements ISpatialReferenceFactory2.CreateGeographicCoordinateSystem
            Return New GeographicSystem With {.Code = gcsType}
        End Function

        Public Function CreateProjectedCoordinateSystem(pcsType As Integer) As IProjectedCoordinateSystem Implements ISpatialReferenceFactory2.CreateProjectedCoordinateSystem
            Dim c As New CoordinateSystem With {.Code = pcsType}
            Dim z = pcsType Mod 100
            If (pcsType \ 100 = 269 OrElse pcsType \ 100 = 326 OrElse pcsType \ 100 = 267) AndAlso z >= 1 AndAlso z <= 60 Then c.UtmZone = z
            If pcsType \ 100 = 327 AndAlso z >= 1 AndAlso z <= 60 Then c.UtmZone = z : c.North = False
            Return c
        End Function
    End Class

    Public Class SpatialReferenceEnvironmentClass : Inherits SpatialReferenceEnvironment : End Class

    ''' <summary>Plane geometry for the searches, and the UTM formulas.</summary>
    Friend Module GeoMath
        Function PointInRing(p As PointF2, ring As List(Of PointF2)) As Boolean
            Dim inside = False
            Dim j = ring.Count - 1
            For i = 0 To ring.Count - 1
                Dim a = ring(i), b = ring(j)
                If (a.Y > p.Y) <> (b.Y > p.Y) AndAlso p.X < (b.X - a.X) * (p.Y - a.Y) / (b.Y - a.Y) + a.X Then inside = Not inside
                j = i
            Next
            Return inside
        End Function

        Function SegmentsCross(a As PointF2, b As PointF2, c As PointF2, d As PointF2) As Boolean
            Dim d1 = Cross(c, d, a), d2 = Cross(c, d, b), d3 = Cross(a, b, c), d4 = Cross(a, b, d)
            If ((d1 > 0 AndAlso d2 < 0) OrElse (d1 < 0 AndAlso d2 > 0)) AndAlso ((d3 > 0 AndAlso d4 < 0) OrElse (d3 < 0 AndAlso d4 > 0)) Then Return True
            Return (d1 = 0 AndAlso OnSeg(c, d, a)) OrElse (d2 = 0 AndAlso OnSeg(c, d, b)) OrElse (d3 = 0 AndAlso OnSeg(a, b, c)) OrElse (d4 = 0 AndAlso OnSeg(a, b, d))
        End Function

        Private Function Cross(a As PointF2, b As PointF2, c As PointF2) As Double
            Return (b.X - a.X) * (c.Y - a.Y) - (b.Y - a.Y) * (c.X - a.X)
        End Function

        Private Function OnSeg(a As PointF2, b As PointF2, p As PointF2) As Boolean
            Return Math.Min(a.X, b.X) <= p.X AndAlso p.X <= Math.Max(a.X, b.X) AndAlso Math.Min(a.Y, b.Y) <= p.Y AndAlso p.Y <= Math.Max(a.Y, b.Y)
        End Function

        ''' <summary>The query shape as an area (ring), or Nothing for a point query.</summary>
        Private Function AreaRing(g As GeometryBase) As List(Of PointF2)
            If TypeOf g Is Polygon OrElse TypeOf g Is Envelope Then Return g.Pts
            Return Nothing
        End Function

        ''' <summary>esriSpatialRelIntersects: does the feature shape touch the query shape?</summary>
        Function Intersects(query As IGeometry, shape As IGeometry) As Boolean
            Dim q = TryCast(query, GeometryBase), s = TryCast(shape, GeometryBase)
            If q Is Nothing OrElse s Is Nothing OrElse q.Pts.Count = 0 OrElse s.Pts.Count = 0 Then Return False
            Dim ring = AreaRing(q)
            If ring Is Nothing Then
                ring = AreaRing(s)
                If ring Is Nothing Then
                    ' point or line against a point: on the line or the same point
                    Return s.Pts.Any(Function(p) Math.Abs(p.X - q.Pts(0).X) < 0.000000001 AndAlso Math.Abs(p.Y - q.Pts(0).Y) < 0.000000001)
                End If
                Dim t = q : q = s : s = t
            End If
            If s.Pts.Any(Function(p) PointInRing(p, ring)) Then Return True
            If TypeOf s Is Polygon AndAlso ring.Any(Function(p) PointInRing(p, s.Pts)) Then Return True
            Dim sClosed = TypeOf s Is Polygon OrElse TypeOf s Is Envelope
            Dim sn = If(sClosed, s.Pts.Count, s.Pts.Count - 1)
            For i = 0 To sn - 1
                Dim a = s.Pts(i), b = s.Pts((i + 1) Mod s.Pts.Count)
                For j = 0 To ring.Count - 1
                    If SegmentsCross(a, b, ring(j), ring((j + 1) Mod ring.Count)) Then Return True
                Next
            Next
            Return False
        End Function

        ''' <summary>esriSpatialRelContains: every vertex of the feature inside the query area.</summary>
        Function Contains(query As IGeometry, shape As IGeometry) As Boolean
            Dim q = TryCast(query, GeometryBase), s = TryCast(shape, GeometryBase)
            If q Is Nothing OrElse s Is Nothing OrElse s.Pts.Count = 0 Then Return False
            Dim ring = AreaRing(q)
            If ring Is Nothing Then Return False
            Return s.Pts.All(Function(p) PointInRing(p, ring))
        End Function

        ' Transverse Mercator on the GRS80/WGS84 ellipsoid (UTM: k0 0.9996, false easting 500 km).
        Private Const A As Double = 6378137.0, F As Double = 1 / 298.257222101, K0 As Double = 0.9996

        Function LonLatToUtm(lon As Double, lat As Double, zone As Integer, north As Boolean) As PointF2
            Dim e2 = F * (2 - F), ep2 = e2 / (1 - e2)
            Dim phi = lat * Math.PI / 180, lam0 = ((zone - 1) * 6 - 180 + 3) * Math.PI / 180
            Dim n = A / Math.Sqrt(1 - e2 * Math.Sin(phi) ^ 2), t = Math.Tan(phi) ^ 2, c = ep2 * Math.Cos(phi) ^ 2
            Dim aa = Math.Cos(phi) * (lon * Math.PI / 180 - lam0)
            Dim m = A * ((1 - e2 / 4 - 3 * e2 ^ 2 / 64 - 5 * e2 ^ 3 / 256) * phi - (3 * e2 / 8 + 3 * e2 ^ 2 / 32 + 45 * e2 ^ 3 / 1024) * Math.Sin(2 * phi) + (15 * e2 ^ 2 / 256 + 45 * e2 ^ 3 / 1024) * Math.Sin(4 * phi) - (35 * e2 ^ 3 / 3072) * Math.Sin(6 * phi))
            Dim x = K0 * n * (aa + (1 - t + c) * aa ^ 3 / 6 + (5 - 18 * t + t * t + 72 * c - 58 * ep2) * aa ^ 5 / 120) + 500000
            Dim y = K0 * (m + n * Math.Tan(phi) * (aa * aa / 2 + (5 - t + 9 * c + 4 * c * c) * aa ^ 4 / 24 + (61 - 58 * t + t * t + 600 * c - 330 * ep2) * aa ^ 6 / 720))
            If Not north Then y += 10000000
            Return New PointF2(x, y)
        End Function

        Function UtmToLonLat(x As Double, y As Double, zone As Integer, north As Boolean) As PointF2
            Dim e2 = F * (2 - F), ep2 = e2 / (1 - e2), e1 = (1 - Math.Sqrt(1 - e2)) / (1 + Math.Sqrt(1 - e2))
            If Not north Then y -= 10000000
            Dim mu = (y / K0) / (A * (1 - e2 / 4 - 3 * e2 ^ 2 / 64 - 5 * e2 ^ 3 / 256))
            Dim phi1 = mu + (3 * e1 / 2 - 27 * e1 ^ 3 / 32) * Math.Sin(2 * mu) + (21 * e1 ^ 2 / 16 - 55 * e1 ^ 4 / 32) * Math.Sin(4 * mu) + (151 * e1 ^ 3 / 96) * Math.Sin(6 * mu)
            Dim n1 = A / Math.Sqrt(1 - e2 * Math.Sin(phi1) ^ 2), t1 = Math.Tan(phi1) ^ 2, c1 = ep2 * Math.Cos(phi1) ^ 2
            Dim r1 = A * (1 - e2) / (1 - e2 * Math.Sin(phi1) ^ 2) ^ 1.5, d = (x - 500000) / (n1 * K0)
            Dim lat = phi1 - (n1 * Math.Tan(phi1) / r1) * (d * d / 2 - (5 + 3 * t1 + 10 * c1 - 4 * c1 * c1 - 9 * ep2) * d ^ 4 / 24 + (61 + 90 * t1 + 298 * c1 + 45 * t1 * t1 - 252 * ep2 - 3 * c1 * c1) * d ^ 6 / 720)
            Dim lon = (d - (1 + 2 * t1 + c1) * d ^ 3 / 6 + (5 - 2 * c1 + 28 * t1 - 3 * c1 * c1 + 8 * ep2 + 24 * t1 * t1) * d ^ 5 / 120) / Math.Cos(phi1)
            Return New PointF2(((zone - 1) * 6 - 180 + 3) + lon * 180 / Math.PI, lat * 180 / Math.PI)
        End Function
    End Module
End Namespace
