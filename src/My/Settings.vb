Partial Friend NotInheritable Class Settings

    ''' <summary>
    ''' Mono's settings provider writes an empty value for each setting that was not assigned, so
    ''' every setting is assigned its own value before a save (FrmServer, frmActive and the others
    ''' each set only some of them).
    ''' </summary>
    Private Sub Settings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
        For Each p As System.Configuration.SettingsProperty In Me.Properties
            Me(p.Name) = Me(p.Name)
        Next
    End Sub
End Class
