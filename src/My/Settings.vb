Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono writes a setting never assigned since it was loaded as an empty value, and a Color
        ' reads that back as Color.Empty; each value is handed back to itself so Save writes it.
        Private Sub MySettings_SettingsSaving(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As Configuration.SettingsProperty In Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub

    End Class

End Namespace
