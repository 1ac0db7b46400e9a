' Stand-in for ArcGIS Engine's GPS support in ESRI.ArcGIS.Carto (RealTimeFeedManager, the GPS feed
' and its serial connection). A device stand-in: Start opens the serial port "COM<CommPort>" (with
' the connection's baud rate, data bits, stop bits and parity) and reads NMEA 0183 sentences from it;
' $--GGA and $--RMC fixes set CurrentPosition (degrees) and, when a map is given, the position is
' shown on that map control (panned to with AutoPan). For tries without a receiver the environment
' variable MIVERA_GPS_PORT names another port (e.g. /dev/ttyUSB0) or a plain text file of NMEA
' sentences, which is then read line by line. Written from MiveRa's calls only.
Imports System.Globalization
Imports System.IO
Imports System.IO.Ports
Imports ESRI.ArcGIS.Controls

Namespace ESRI.ArcGIS.Carto

    Public Enum esriGpsParity
        esriGpsParityNone = 0
        esriGpsParityOdd = 1
        esriGpsParityEven = 2
    End Enum

    Public Enum esriGpsStopBits
        esriGpsStopBits1 = 1
        esriGpsStopBits2 = 2
    End Enum

    Public Structure esriGpsPositionInfo
        Public latitude As Double, longitude As Double
    End Structure

    Public Interface IGpsConnection
        Property CommPort As Integer
        Property BaudRate As Integer
        Property DataBits As Short
        Property StopBits As esriGpsStopBits
        Property Parity As esriGpsParity
    End Interface

    Public Interface IGpsFeed
        ReadOnly Property Connection As IGpsConnection
    End Interface

    Public Interface IRealTimeFeed
        ReadOnly Property CurrentPosition As esriGpsPositionInfo
        Sub Start()
        Sub [Stop]()
    End Interface

    Public Interface IRealTimeFeedManager
        ReadOnly Property GpsFeed As IGpsFeed
        Property Map As IMap
        Property RealTimeFeed As IRealTimeFeed
    End Interface

    Public Interface IGpsDisplayProperties
        Property AutoPan As Boolean
    End Interface

    Friend Class GpsConnectionData
        Implements IGpsConnection
        Public Property CommPort As Integer = 1 Implements IGpsConnection.CommPort
        Public Property BaudRate As Integer = 4800 Implements IGpsConnection.BaudRate
        Public Property DataBits As Short = 8 Implements IGpsConnection.DataBits
        Public Property StopBits As esriGpsStopBits = esriGpsStopBits.esriGpsStopBits1 Implements IGpsConnection.StopBits
        Public Property Parity As esriGpsParity = esriGpsParity.esriGpsParityNone Implements IGpsConnection.Parity
    End Class

    ''' <summary>The feed: reads sentences on a background thread while started.</summary>
    Friend Class GpsFeedData
        Implements IGpsFeed, IRealTimeFeed
        Public ReadOnly Conn As New GpsConnectionData
        Public Manager As RealTimeFeedManager
        Private m_pos As esriGpsPositionInfo
        Private m_port As SerialPort
        Private m_file As StreamReader
        Private m_thread As Threading.Thread
        Private m_running As Boolean

        Public ReadOnly Property Connection As IGpsConnection Implements IGpsFeed.Connection
            Get
                Return Conn
            End Get
        End Property

        Public ReadOnly Property CurrentPosition As esriGpsPositionInfo Implements IRealTimeFeed.CurrentPosition
            Get
                SyncLock Me
                    Return m_pos
                End SyncLock
            End Get
        End Property

        ''' <summary>Opens the port (or file); throws when it can't be opened.</summary>
        Public Sub Start() Implements IRealTimeFeed.Start
            [Stop]()
            Dim name = Environment.GetEnvironmentVariable("MIVERA_GPS_PORT")
            If String.IsNullOrEmpty(name) Then name = "COM" & Conn.CommPort
            If File.Exists(name) AndAlso Not name.StartsWith("/dev/") Then
                m_file = New StreamReader(name)
            Else
                m_port = New SerialPort(name, Conn.BaudRate, CType(CInt(Conn.Parity), Parity), Conn.DataBits, If(Conn.StopBits = esriGpsStopBits.esriGpsStopBits2, Ports.StopBits.Two, Ports.StopBits.One))
                m_port.NewLine = vbLf
                m_port.ReadTimeout = 500
                m_port.Open()
            End If
            m_running = True
            m_thread = New Threading.Thread(AddressOf ReadLoop) With {.IsBackground = True}
            m_thread.Start()
        End Sub

        Public Sub [Stop]() Implements IRealTimeFeed.Stop
            m_running = False
            If m_thread IsNot Nothing AndAlso m_thread IsNot Threading.Thread.CurrentThread Then m_thread.Join(1000)
            m_thread = Nothing
            If m_port IsNot Nothing Then m_port.Close() : m_port = Nothing
            If m_file IsNot Nothing Then m_file.Close() : m_file = Nothing
        End Sub

        Private Sub ReadLoop()
            Do While m_running
                Dim line As String = Nothing
                Try
                    If m_file IsNot Nothing Then
                        line = m_file.ReadLine()
                        If line Is Nothing Then Exit Do
                        Threading.Thread.Sleep(50)
                    Else
                        line = m_port.ReadLine()
                    End If
                Catch ex As TimeoutException
                    Continue Do
                Catch ex As Exception
                    Exit Do
                End Try
                Dim lat, lon As Double
                If ParseNmea(line, lat, lon) Then
                    SyncLock Me
                        m_pos.latitude = lat
                        m_pos.longitude = lon
                    End SyncLock
                    If Manager IsNot Nothing Then Manager.Show(lat, lon)
                End If
            Loop
        End Sub

        ''' <summary>A valid $--GGA (fix quality above 0) or $--RMC (status A) sentence gives latitude and longitude in degrees.</summary>
        Friend Shared Function ParseNmea(line As String, ByRef lat As Double, ByRef lon As Double) As Boolean
            If line Is Nothing Then Return False
            line = line.Trim()
            If Not line.StartsWith("$") OrElse line.Length < 7 Then Return False
            Dim star = line.IndexOf("*"c)
            If star > 0 Then
                Dim sum = 0
                For Each ch In line.Substring(1, star - 1)
                    sum = sum Xor AscW(ch)
                Next
                Dim given As Integer
                If Not Integer.TryParse(line.Substring(star + 1), NumberStyles.HexNumber, CultureInfo.InvariantCulture, given) OrElse given <> sum Then Return False
                line = line.Substring(0, star)
            End If
            Dim f = line.Split(","c)
            Dim kind = f(0).Substring(3)
            Dim i As Integer
            If kind = "GGA" AndAlso f.Length > 6 Then
                If Val(f(6)) <= 0 Then Return False
                i = 2
            ElseIf kind = "RMC" AndAlso f.Length > 6 Then
                If f(2) <> "A" Then Return False
                i = 3
            Else
                Return False
            End If
            If f(i) = "" OrElse f(i + 2) = "" Then Return False
            lat = Degrees(f(i), 2) * If(f(i + 1) = "S", -1, 1)
            lon = Degrees(f(i + 2), 3) * If(f(i + 3) = "W", -1, 1)
            Return True
        End Function

        ''' <summary>ddmm.mmmm (dddmm.mmmm) to degrees.</summary>
        Private Shared Function Degrees(s As String, degDigits As Integer) As Double
            Return Double.Parse(s.Substring(0, degDigits), CultureInfo.InvariantCulture) + Double.Parse(s.Substring(degDigits), CultureInfo.InvariantCulture) / 60
        End Function
    End Class

    ''' <summary>Joins the GPS feed to a map: the current position is drawn on the map's control.</summary>
    Public Class RealTimeFeedManager
        Implements IRealTimeFeedManager, IGpsDisplayProperties
        Private ReadOnly m_gps As New GpsFeedData
        Private m_feed As IRealTimeFeed

        Public Sub New()
            m_gps.Manager = Me
            m_feed = m_gps
        End Sub

        Public ReadOnly Property GpsFeed As IGpsFeed Implements IRealTimeFeedManager.GpsFeed
            Get
                Return m_gps
            End Get
        End Property

        Public Property Map As IMap Implements IRealTimeFeedManager.Map

        Public Property RealTimeFeed As IRealTimeFeed Implements IRealTimeFeedManager.RealTimeFeed
            Get
                Return m_feed
            End Get
            Set(v As IRealTimeFeed)
                m_feed = v
            End Set
        End Property

        Public Property AutoPan As Boolean Implements IGpsDisplayProperties.AutoPan

        Friend Sub Show(lat As Double, lon As Double)
            Dim m = TryCast(Map, MapData)
            If m Is Nothing OrElse m.Control.IsDisposed OrElse Not m.Control.IsHandleCreated Then Return
            Dim pan = AutoPan
            m.Control.BeginInvoke(New Action(Sub() m.Control.ShowGpsPosition(lon, lat, pan)))
        End Sub
    End Class

    Public Class RealTimeFeedManagerClass : Inherits RealTimeFeedManager : End Class
End Namespace
