' Stand-in for Telerik UI for WinForms: RadRibbonBar (tabs, groups, button elements, start menu),
' RadMenuItem, RadButtonElement, RadLabelElement and RadStatusStrip, drawn with plain WinForms controls.
Imports System.ComponentModel
Imports Telerik.WinControls

Namespace Telerik.WinControls.UI

    Public Class RadButtonItem
        Inherits RadItem
        Public Property Image As Image
        Public Property ImageAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property TextAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property TextImageRelation As TextImageRelation = TextImageRelation.Overlay
        Public Property AutoToolTip As Boolean
        Public Property FlipText As Boolean
        Public Property TextWrap As Boolean
        Public Property Bounds As Rectangle
        Public Property AutoEllipsis As Boolean
        Public Property TextOrientation As Orientation = Orientation.Horizontal
        Public Property AccessibleRole As AccessibleRole
    End Class

    Public Class RadButtonElement
        Inherits RadButtonItem
    End Class

    Public Class RadLabelElement
        Inherits RadButtonItem
    End Class

    Public Class RadMenuItem
        Inherits RadButtonItem
        Public ReadOnly Property Items As New RadItemCollection()
    End Class

    Public Class RadRibbonBarGroup
        Inherits RadButtonItem
        Public ReadOnly Property Items As New RadItemCollection()
    End Class

    Public Class RibbonTab
        Inherits RadButtonItem
        Public ReadOnly Property Items As New RadItemCollection()
        Public Property IsSelected As Boolean
    End Class

    ''' <summary>A ribbon: a start button with the start menu and one button per tab on a strip at the
    ''' top, and under it the selected tab's groups, each a row of buttons over its caption. A button's
    ''' click raises its RadButtonElement's Click; hidden or collapsed elements are left out.</summary>
    Public Class RadRibbonBar
        Inherits RadControl

        Private ReadOnly _tabs As New RadItemCollection()
        Private ReadOnly _startItems As New RadItemCollection()
        Private ReadOnly _strip As New FlowLayoutPanel()
        Private ReadOnly _body As New FlowLayoutPanel()
        Private ReadOnly _startButton As New Button()
        Private ReadOnly _startMenu As New ContextMenuStrip()
        Private ReadOnly _tip As New ToolTip()
        Private ReadOnly _watched As New List(Of RadElement)
        Private _selected As RibbonTab
        Private _initializing As Integer
        Private _startImage As Image

        Public Property EnableTabScrollingOnMouseWheel As Boolean
        Public Property StartMenuWidth As Integer = 150
        Public ReadOnly Property ExitButton As New RadButtonElement()
        Public ReadOnly Property OptionsButton As New RadButtonElement()

        Public Sub New()
            Dock = DockStyle.Top
            Height = 140
            _strip.Dock = DockStyle.Top
            _strip.Height = 28
            _strip.WrapContents = False
            _strip.Padding = New Padding(2)
            _body.Dock = DockStyle.Fill
            _body.WrapContents = True
            _body.BackColor = SystemColors.ControlLightLight
            _startButton.Size = New Size(36, 24)
            _startButton.Text = "..."
            _startButton.FlatStyle = FlatStyle.Flat
            _startButton.Margin = New Padding(1, 0, 6, 0)
            AddHandler _startButton.Click, Sub() If _startMenu.Items.Count > 0 Then _startMenu.Show(_startButton, New Point(0, _startButton.Height))
            Controls.Add(_body)
            Controls.Add(_strip)
            AddHandler _tabs.ItemsChanged, Sub() Rebuild()
            AddHandler _startItems.ItemsChanged, Sub() Rebuild()
        End Sub

        Public ReadOnly Property CommandTabs As RadItemCollection
            Get
                Return _tabs
            End Get
        End Property

        Public ReadOnly Property StartMenuItems As RadItemCollection
            Get
                Return _startItems
            End Get
        End Property

        Public Property StartButtonImage As Image
            Get
                Return _startImage
            End Get
            Set(value As Image)
                _startImage = value
                _startButton.Image = If(value Is Nothing, Nothing, New Bitmap(value, New Size(20, 20)))
                _startButton.Text = If(value Is Nothing, "...", "")
            End Set
        End Property

        Private Property SelectedCommandTab As RibbonTab
            Get
                Return _selected
            End Get
            Set(value As RibbonTab)
                _selected = value
                For Each t In _tabs.OfType(Of RibbonTab)()
                    t.IsSelected = (t Is value)
                Next
                Rebuild()
            End Set
        End Property

        Public Overrides Sub BeginInit()
            _initializing += 1
        End Sub

        Public Overrides Sub EndInit()
            _initializing -= 1
            If _initializing <= 0 Then
                _initializing = 0
                Rebuild()
            End If
        End Sub

        Protected Overrides Sub OnRightToLeftChanged(e As EventArgs)
            MyBase.OnRightToLeftChanged(e)
            Rebuild()
        End Sub

        Private Shared Function Shown(e As RadElement) As Boolean
            Return e.Visibility = ElementVisibility.Visible
        End Function

        Private Sub Watch(e As RadElement)
            _watched.Add(e)
            AddHandler e.PropertyChanged, AddressOf Element_PropertyChanged
        End Sub

        Private Sub Element_PropertyChanged(sender As Object, e As PropertyChangedEventArgs)
            Select Case e.PropertyName
                Case "Visibility", "Text", "Enabled"
                    Rebuild()
            End Select
        End Sub

        ''' <summary>Builds the strip and the selected tab's groups again from the elements.</summary>
        Private Sub Rebuild()
            If _initializing > 0 OrElse IsDisposed Then Return
            For Each e In _watched
                RemoveHandler e.PropertyChanged, AddressOf Element_PropertyChanged
            Next
            _watched.Clear()
            Dim rtl = (RightToLeft = RightToLeft.Yes)
            Dim dir = If(rtl, FlowDirection.RightToLeft, FlowDirection.LeftToRight)
            _strip.FlowDirection = dir
            _body.FlowDirection = dir
            _strip.SuspendLayout()
            _body.SuspendLayout()
            For Each c As Control In _strip.Controls.Cast(Of Control)().ToList()
                If c IsNot _startButton Then c.Dispose()
            Next
            _strip.Controls.Clear()
            For Each c As Control In _body.Controls.Cast(Of Control)().ToList()
                c.Dispose()
            Next
            _body.Controls.Clear()

            ' start menu
            _startMenu.Items.Clear()
            _startMenu.RightToLeft = RightToLeft
            For Each it In _startItems
                Watch(it)
                If Not Shown(it) Then Continue For
                _startMenu.Items.Add(MenuItemFor(it))
            Next
            _strip.Controls.Add(_startButton)

            ' tab strip
            Dim tabs = _tabs.OfType(Of RibbonTab)().ToList()
            If _selected Is Nothing OrElse Not tabs.Contains(_selected) OrElse Not Shown(_selected) Then
                _selected = tabs.FirstOrDefault(Function(t) t.IsSelected AndAlso Shown(t))
                If _selected Is Nothing Then _selected = tabs.FirstOrDefault(Function(t) Shown(t))
            End If
            For Each t In tabs
                Watch(t)
                If Not Shown(t) Then Continue For
                Dim tab = t
                Dim b As New Button()
                b.Text = t.Text
                b.AutoSize = True
                b.Height = 24
                b.FlatStyle = FlatStyle.Flat
                b.FlatAppearance.BorderSize = If(t Is _selected, 1, 0)
                b.BackColor = If(t Is _selected, SystemColors.ControlLightLight, SystemColors.Control)
                b.Margin = New Padding(1, 0, 1, 0)
                b.Tag = t
                AddHandler b.Click, Sub() SelectedCommandTab = tab
                _strip.Controls.Add(b)
            Next

            ' groups of the selected tab
            If _selected IsNot Nothing Then
                For Each g In _selected.Items
                    Watch(g)
                    If Not Shown(g) Then Continue For
                    _body.Controls.Add(GroupPanel(g, dir))
                Next
            End If
            _strip.ResumeLayout()
            _body.ResumeLayout()
            FitHeight()
        End Sub

        ''' <summary>Groups that do not fit the width wrap to a further row; the bar grows to show them.</summary>
        Private Sub FitHeight()
            If _body.Controls.Count = 0 Then Return
            Dim bottom = 0
            For Each c As Control In _body.Controls
                bottom = Math.Max(bottom, c.Bottom + c.Margin.Bottom)
            Next
            Dim want = _strip.Height + bottom + 2
            If want > Height OrElse (want < Height AndAlso Height > _designHeight) Then
                _fitting += 1
                Try
                    Height = Math.Max(want, _designHeight)
                Finally
                    _fitting -= 1
                End Try
            End If
        End Sub

        Private _designHeight As Integer = 0

        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            If _fitting = 0 AndAlso (specified And BoundsSpecified.Height) <> 0 Then _designHeight = height
            MyBase.SetBoundsCore(x, y, width, height, specified)
        End Sub

        Private _fitting As Integer

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If _fitting > 0 OrElse _initializing > 0 Then Return
            _fitting += 1
            Try
                _body.PerformLayout()
                FitHeight()
            Finally
                _fitting -= 1
            End Try
        End Sub

        Private Function MenuItemFor(it As RadItem) As ToolStripMenuItem
            Dim mi As New ToolStripMenuItem(it.Text)
            Dim bi = TryCast(it, RadButtonItem)
            If bi IsNot Nothing AndAlso bi.Image IsNot Nothing Then mi.Image = bi.Image
            If it.Font IsNot Nothing Then mi.Font = it.Font
            mi.Enabled = it.Enabled
            AddHandler mi.Click, Sub() it.PerformClick()
            Dim sub1 = TryCast(it, RadMenuItem)
            If sub1 IsNot Nothing Then
                For Each s In sub1.Items
                    If Shown(s) Then mi.DropDownItems.Add(MenuItemFor(s))
                Next
            End If
            Return mi
        End Function

        Private Function GroupPanel(g As RadItem, dir As FlowDirection) As Control
            Dim box As New Panel()
            box.BorderStyle = BorderStyle.FixedSingle
            box.Margin = New Padding(2)
            Dim caption As New Label()
            caption.Text = g.Text
            caption.Dock = DockStyle.Bottom
            caption.TextAlign = ContentAlignment.MiddleCenter
            caption.Height = 18
            caption.BackColor = SystemColors.Control
            Dim row As New FlowLayoutPanel()
            row.WrapContents = False
            row.FlowDirection = dir
            row.Dock = DockStyle.Fill
            Dim items = New List(Of RadItem)()
            Dim grp = TryCast(g, RadRibbonBarGroup)
            If grp IsNot Nothing Then items.AddRange(grp.Items)
            Dim w = 0, h = 0
            For Each it In items
                Watch(it)
                If Not Shown(it) Then Continue For
                Dim c = ButtonFor(it)
                row.Controls.Add(c)
                w += c.Width + c.Margin.Horizontal
                h = Math.Max(h, c.Height + c.Margin.Vertical)
            Next
            box.Controls.Add(row)
            box.Controls.Add(caption)
            Dim capW = TextRenderer.MeasureText(g.Text, Font).Width + 16
            box.Size = New Size(Math.Max(Math.Max(60, capW), w + 4), Math.Max(h, 40) + caption.Height + 4)
            Return box
        End Function

        Private Function ButtonFor(it As RadItem) As Control
            Dim b As New Button()
            Dim bi = TryCast(it, RadButtonItem)
            b.Text = it.Text
            b.FlatStyle = FlatStyle.Flat
            b.FlatAppearance.BorderSize = 0
            b.Margin = New Padding(1)
            b.Enabled = it.Enabled
            If it.Font IsNot Nothing Then b.Font = it.Font
            Dim textSize = TextRenderer.MeasureText(it.Text, b.Font)
            textSize.Width += 4
            Dim hasImage = bi IsNot Nothing AndAlso bi.Image IsNot Nothing
            Dim above = bi Is Nothing OrElse bi.TextImageRelation = TextImageRelation.ImageAboveText OrElse bi.TextImageRelation = TextImageRelation.Overlay
            If hasImage Then b.Image = New Bitmap(bi.Image, New Size(32, 32))
            If above Then
                b.TextImageRelation = TextImageRelation.ImageAboveText
                b.Size = New Size(Math.Max(56, textSize.Width + 14), 32 + textSize.Height + 16)
            Else
                b.TextImageRelation = bi.TextImageRelation
                b.Size = New Size(Math.Max(56, textSize.Width + If(hasImage, 32, 0) + 18), Math.Max(36, textSize.Height + 12))
            End If
            b.ImageAlign = ContentAlignment.MiddleCenter
            b.TextAlign = ContentAlignment.MiddleCenter
            b.Tag = it
            Dim tip = If(String.IsNullOrEmpty(it.ToolTipText), it.Text, it.ToolTipText)
            If tip <> "" Then _tip.SetToolTip(b, tip)
            AddHandler b.Click, Sub() it.PerformClick()
            Return b
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                _startMenu.Dispose()
                _tip.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A status bar docked at the bottom: its items are shown as labels.</summary>
    Public Class RadStatusStrip
        Inherits RadControl

        Private ReadOnly _items As New RadItemCollection()
        Private ReadOnly _spring As New Dictionary(Of RadItem, Boolean)
        Private ReadOnly _watched As New List(Of RadElement)

        Public Sub New()
            Dock = DockStyle.Bottom
            Height = 24
            AddHandler _items.ItemsChanged, Sub() Rebuild()
        End Sub

        Public ReadOnly Property Items As RadItemCollection
            Get
                Return _items
            End Get
        End Property

        Public Sub SetSpring(item As RadItem, value As Boolean)
            _spring(item) = value
            Rebuild()
        End Sub

        Protected Overrides Sub OnRightToLeftChanged(e As EventArgs)
            MyBase.OnRightToLeftChanged(e)
            Rebuild()
        End Sub

        Private Sub Item_PropertyChanged(sender As Object, e As PropertyChangedEventArgs)
            Rebuild()
        End Sub

        Private Sub Rebuild()
            For Each e In _watched
                RemoveHandler e.PropertyChanged, AddressOf Item_PropertyChanged
            Next
            _watched.Clear()
            SuspendLayout()
            For Each c As Control In Controls.Cast(Of Control)().ToList()
                c.Dispose()
            Next
            Controls.Clear()
            Dim rtl = (RightToLeft = RightToLeft.Yes)
            ' docked controls are laid out last-added first
            For i = _items.Count - 1 To 0 Step -1
                Dim it = _items(i)
                _watched.Add(it)
                AddHandler it.PropertyChanged, AddressOf Item_PropertyChanged
                If it.Visibility <> ElementVisibility.Visible Then Continue For
                Dim l As New Label()
                l.Text = it.Text
                l.Tag = it
                l.AutoSize = False
                If it.Font IsNot Nothing Then l.Font = it.Font
                l.TextAlign = If(rtl, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
                Dim spring As Boolean = False
                _spring.TryGetValue(it, spring)
                If spring Then
                    l.Dock = DockStyle.Fill
                Else
                    l.Width = TextRenderer.MeasureText(it.Text, l.Font).Width + 12
                    l.Dock = If(rtl, DockStyle.Right, DockStyle.Left)
                End If
                Controls.Add(l)
            Next
            ResumeLayout()
        End Sub
    End Class

End Namespace
