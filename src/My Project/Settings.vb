Namespace My

    ''' <summary>
    ''' Mono's settings provider writes a setting still at its default as an empty value, so before a
    ''' save each value is set again, which makes it written in full.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings

        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each Value As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                Value.PropertyValue = Value.PropertyValue
            Next
        End Sub

    End Class
End Namespace
