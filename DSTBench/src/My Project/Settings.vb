Namespace My

    ' The settings class's own events, beside the designer's file.
    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono saves a setting that was only read as empty; set again before every save, each
        ''' keeps its value.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub

    End Class

End Namespace
