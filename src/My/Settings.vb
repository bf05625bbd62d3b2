Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono writes a setting that was never set as an empty value, which then reads back as ""
        ' instead of its default: every value is set again just before it is saved.
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub
    End Class
End Namespace
