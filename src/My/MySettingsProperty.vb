Namespace My
    ''' <summary>
    ''' HideModuleName lets callers write My.Settings without the module name, and
    ''' DebuggerNonUserCode makes the debugger step over this member.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName(), Global.System.Diagnostics.DebuggerNonUserCode()>
    Friend Module MySettingsProperty

        ''' <summary>
        ''' The property is read-only, so callers can change individual settings but cannot replace
        ''' the instance they all share.
        ''' </summary>
        <Global.System.ComponentModel.Design.HelpKeyword("My.Settings")>
        Friend ReadOnly Property Settings() As Global.MiveRa.Settings
            Get
                ' Every My.Settings access returns this one shared Settings.Default instance.
                Return Global.MiveRa.Settings.Default
            End Get
        End Property

    End Module
End Namespace
