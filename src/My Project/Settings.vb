Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Every setting is given its own value before a save, so that each is written, those still
        ' at their default too (Mono writes an empty value for a setting never assigned).
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub
    End Class
End Namespace
