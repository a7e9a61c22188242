Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono writes a setting that still holds its default value as an empty one, which then loads
        ' as empty: each value is set again before a save so that it is written as it stands.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each value As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub

    End Class

End Namespace
