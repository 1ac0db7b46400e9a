Imports System.Globalization
Namespace GPS
    Public Enum CoordinateType
        Latitude
        Longitude
    End Enum

    Public Enum UTMLat
        North
        South
    End Enum

    ''' <summary>
    ''' One latitude or longitude in decimal degrees, read from text: "35.6892", "-51.389",
    ''' "35 41 21.1", "35°41'21.1"" N" or "51:23:20 E". S and W (or a minus sign) give a
    ''' negative value. The decimal separator is the point or the current culture's.
    ''' </summary>
    Public Class Coordinate
        Private _Type As CoordinateType
        Private _Degrees As Double

        Public Sub New(ByVal Text As String, ByVal Type As CoordinateType)
            _Type = Type
            Dim s As String = If(Text Is Nothing, "", Text).Trim.ToUpperInvariant
            ' Text made by ToString under a culture whose decimal separator is not the point.
            Dim sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            If sep <> "." Then s = s.Replace(sep, ".")
            Dim sign As Double = 1
            If s.EndsWith("S") Or s.EndsWith("W") Or s.StartsWith("S") Or s.StartsWith("W") Then sign = -1
            s = s.Trim("N"c, "S"c, "E"c, "W"c, " "c)
            If s.StartsWith("-") Then
                sign = -sign
                s = s.Substring(1)
            End If
            Dim parts() As String = s.Split(New Char() {" "c, ":"c, "°"c, "'"c, """"c, ChrW(&H2019), ChrW(&H201D)}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length < 1 Or parts.Length > 3 Then Throw New FormatException("مختصات وارد شده معتبر نیست : " & Text)
            Dim value As Double = 0
            Dim divisor As Double = 1
            For Each p As String In parts
                value += Double.Parse(p, NumberStyles.Float, CultureInfo.InvariantCulture) / divisor
                divisor *= 60
            Next
            _Degrees = sign * value
            Dim limit As Double = If(Type = CoordinateType.Latitude, 90, 180)
            If Math.Abs(_Degrees) > limit Then Throw New ArgumentOutOfRangeException("Text", Text, "مختصات خارج از محدوده است")
        End Sub

        Public ReadOnly Property Type() As CoordinateType
            Get
                Return _Type
            End Get
        End Property

        Public ReadOnly Property Degrees() As Double
            Get
                Return _Degrees
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Latitude and longitude (WGS84) to UTM: transverse Mercator on the WGS84 ellipsoid with
    ''' scale 0.9996, false easting 500000 m and false northing 10000000 m south of the equator.
    ''' The zone is the 6-degree band of the longitude, with the Norway and Svalbard exceptions.
    ''' </summary>
    Public Class UTM
        Private Const Radius_a As Double = 6378137.0
        Private Const Flattening As Double = 1 / 298.257223563
        Private Const k0 As Double = 0.9996

        Private _Easting As Double
        Private _Northing As Double
        Private _Zone As Integer
        Private _Hemisphere As UTMLat

        Public Sub New(ByVal Latitude As Coordinate, ByVal Longitude As Coordinate)
            Dim lat As Double = Latitude.Degrees
            Dim lon As Double = Longitude.Degrees
            If lat < -80 Or lat > 84 Then Throw New ArgumentOutOfRangeException("Latitude", lat, "UTM فقط بین عرض -80 و 84 درجه است")

            _Zone = CInt(Math.Floor((lon + 180) / 6)) + 1
            If _Zone > 60 Then _Zone = 60
            If lat >= 56 And lat < 64 And lon >= 3 And lon < 12 Then _Zone = 32
            If lat >= 72 And lat < 84 Then
                If lon >= 0 And lon < 9 Then
                    _Zone = 31
                ElseIf lon >= 9 And lon < 21 Then
                    _Zone = 33
                ElseIf lon >= 21 And lon < 33 Then
                    _Zone = 35
                ElseIf lon >= 33 And lon < 42 Then
                    _Zone = 37
                End If
            End If
            _Hemisphere = If(lat < 0, UTMLat.South, UTMLat.North)

            Dim e2 As Double = Flattening * (2 - Flattening)
            Dim e4 As Double = e2 * e2
            Dim e6 As Double = e4 * e2
            Dim ep2 As Double = e2 / (1 - e2)
            Dim phi As Double = lat * Math.PI / 180
            Dim lon0 As Double = ((_Zone - 1) * 6 - 180 + 3) * Math.PI / 180

            Dim N As Double = Radius_a / Math.Sqrt(1 - e2 * Math.Sin(phi) ^ 2)
            Dim T As Double = Math.Tan(phi) ^ 2
            Dim C As Double = ep2 * Math.Cos(phi) ^ 2
            Dim A As Double = Math.Cos(phi) * (lon * Math.PI / 180 - lon0)
            Dim M As Double = Radius_a * ((1 - e2 / 4 - 3 * e4 / 64 - 5 * e6 / 256) * phi _
                                   - (3 * e2 / 8 + 3 * e4 / 32 + 45 * e6 / 1024) * Math.Sin(2 * phi) _
                                   + (15 * e4 / 256 + 45 * e6 / 1024) * Math.Sin(4 * phi) _
                                   - (35 * e6 / 3072) * Math.Sin(6 * phi))

            _Easting = k0 * N * (A + (1 - T + C) * A ^ 3 / 6 + (5 - 18 * T + T * T + 72 * C - 58 * ep2) * A ^ 5 / 120) + 500000.0
            _Northing = k0 * (M + N * Math.Tan(phi) * (A * A / 2 + (5 - T + 9 * C + 4 * C * C) * A ^ 4 / 24 _
                                                       + (61 - 58 * T + T * T + 600 * C - 330 * ep2) * A ^ 6 / 720))
            If _Hemisphere = UTMLat.South Then _Northing += 10000000.0
        End Sub

        Public ReadOnly Property Easting() As Double
            Get
                Return _Easting
            End Get
        End Property

        Public ReadOnly Property Northing() As Double
            Get
                Return _Northing
            End Get
        End Property

        Public ReadOnly Property Zone() As Integer
            Get
                Return _Zone
            End Get
        End Property

        Public ReadOnly Property UTMLatitudeHemisphere() As UTMLat
            Get
                Return _Hemisphere
            End Get
        End Property
    End Class
End Namespace
