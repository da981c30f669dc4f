Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's Save writes a setting that was never assigned in this run as empty; each setting is
        ''' given its own current value first, so that Save writes what the program reads.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each Setting As System.Configuration.SettingsProperty In Properties
                Me(Setting.Name) = Me(Setting.Name)
            Next
        End Sub

    End Class

End Namespace
