Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Every setting is assigned its current value before a save. Mono's settings provider
        ''' writes the settings not assigned since loading with an empty value, so without this a
        ''' save would blank them in user.config.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each setting As Global.System.Configuration.SettingsProperty In Me.Properties
                If setting.Attributes.Contains(GetType(Global.System.Configuration.UserScopedSettingAttribute)) Then Me(setting.Name) = Me(setting.Name)
            Next
        End Sub

    End Class
End Namespace
