Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono writes only the settings changed since the last load and reads those it did not
        ' write back as empty, so every setting is written at each save.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub

    End Class
End Namespace
