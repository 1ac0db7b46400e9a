' Stand-in for Telerik UI for WinForms: RadForm and its behaviours, on top of System.Windows.Forms.Form.
Imports System.ComponentModel

Namespace Telerik.WinControls.UI

    ''' <summary>Base of the form behaviours the designers assign to RadForm.FormBehavior.</summary>
    Public Class RadFormBehaviorBase
        Inherits Component
        Public Property Form As Form
    End Class

    ''' <summary>Ribbon look of a form's title bar; the stand-in keeps the normal title bar.</summary>
    Public Class RadRibbonFormBehavior
        Inherits RadFormBehaviorBase
    End Class

    ''' <summary>A themed form: a plain Form that accepts the theme settings the designers set.</summary>
    Public Class RadForm
        Inherits Form
        Implements ISupportInitialize

        Private ReadOnly _root As New Telerik.WinControls.RootRadElement()

        Public Property ThemeName As String = "ControlDefault"
        Public Property FormBehavior As RadFormBehaviorBase
        Public Property IconScaling As Telerik.WinControls.Enumerations.ImageScaling

        <Browsable(False)>
        Public ReadOnly Property RootElement As Telerik.WinControls.RootRadElement
            Get
                Return _root
            End Get
        End Property

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Telerik.WinControls.Themes
    ''' <summary>Theme component: accepted and kept, draws nothing of its own.</summary>
    Public Class Office2007SilverTheme
        Inherits Telerik.WinControls.RadThemeComponentBase
        Public Sub New()
            ThemeName = "Office2007Silver"
        End Sub
    End Class
End Namespace
