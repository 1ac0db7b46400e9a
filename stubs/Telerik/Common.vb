' Stand-in for Telerik UI for WinForms (Telerik.WinControls): the common base types
' (RadControl, RadElement, RadItem, enumerations, primitives) on top of System.Windows.Forms.
Imports System.ComponentModel

Namespace Telerik.WinControls

    Public Enum ElementVisibility
        Visible = 0
        Hidden = 1
        Collapsed = 2
    End Enum

    Public Enum RadDropDownStyle
        DropDown = 0
        DropDownList = 1
    End Enum

    Public Enum ValueResetFlags
        None = 0
        Local = 1
        Style = 2
        Animation = 4
        All = 255
    End Enum

    Public Enum GradientStyles
        Solid = 0
        Linear = 1
        Radial = 2
        Glass = 3
        OfficeGlass = 4
        OfficeGlassRect = 5
        Vista = 6
        Gel = 7
    End Enum

    Public Enum RadAutoSizeMode
        [Auto] = 0
        WrapAroundChildren = 1
        FitToAvailableSize = 2
    End Enum

    Public Enum DisplayStyle
        None = 0
        Text = 1
        Image = 2
        ImageAndText = 3
    End Enum

    ''' <summary>A property key as the elements' SetValue/ResetValue calls use it.</summary>
    Public Class RadProperty
        Public ReadOnly Property Name As String
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    ''' <summary>An element of a Rad control's element tree; keeps its own property values.</summary>
    Public Class RadElement
        Implements INotifyPropertyChanged

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Private ReadOnly _values As New Dictionary(Of String, Object)
        Private _visibility As ElementVisibility = ElementVisibility.Visible
        Private ReadOnly _children As New List(Of RadElement)
        Public Property Name As String = ""
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property StretchVertically As Boolean
        Public Property StretchHorizontally As Boolean
        Public Property AutoSize As Boolean = True
        Public Property AutoSizeMode As RadAutoSizeMode
        Public Property Padding As Padding
        Public Property Margin As Padding
        Private _enabled As Boolean = True
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                If _enabled <> value Then
                    _enabled = value
                    OnNotifyPropertyChanged("Enabled")
                End If
            End Set
        End Property
        Public Property RightToLeft As Boolean
        Public Property Tag As Object
        Private _toolTip As String = ""
        Public Property ToolTipText As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = If(value, "")
                OnNotifyPropertyChanged("ToolTipText")
            End Set
        End Property
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColor As Color = Color.Empty
        Public Property Size As Size
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property ShouldPaint As Boolean = True

        Public Property Visibility As ElementVisibility
            Get
                Return _visibility
            End Get
            Set(value As ElementVisibility)
                If _visibility <> value Then
                    _visibility = value
                    OnNotifyPropertyChanged("Visibility")
                End If
            End Set
        End Property

        Public ReadOnly Property Children As List(Of RadElement)
            Get
                Return _children
            End Get
        End Property

        Public Function GetChildAt(index As Integer) As RadElement
            Return _children(index)
        End Function

        Public Sub SetValue(prop As RadProperty, value As Object)
            _values(prop.Name) = value
            OnNotifyPropertyChanged(prop.Name)
        End Sub

        Public Function GetValue(prop As RadProperty) As Object
            Dim v As Object = Nothing
            _values.TryGetValue(prop.Name, v)
            Return v
        End Function

        Public Sub ResetValue(prop As RadProperty)
            ResetValue(prop, ValueResetFlags.Local)
        End Sub

        Public Sub ResetValue(prop As RadProperty, flags As ValueResetFlags)
            _values.Remove(prop.Name)
            OnNotifyPropertyChanged(prop.Name)
        End Sub

        Protected Overridable Sub OnNotifyPropertyChanged(name As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
        End Sub
    End Class

    Public Class VisualElement
        Inherits RadElement
        Public Shared ReadOnly BackColorProperty As New RadProperty("BackColor")
        Public Shared ReadOnly ForeColorProperty As New RadProperty("ForeColor")
        Public Shared ReadOnly FontProperty As New RadProperty("Font")
        Public Property SmoothingMode As Drawing2D.SmoothingMode
    End Class

    ''' <summary>The root of a control's element tree.</summary>
    Public Class RootRadElement
        Inherits VisualElement
        Public Property ApplyShapeToControl As Boolean
    End Class

    ''' <summary>An item (button, label, menu item ...) hosted by a Rad control.</summary>
    Public Class RadItem
        Inherits VisualElement

        Private _text As String = ""
        Public Event Click As EventHandler
        Public Event TextChanged As EventHandler

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                If value Is Nothing Then value = ""
                If _text <> value Then
                    _text = value
                    OnNotifyPropertyChanged("Text")
                    RaiseEvent TextChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property

        Public Property AccessibleDescription As String
        Public Property AccessibleName As String
        Public Property DisplayStyle As DisplayStyle = DisplayStyle.ImageAndText

        Public Overridable Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
    End Class

    Public Class RadItemCollection
        Inherits List(Of RadItem)
        Public Event ItemsChanged As EventHandler

        Public Shadows Sub Add(item As RadItem)
            MyBase.Add(item)
            RaiseEvent ItemsChanged(Me, EventArgs.Empty)
        End Sub

        Public Shadows Sub AddRange(ParamArray items As RadItem())
            MyBase.AddRange(items)
            RaiseEvent ItemsChanged(Me, EventArgs.Empty)
        End Sub

        Public Shadows Sub Remove(item As RadItem)
            MyBase.Remove(item)
            RaiseEvent ItemsChanged(Me, EventArgs.Empty)
        End Sub

        Public Shadows Sub Clear()
            MyBase.Clear()
            RaiseEvent ItemsChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Base of every Rad control: a plain WinForms control with a theme name and an element tree.</summary>
    Public Class RadControl
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly _root As New RootRadElement()
        Private _themeName As String = "ControlDefault"

        Public Sub New()
        End Sub

        Public Property ThemeName As String
            Get
                Return _themeName
            End Get
            Set(value As String)
                _themeName = value
            End Set
        End Property

        <Browsable(False)>
        Public ReadOnly Property RootElement As RootRadElement
            Get
                Return _root
            End Get
        End Property

        Public Property ApplyShapeToControl As Boolean

        Public Function GetChildAt(index As Integer) As RadElement
            Return _root.GetChildAt(index)
        End Function

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Base of the theme components (Office2007SilverTheme ...): they show nothing.</summary>
    Public Class RadThemeComponentBase
        Inherits Component
        Public Property ThemeName As String = ""
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
    End Class

End Namespace

Namespace Telerik.WinControls.Enumerations
    Public Enum ToggleState
        Off = 0
        [On] = 1
        Indeterminate = 2
    End Enum

    Public Enum ImageScaling
        None = 0
        SizeToFit = 1
    End Enum
End Namespace
