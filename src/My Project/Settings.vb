Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's settings provider saves a setting that still holds its default as an empty value,
        ''' so a string setting such as ModemString1200 would read back empty after the first Save.
        ''' Each value is set to itself first, so it is saved as it reads.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each SettingValue As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                SettingValue.PropertyValue = SettingValue.PropertyValue
            Next
        End Sub

    End Class

End Namespace
