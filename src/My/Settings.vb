Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Under Mono, Save writes each setting that was not assigned in this run as an empty value,
        ' which the next start can't convert; each is assigned its own value before the save.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub

    End Class

End Namespace
