Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Every user setting is written when the settings are saved, not only the changed ones:
        ''' Mono's settings provider writes the others blank, and a blank value then replaces the
        ''' default on the next start.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Me.Properties
                If p.Attributes.Contains(GetType(System.Configuration.UserScopedSettingAttribute)) Then Me(p.Name) = Me(p.Name)
            Next
        End Sub
    End Class
End Namespace
