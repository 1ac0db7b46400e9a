' Stand-in for Telerik UI for WinForms: the simple Rad controls (buttons, text boxes, labels, check boxes,
' group boxes, page view, split container, collapsible panel) as the matching System.Windows.Forms controls.
Imports System.ComponentModel
Imports Telerik.WinControls

Namespace Telerik.WinControls.UI

    Public Enum RadGroupBoxStyle
        Standard = 0
        Office = 1
        Outlook = 2
    End Enum

    Public Class RadButton
        Inherits Button
        Implements ISupportInitialize

        Private ReadOnly _root As New RootRadElement()
        Private _tip As ToolTip

        Public Property ThemeName As String = "ControlDefault"

        <Browsable(False)>
        Public ReadOnly Property RootElement As RootRadElement
            Get
                Return _root
            End Get
        End Property

        Public Property TextAlignment As ContentAlignment
            Get
                Return TextAlign
            End Get
            Set(value As ContentAlignment)
                TextAlign = value
            End Set
        End Property

        Public Property DisplayStyle As DisplayStyle = DisplayStyle.ImageAndText

        Public Property ImageAlignment As ContentAlignment
            Get
                Return ImageAlign
            End Get
            Set(value As ContentAlignment)
                ImageAlign = value
            End Set
        End Property

        Public Sub New()
            TextImageRelation = TextImageRelation.ImageBeforeText
            AddHandler _root.PropertyChanged, Sub(s, e) If e.PropertyName = "ToolTipText" OrElse e.PropertyName = "" Then ApplyTip()
        End Sub

        Private Sub ApplyTip()
            If _root.ToolTipText <> "" Then
                If _tip Is Nothing Then _tip = New ToolTip()
                _tip.SetToolTip(Me, _root.ToolTipText)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyTip()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _tip IsNot Nothing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class RadTextBox
        Inherits TextBox
        Implements ISupportInitialize

        Private ReadOnly _root As New RootRadElement()
        Public Property ThemeName As String = "ControlDefault"

        <Browsable(False)>
        Public ReadOnly Property RootElement As RootRadElement
            Get
                Return _root
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadTextBoxControl
        Inherits RadTextBox
    End Class

    Public Class RadLabel
        Inherits Label
        Implements ISupportInitialize

        Private ReadOnly _root As New RootRadElement()
        Public Property ThemeName As String = "ControlDefault"

        Public Sub New()
            AutoSize = True
        End Sub

        <Browsable(False)>
        Public ReadOnly Property RootElement As RootRadElement
            Get
                Return _root
            End Get
        End Property

        Public Property TextAlignment As ContentAlignment
            Get
                Return TextAlign
            End Get
            Set(value As ContentAlignment)
                TextAlign = value
            End Set
        End Property

        Public Property TextWrap As Boolean = True

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class StateChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property ToggleState As Telerik.WinControls.Enumerations.ToggleState
        Public Sub New(state As Telerik.WinControls.Enumerations.ToggleState)
            ToggleState = state
        End Sub
    End Class

    Public Delegate Sub StateChangedEventHandler(sender As Object, args As StateChangedEventArgs)

    Public Class RadCheckBox
        Inherits CheckBox
        Implements ISupportInitialize

        Private ReadOnly _root As New RootRadElement()
        Public Property ThemeName As String = "ControlDefault"
        Public Event ToggleStateChanged As StateChangedEventHandler

        <Browsable(False)>
        Public ReadOnly Property RootElement As RootRadElement
            Get
                Return _root
            End Get
        End Property

        Public Property ToggleState As Telerik.WinControls.Enumerations.ToggleState
            Get
                Return CType(CheckState, Telerik.WinControls.Enumerations.ToggleState)
            End Get
            Set(value As Telerik.WinControls.Enumerations.ToggleState)
                CheckState = CType(value, CheckState)
            End Set
        End Property

        Private _lastState As CheckState = CheckState.Unchecked

        Private Sub TellToggle()
            If CheckState = _lastState Then Return
            _lastState = CheckState
            RaiseEvent ToggleStateChanged(Me, New StateChangedEventArgs(ToggleState))
        End Sub

        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            TellToggle()
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            TellToggle()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Private ReadOnly _root As New RootRadElement()
        Public Property ThemeName As String = "ControlDefault"
        Public Property GroupBoxStyle As RadGroupBoxStyle = RadGroupBoxStyle.Standard

        <Browsable(False)>
        Public ReadOnly Property RootElement As RootRadElement
            Get
                Return _root
            End Get
        End Property

        ''' <summary>The caption: the same as Text.</summary>
        Public Property HeaderText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    '---------------------------------------------------------------- page view

    <Flags>
    Public Enum StripViewButtons
        None = 0
        Scroll = 1
        Close = 2
        ItemList = 4
        LeftScroll = 8
        RightScroll = 16
        All = -1
    End Enum

    Public Class RadPageViewElement
        Inherits VisualElement
    End Class

    Public Class RadPageViewStripElement
        Inherits RadPageViewElement
        Public Property StripButtons As StripViewButtons
    End Class

    Public Class RadPageViewPage
        Inherits TabPage
        Public Property ItemSize As SizeF
    End Class

    ''' <summary>Pages shown as tabs: a TabControl whose pages are RadPageViewPage.</summary>
    Public Class RadPageView
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly _root As New RootRadElement()
        Public Property ThemeName As String = "ControlDefault"

        Public Sub New()
            _root.Children.Add(New RadPageViewStripElement())
        End Sub

        <Browsable(False)>
        Public ReadOnly Property RootElement As RootRadElement
            Get
                Return _root
            End Get
        End Property

        Public Function GetChildAt(index As Integer) As RadElement
            Return _root.GetChildAt(index)
        End Function

        Public Property SelectedPage As RadPageViewPage
            Get
                Return TryCast(SelectedTab, RadPageViewPage)
            End Get
            Set(value As RadPageViewPage)
                If value IsNot Nothing AndAlso TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    '---------------------------------------------------------------- split container

    Public Class SplitPanelSizeInfo
        Public Property AutoSizeScale As SizeF
        Public Property SplitterCorrection As Size
    End Class

    Public Class SplitPanel
        Inherits RadControl

        Public ReadOnly Property SizeInfo As New SplitPanelSizeInfo()
        Public Property Collapsed As Boolean
    End Class

    ''' <summary>Lays its SplitPanels side by side (Vertical) or one under another (Horizontal), each
    ''' sized by its SizeInfo.AutoSizeScale, with a splitter of SplitterWidth between.</summary>
    Public Class RadSplitContainer
        Inherits RadControl

        Private _orientation As Orientation = Orientation.Vertical
        Private _splitterWidth As Integer = 4

        Public Property Orientation As Orientation
            Get
                Return _orientation
            End Get
            Set(value As Orientation)
                _orientation = value
                PerformLayout()
            End Set
        End Property

        Public Property SplitterWidth As Integer
            Get
                Return _splitterWidth
            End Get
            Set(value As Integer)
                _splitterWidth = value
                PerformLayout()
            End Set
        End Property

        Private ReadOnly Property SplitPanels As List(Of SplitPanel)
            Get
                Return Controls.OfType(Of SplitPanel)().Where(Function(p) Not p.Collapsed).OrderBy(Function(p) Controls.GetChildIndex(p)).ToList()
            End Get
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim panels = SplitPanels
            Dim n = panels.Count
            If n = 0 Then Return
            Dim r = DisplayRectangle
            Dim vertical = (_orientation = Orientation.Vertical)
            Dim total = If(vertical, r.Width, r.Height) - _splitterWidth * (n - 1)
            If total < 0 Then total = 0
            Dim pos = If(vertical, r.Left, r.Top)
            For i = 0 To n - 1
                Dim p = panels(i)
                Dim scale = If(vertical, p.SizeInfo.AutoSizeScale.Width, p.SizeInfo.AutoSizeScale.Height)
                Dim len As Integer
                If i = n - 1 Then
                    len = If(vertical, r.Right, r.Bottom) - pos
                Else
                    len = CInt(total * (1.0 / n + scale))
                End If
                If len < 0 Then len = 0
                If vertical Then
                    p.SetBounds(pos, r.Top, len, r.Height)
                Else
                    p.SetBounds(r.Left, pos, r.Width, len)
                End If
                pos += len + _splitterWidth
            Next
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            PerformLayout()
        End Sub
    End Class

    '---------------------------------------------------------------- collapsible panel

    ''' <summary>A header button over a PanelContainer; the button folds the container away and back.</summary>
    Public Class RadCollapsiblePanel
        Inherits RadControl

        Private ReadOnly _header As New Button()
        Private ReadOnly _container As New Panel()
        Private _expanded As Boolean = True
        Private _expandedHeight As Integer

        Public Sub New()
            _header.Dock = DockStyle.Top
            _header.Height = 26
            _header.FlatStyle = FlatStyle.Flat
            _header.TextAlign = ContentAlignment.MiddleLeft
            _container.Dock = DockStyle.Fill
            Controls.Add(_container)
            Controls.Add(_header)
            AddHandler _header.Click, Sub() If _expanded Then Collapse() Else Expand()
            ShowHeader()
        End Sub

        Public ReadOnly Property PanelContainer As Panel
            Get
                Return _container
            End Get
        End Property

        Private _headerText As String = ""

        ''' <summary>The caption of the header; the control's Text is not shown there.</summary>
        Public Property HeaderText As String
            Get
                Return _headerText
            End Get
            Set(value As String)
                _headerText = If(value, "")
                ShowHeader()
            End Set
        End Property

        Private Sub ShowHeader()
            _header.Text = If(_expanded, ChrW(&H25B2), ChrW(&H25BC)) & " " & _headerText
        End Sub

        Private Sub Collapse()
            If Not _expanded Then Return
            _expandedHeight = Height
            _expanded = False
            _container.Visible = False
            ShowHeader()
            Height = _header.Height
        End Sub

        Private Sub Expand()
            If _expanded Then Return
            _expanded = True
            _container.Visible = True
            ShowHeader()
            Height = _expandedHeight
        End Sub
    End Class

End Namespace
