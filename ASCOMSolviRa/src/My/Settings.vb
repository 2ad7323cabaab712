Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono writes a setting that still holds its default value as an empty value: giving each
        ' one its own value before the save has it written as it is.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each Value As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                Value.PropertyValue = Value.PropertyValue
            Next
        End Sub

    End Class

End Namespace
