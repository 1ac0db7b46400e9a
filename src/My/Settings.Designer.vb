' The My.Settings class of the program, made from Settings.settings beside it.

Option Strict On
Option Explicit On

<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Partial Friend NotInheritable Class Settings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As Settings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Settings()), Settings)

    Public Shared ReadOnly Property [Default]() As Settings
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1,14330")> _
    Public Property ServerName() As String
        Get
            Return CType(Me("ServerName"), String)
        End Get
        Set(ByVal value As String)
            Me("ServerName") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("اس کیو ال")> _
    Public Property ConnectionType() As String
        Get
            Return CType(Me("ConnectionType"), String)
        End Get
        Set(ByVal value As String)
            Me("ConnectionType") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("vista_db2")> _
    Public Property DatabaseName() As String
        Get
            Return CType(Me("DatabaseName"), String)
        End Get
        Set(ByVal value As String)
            Me("DatabaseName") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("sa")> _
    Public Property DatabaseUsername() As String
        Get
            Return CType(Me("DatabaseUsername"), String)
        End Get
        Set(ByVal value As String)
            Me("DatabaseUsername") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("sql")> _
    Public Property DataBasePassword() As String
        Get
            Return CType(Me("DataBasePassword"), String)
        End Get
        Set(ByVal value As String)
            Me("DataBasePassword") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property TypeSystem() As String
        Get
            Return CType(Me("TypeSystem"), String)
        End Get
        Set(ByVal value As String)
            Me("TypeSystem") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1.0")> _
    Public Property version() As String
        Get
            Return CType(Me("version"), String)
        End Get
        Set(ByVal value As String)
            Me("version") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property StrActive() As String
        Get
            Return CType(Me("StrActive"), String)
        End Get
        Set(ByVal value As String)
            Me("StrActive") = value
        End Set
    End Property
End Class
