Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider writes a value still taken from its default as empty: serialize each first.
        Private Sub SerializeEachValue(sender As Object, e As Global.System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As Global.System.Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub

    End Class

End Namespace
