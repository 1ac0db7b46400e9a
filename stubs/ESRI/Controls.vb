' Stand-in for ArcGIS Engine's ESRI.ArcGIS.Controls (the MapControl, ToolbarControl and
' LicenseControl ActiveX controls and their .NET Ax wrappers, plus the toolbar menu, hook helper
' and zoom-to-selection command). Here they are plain Windows Forms controls, not ActiveX:
' AxMapControl loads the stand-in map document (MapDocument.vb), draws its layers and selection
' scaled to the extent, raises OnMouseDown/OnMouseMove with map coordinates and tracks polygons
' and rectangles drawn with the mouse. The toolbar and licence controls accept what the forms give
' them (toolbar items by ProgID) and show nothing of the host's. Written from MiveRa's calls only.
Imports System.ComponentModel
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.SystemUI

Namespace ESRI.ArcGIS.Controls

    Public Enum esriControlsMousePointer
        esriPointerDefault = 0
        esriPointerArrow = 1
        esriPointerCrosshair = 2
        esriPointerHourglass = 11
        esriPointerIdentify = 13
        esriPointerPan = 14
    End Enum

    Public Class IMapControlEvents2_OnMouseDownEvent
        Public button As Integer, shift As Integer, x As Integer, y As Integer, mapX As Double, mapY As Double
        Public Sub New(button As Integer, shift As Integer, x As Integer, y As Integer, mapX As Double, mapY As Double)
            Me.button = button : Me.shift = shift : Me.x = x : Me.y = y : Me.mapX = mapX : Me.mapY = mapY
        End Sub
    End Class

    Public Class IMapControlEvents2_OnMouseMoveEvent
        Public button As Integer, shift As Integer, x As Integer, y As Integer, mapX As Double, mapY As Double
        Public Sub New(button As Integer, shift As Integer, x As Integer, y As Integer, mapX As Double, mapY As Double)
            Me.button = button : Me.shift = shift : Me.x = x : Me.y = y : Me.mapX = mapX : Me.mapY = mapY
        End Sub
    End Class

    Public Delegate Sub IMapControlEvents2_Ax_OnMouseDownEventHandler(sender As Object, e As IMapControlEvents2_OnMouseDownEvent)
    Public Delegate Sub IMapControlEvents2_Ax_OnMouseMoveEventHandler(sender As Object, e As IMapControlEvents2_OnMouseMoveEvent)

    Public Interface IMapControl3
        Sub LoadMxFile(mxPath As String, Optional mapNameOrIndex As Object = Nothing, Optional password As Object = Nothing)
        ReadOnly Property DocumentFilename As String
        Property Extent As IEnvelope
        Property FullExtent As IEnvelope
        ReadOnly Property Map As IMap
        ReadOnly Property ActiveView As IActiveView
        ReadOnly Property LayerCount As Integer
    End Interface

    Public Interface ICommandPool
        ReadOnly Property Count As Integer
    End Interface

    Public Interface IToolbarControl
        Function AddItem(item As Object, Optional subType As Object = Nothing, Optional index As Object = -1, Optional beginGroup As Boolean = False, Optional groupSpacing As Integer = 0, Optional style As esriCommandStyles = esriCommandStyles.esriCommandStyleIconOnly) As Integer
    End Interface

    Public Interface IToolbarMenu
        Sub AddItem(item As Object, Optional subType As Object = Nothing, Optional index As Object = -1, Optional beginGroup As Boolean = False, Optional style As esriCommandStyles = esriCommandStyles.esriCommandStyleTextOnly)
        Property CommandPool As ICommandPool
        Sub SetHook(hook As Object)
        ReadOnly Property Count As Integer
    End Interface

    Public Interface IHookHelper
        Property Hook As Object
        ReadOnly Property ActiveView As IActiveView
        ReadOnly Property FocusMap As IMap
    End Interface

    ''' <summary>The map control: a document of layers drawn to scale, with selection and mouse tracking.</summary>
    Public Class AxMapControl
        Inherits Control
        Implements ISupportInitialize, IMapControl3

        Private m_map As MapData
        Private m_extent As New EnvelopeClass
        Private m_full As New EnvelopeClass
        Private m_doc As String = ""
        Private m_pointer As esriControlsMousePointer
        Friend ReadOnly Display As ScreenDisplayData
        ' mouse tracking (TrackPolygon / TrackRectangle)
        Private m_track As List(Of Drawing.Point)
        Private m_trackRect As Boolean
        Private m_trackDone As Boolean
        Private m_mouse As Drawing.Point
        ' GPS position in map units (shown as a marker once a feed has given one)
        Private m_gps As PointF2?

        Public Shadows Event OnMouseDown As IMapControlEvents2_Ax_OnMouseDownEventHandler
        Public Shadows Event OnMouseMove As IMapControlEvents2_Ax_OnMouseMoveEventHandler

        Public Sub New()
            m_map = New MapData(Me)
            Display = New ScreenDisplayData(Me)
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Drawing.Color.White
            AddHandler MyBase.MouseDown, AddressOf Me.HandleMouseDown
            AddHandler MyBase.MouseMove, AddressOf Me.HandleMouseMove
            AddHandler MyBase.MouseDoubleClick, Sub(s, e) If m_track IsNot Nothing Then m_trackDone = True
            AddHandler MyBase.MouseUp, Sub(s, e) If m_trackRect AndAlso m_track IsNot Nothing Then m_trackDone = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The designer's saved ActiveX state. Not used here; Nothing is accepted.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        ''' <summary>The underlying control object (this control, which is the IMapControl3).</summary>
        Public ReadOnly Property [Object] As Object
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Reads a stand-in map document (MapDocument.vb); the map name and password are not used.</summary>
        Public Sub LoadMxFile(mxPath As String, Optional mapNameOrIndex As Object = Nothing, Optional password As Object = Nothing) Implements IMapControl3.LoadMxFile
            Dim map As New MapData(Me)
            Dim full = MapDocument.Load(mxPath, map)
            m_map = map
            m_doc = mxPath
            m_full = full
            m_extent = full.Copy()
            m_gps = Nothing
            Invalidate()
        End Sub

        Public ReadOnly Property DocumentFilename As String Implements IMapControl3.DocumentFilename
            Get
                Return m_doc
            End Get
        End Property

        Public Property Map As IMap Implements IMapControl3.Map
            Get
                Return m_map
            End Get
            Set(v As IMap)
                m_map = CType(v, MapData)
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property ActiveView As IActiveView Implements IMapControl3.ActiveView
            Get
                Return m_map
            End Get
        End Property

        Public ReadOnly Property LayerCount As Integer Implements IMapControl3.LayerCount
            Get
                Return m_map.LayerCount
            End Get
        End Property

        Public Function Layer(index As Integer) As ILayer
            Return m_map.Layer(index)
        End Function

        Public Function get_Layer(index As Integer) As ILayer
            Return m_map.Layer(index)
        End Function

        ''' <summary>The extent shown: the one set, widened to the control's proportions.</summary>
        Public Property Extent As IEnvelope Implements IMapControl3.Extent
            Get
                Return VisibleExtent()
            End Get
            Set(v As IEnvelope)
                If v Is Nothing OrElse v.IsEmpty Then Return
                m_extent = CType(v, Envelope).Copy()
                Invalidate()
            End Set
        End Property

        Public Property FullExtent As IEnvelope Implements IMapControl3.FullExtent
            Get
                Return m_full.Copy()
            End Get
            Set(v As IEnvelope)
                m_full = CType(v, Envelope).Copy()
            End Set
        End Property

        Public Property MousePointer As esriControlsMousePointer
            Get
                Return m_pointer
            End Get
            Set(v As esriControlsMousePointer)
                m_pointer = v
                Select Case v
                    Case esriControlsMousePointer.esriPointerCrosshair : Cursor = Cursors.Cross
                    Case esriControlsMousePointer.esriPointerIdentify : Cursor = Cursors.Help
                    Case esriControlsMousePointer.esriPointerHourglass : Cursor = Cursors.WaitCursor
                    Case esriControlsMousePointer.esriPointerPan : Cursor = Cursors.SizeAll
                    Case Else : Cursor = Cursors.Default
                End Select
            End Set
        End Property

        ' ---- map <-> screen ----

        Private Function VisibleExtent() As EnvelopeClass
            Dim e = m_extent.Copy()
            If e.IsEmpty OrElse ClientSize.Width <= 0 OrElse ClientSize.Height <= 0 Then Return e
            Dim w = Math.Max(e.Width, 0.000001), h = Math.Max(e.Height, 0.000001)
            Dim scale = Math.Min(ClientSize.Width / w, ClientSize.Height / h)
            Dim cx = (e.XMin + e.XMax) / 2, cy = (e.YMin + e.YMax) / 2
            Dim vw = ClientSize.Width / scale, vh = ClientSize.Height / scale
            e.PutCoords(cx - vw / 2, cy - vh / 2, cx + vw / 2, cy + vh / 2)
            Return e
        End Function

        Friend Function ScreenToMap(x As Double, y As Double) As PointF2
            Dim e = VisibleExtent()
            If e.IsEmpty OrElse ClientSize.Width <= 0 Then Return New PointF2(x, -y)
            Dim s = ClientSize.Width / e.Width
            Return New PointF2(e.XMin + x / s, e.YMax - y / s)
        End Function

        Friend Function MapToScreen(x As Double, y As Double) As Drawing.PointF
            Dim e = VisibleExtent()
            If e.IsEmpty OrElse ClientSize.Width <= 0 OrElse e.Width <= 0 Then Return New Drawing.PointF(CSng(x), CSng(-y))
            Dim s = ClientSize.Width / e.Width
            Return New Drawing.PointF(CSng((x - e.XMin) * s), CSng((e.YMax - y) * s))
        End Function

        ' ---- drawing ----

        Protected Overrides Sub OnPaint(pe As PaintEventArgs)
            MyBase.OnPaint(pe)
            Dim g = pe.Graphics
            g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
            ' layer 0 is the top one, so draw from the last layer up
            For li = m_map.Layers.Count - 1 To 0 Step -1
                Dim l = m_map.Layers(li)
                Dim uvr = TryCast(l.Renderer, UniqueValueRenderer)
                Dim sel As New HashSet(Of Feature)(l.Selected.Items)
                For Each f In l.Cls.Features
                    Dim c = l.Color
                    If uvr IsNot Nothing Then
                        Dim rc = uvr.ColorOf(f)
                        If rc.HasValue Then c = rc.Value
                    End If
                    DrawFeature(g, f, c, sel.Contains(f))
                Next
            Next
            If m_gps.HasValue Then
                Dim p = MapToScreen(m_gps.Value.X, m_gps.Value.Y)
                g.FillEllipse(Drawing.Brushes.LimeGreen, p.X - 7, p.Y - 7, 14, 14)
                g.DrawEllipse(Drawing.Pens.DarkGreen, p.X - 7, p.Y - 7, 14, 14)
            End If
            If m_track IsNot Nothing AndAlso m_track.Count > 0 Then
                Using pen As New Drawing.Pen(Drawing.Color.Black, 1.5F) With {.DashStyle = Drawing.Drawing2D.DashStyle.Dash}
                    If m_trackRect Then
                        Dim a = m_track(0)
                        g.DrawRectangle(pen, Math.Min(a.X, m_mouse.X), Math.Min(a.Y, m_mouse.Y), Math.Abs(m_mouse.X - a.X), Math.Abs(m_mouse.Y - a.Y))
                    Else
                        Dim pts = m_track.Concat({m_mouse}).ToArray()
                        If pts.Length > 1 Then g.DrawPolygon(pen, pts)
                    End If
                End Using
            End If
        End Sub

        Private Sub DrawFeature(g As Drawing.Graphics, f As Feature, c As Drawing.Color, selected As Boolean)
            Dim sc = f.ShapeGeometry.Pts.Select(Function(p) MapToScreen(p.X, p.Y)).ToArray()
            If sc.Length = 0 Then Return
            Dim selColor = Drawing.Color.Cyan
            If TypeOf f.ShapeGeometry Is Point Then
                Dim r = If(selected, 6.0F, 4.0F)
                Using b As New Drawing.SolidBrush(c)
                    g.FillEllipse(b, sc(0).X - r, sc(0).Y - r, 2 * r, 2 * r)
                End Using
                Using pen As New Drawing.Pen(If(selected, selColor, Drawing.Color.Black), If(selected, 2.5F, 1.0F))
                    g.DrawEllipse(pen, sc(0).X - r, sc(0).Y - r, 2 * r, 2 * r)
                End Using
            ElseIf TypeOf f.ShapeGeometry Is Polygon Then
                Using b As New Drawing.SolidBrush(Drawing.Color.FromArgb(110, c))
                    If sc.Length > 2 Then g.FillPolygon(b, sc)
                End Using
                Using pen As New Drawing.Pen(If(selected, selColor, c), If(selected, 3.0F, 1.0F))
                    If sc.Length > 1 Then g.DrawPolygon(pen, sc)
                End Using
            Else
                If sc.Length < 2 Then Return
                If selected Then
                    Using pen As New Drawing.Pen(selColor, 6.0F)
                        g.DrawLines(pen, sc)
                    End Using
                End If
                Using pen As New Drawing.Pen(c, 2.0F)
                    g.DrawLines(pen, sc)
                End Using
            End If
        End Sub

        ' ---- mouse ----

        Private Shared Function ButtonCode(b As MouseButtons) As Integer
            Return If((b And MouseButtons.Left) <> 0, 1, 0) Or If((b And MouseButtons.Right) <> 0, 2, 0) Or If((b And MouseButtons.Middle) <> 0, 4, 0)
        End Function

        Private Shared Function ShiftCode() As Integer
            Dim k = Control.ModifierKeys
            Return If((k And Keys.Shift) <> 0, 1, 0) Or If((k And Keys.Control) <> 0, 2, 0) Or If((k And Keys.Alt) <> 0, 4, 0)
        End Function

        Private Sub HandleMouseDown(sender As Object, e As MouseEventArgs)
            m_mouse = e.Location
            If m_track IsNot Nothing Then
                If m_trackRect Then Return
                ' a double click (or the right button) ends the polygon; a click at the last vertex does too
                Dim last = m_track(m_track.Count - 1)
                If e.Clicks > 1 OrElse e.Button = MouseButtons.Right OrElse (m_track.Count > 1 AndAlso Math.Abs(last.X - e.X) <= 2 AndAlso Math.Abs(last.Y - e.Y) <= 2) Then
                    m_trackDone = True
                Else
                    m_track.Add(e.Location)
                End If
                Invalidate()
                Return
            End If
            Dim m = ScreenToMap(e.X, e.Y)
            RaiseEvent OnMouseDown(Me, New IMapControlEvents2_OnMouseDownEvent(ButtonCode(e.Button), ShiftCode(), e.X, e.Y, m.X, m.Y))
        End Sub

        Private Sub HandleMouseMove(sender As Object, e As MouseEventArgs)
            m_mouse = e.Location
            If m_track IsNot Nothing Then Invalidate() : Return
            Dim m = ScreenToMap(e.X, e.Y)
            RaiseEvent OnMouseMove(Me, New IMapControlEvents2_OnMouseMoveEvent(ButtonCode(e.Button), ShiftCode(), e.X, e.Y, m.X, m.Y))
        End Sub

        ''' <summary>Runs a modal mouse loop from the last mouse position (the press that called the tracking).</summary>
        Private Sub RunTracking(rect As Boolean)
            m_track = New List(Of Drawing.Point) From {m_mouse}
            m_trackRect = rect
            m_trackDone = False
            Invalidate()
            Do While Not m_trackDone AndAlso Not IsDisposed AndAlso Visible
                Application.DoEvents()
                If rect AndAlso Control.MouseButtons = MouseButtons.None AndAlso Not m_trackDone Then m_trackDone = True
                Threading.Thread.Sleep(10)
            Loop
        End Sub

        ''' <summary>Lets the user draw a polygon from the mouse position: each click adds a vertex, a double click ends it.</summary>
        Public Function TrackPolygon() As IGeometry
            Dim pg As New Polygon
            Try
                RunTracking(False)
                For Each p In m_track
                    pg.Pts.Add(ScreenToMap(p.X, p.Y))
                Next
            Finally
                m_track = Nothing
                Invalidate()
            End Try
            pg.SpatialReference = m_map.SpatialReference
            Return pg
        End Function

        ''' <summary>Lets the user drag a rectangle from the mouse position (button held down).</summary>
        Friend Function TrackRectangle() As IGeometry
            Dim env As New EnvelopeClass
            Try
                RunTracking(True)
                Dim a = ScreenToMap(m_track(0).X, m_track(0).Y), b = ScreenToMap(m_mouse.X, m_mouse.Y)
                env.PutCoords(a.X, a.Y, b.X, b.Y)
            Finally
                m_track = Nothing
                Invalidate()
            End Try
            env.SpatialReference = m_map.SpatialReference
            Return env
        End Function

        ''' <summary>Sets the extent to the selected features (a point alone keeps a twentieth of the full extent round it).</summary>
        Friend Sub ZoomToSelection()
            Dim env As New EnvelopeClass
            For Each l In m_map.Layers
                For Each f In l.Selected.Items
                    env.Union(f.ShapeGeometry.Bounds())
                Next
            Next
            If env.IsEmpty Then Return
            Dim minSize = Math.Max(m_full.Width, m_full.Height) / 20
            If minSize <= 0 Then minSize = 1
            Dim w = Math.Max(env.Width * 1.1, minSize), h = Math.Max(env.Height * 1.1, minSize)
            Dim cx = (env.XMin + env.XMax) / 2, cy = (env.YMin + env.YMax) / 2
            env.PutCoords(cx - w / 2, cy - h / 2, cx + w / 2, cy + h / 2)
            m_extent = env
            Invalidate()
        End Sub

        ''' <summary>Shows a GPS position (degrees), projected to the map's UTM zone when the document names one.</summary>
        Friend Sub ShowGpsPosition(lon As Double, lat As Double, autoPan As Boolean)
            Dim p = If(m_map.UtmZone <> 0, GeoMath.LonLatToUtm(lon, lat, m_map.UtmZone, m_map.UtmNorth), New PointF2(lon, lat))
            m_gps = p
            If autoPan AndAlso Not m_extent.IsEmpty Then
                Dim c As New Point
                c.PutCoords(p.X, p.Y)
                m_extent.CenterAt(c)
            End If
            Invalidate()
        End Sub
    End Class

    ''' <summary>The toolbar: keeps the items it is given by ProgID; the host's tools are not offered.</summary>
    Public Class AxToolbarControl
        Inherits Control
        Implements ISupportInitialize, IToolbarControl

        Private ReadOnly m_items As New List(Of String)
        Private ReadOnly m_pool As New CommandPoolData

        Public Sub New()
            BackColor = Drawing.SystemColors.Control
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        Public Function AddItem(item As Object, Optional subType As Object = Nothing, Optional index As Object = -1, Optional beginGroup As Boolean = False, Optional groupSpacing As Integer = 0, Optional style As esriCommandStyles = esriCommandStyles.esriCommandStyleIconOnly) As Integer Implements IToolbarControl.AddItem
            Dim at = If(index Is Nothing OrElse Not IsNumeric(index) OrElse CInt(index) < 0 OrElse CInt(index) > m_items.Count, m_items.Count, CInt(index))
            m_items.Insert(at, Convert.ToString(item))
            m_pool.Names.Add(Convert.ToString(item))
            Return at
        End Function

        Public Sub AddToolbarDef(toolbarDef As Object, Optional index As Object = -1, Optional beginGroup As Boolean = False, Optional groupSpacing As Integer = 0, Optional style As esriCommandStyles = esriCommandStyles.esriCommandStyleIconOnly)
            AddItem(toolbarDef, Nothing, index, beginGroup, groupSpacing, style)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_items.Count
            End Get
        End Property

        Public ReadOnly Property CommandPool As ICommandPool
            Get
                Return m_pool
            End Get
        End Property

        Public Property Buddy As Object

        Public Sub SetBuddyControl(pVal As Object)
            Buddy = pVal
        End Sub
    End Class

    ''' <summary>The ArcGIS Engine licence control: only sits on the form here.</summary>
    Public Class AxLicenseControl
        Inherits Control
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State
    End Class

    Friend Class CommandPoolData
        Implements ICommandPool
        Public ReadOnly Names As New List(Of String)
        Public ReadOnly Property Count As Integer Implements ICommandPool.Count
            Get
                Return Names.Count
            End Get
        End Property
    End Class

    ''' <summary>A popup menu of commands by ProgID; it is built and hooked but the host never shows it here.</summary>
    Public Class ToolbarMenu
        Implements IToolbarMenu
        Private ReadOnly m_items As New List(Of String)
        Private m_hook As Object

        Public Sub AddItem(item As Object, Optional subType As Object = Nothing, Optional index As Object = -1, Optional beginGroup As Boolean = False, Optional style As esriCommandStyles = esriCommandStyles.esriCommandStyleTextOnly) Implements IToolbarMenu.AddItem
            m_items.Add(Convert.ToString(item))
        End Sub

        Public Property CommandPool As ICommandPool Implements IToolbarMenu.CommandPool

        Public Sub SetHook(hook As Object) Implements IToolbarMenu.SetHook
            m_hook = hook
        End Sub

        Public ReadOnly Property Count As Integer Implements IToolbarMenu.Count
            Get
                Return m_items.Count
            End Get
        End Property
    End Class

    Public Class ToolbarMenuClass : Inherits ToolbarMenu : End Class

    ''' <summary>Zooms the hooked map control to its selected features.</summary>
    Public Class ControlsZoomToSelectedCommand
        Implements ICommand
        Private m_hook As Object

        Public Sub OnCreate(hook As Object) Implements ICommand.OnCreate
            m_hook = hook
        End Sub

        Public Sub OnClick() Implements ICommand.OnClick
            Dim ctl = TryCast(m_hook, AxMapControl)
            If ctl Is Nothing AndAlso TypeOf m_hook Is IHookHelper Then ctl = TryCast(CType(m_hook, IHookHelper).Hook, AxMapControl)
            If ctl IsNot Nothing Then ctl.ZoomToSelection()
        End Sub
    End Class

    Public Class ControlsZoomToSelectedCommandClass : Inherits ControlsZoomToSelectedCommand : End Class

    ''' <summary>Gives a command the map of the control it is hooked to (Hook).</summary>
    Public Class HookHelper
        Implements IHookHelper
        Public Property Hook As Object Implements IHookHelper.Hook

        Public ReadOnly Property ActiveView As IActiveView Implements IHookHelper.ActiveView
            Get
                Return If(TypeOf Hook Is AxMapControl, CType(Hook, AxMapControl).ActiveView, Nothing)
            End Get
        End Property

        Public ReadOnly Property FocusMap As IMap Implements IHookHelper.FocusMap
            Get
                Return If(TypeOf Hook Is AxMapControl, CType(Hook, AxMapControl).Map, Nothing)
            End Get
        End Property
    End Class

    Public Class HookHelperClass : Inherits HookHelper : End Class

    ''' <summary>Shared state of the host's commands; nothing of it is used by the forms.</summary>
    Public Class CommandsEnvironmentClass
    End Class
End Namespace
