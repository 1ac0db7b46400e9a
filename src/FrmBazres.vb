' Designer partial of a Telerik RadForm that releases its component container on disposal and
' holds public fields that start at zero, empty or False until other code sets them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmBazres
    Inherits Telerik.WinControls.UI.RadForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Base disposal sits in Finally, so it still runs if releasing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RadButtonElement53 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement54 As Telerik.WinControls.UI.RadButtonElement

    Public My_ACL As New ACL
    ''' <summary>
    ''' Upper bound 63 gives 64 bytes, all zero until assigned.
    ''' </summary>
    Dim secretkey(63) As Byte
    Public Has_Multi_Navahi As Boolean = False
    Public Current_Personal_ID As Integer = 0
    Public Current_Profile_ID As Integer = 0
    Public Current_Manategh_ID As Integer = 0
    Public Current_Navahi_ID As Integer = 0
    Public Current_Sherkat_ID As Integer = 0
    Public Current_Manategh_title As String = ""
    Public Current_Navahi_title As String = ""
    Public Current_Sherkat_title As String = ""
    Public Is_software_Active As Boolean = False

    ''' <summary>
    ''' Controls exist only after InitializeComponent, so further constructor code must follow this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
