Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's settings provider writes a setting that was never read or set as an empty value,
        ''' which the next start cannot convert. Touching every value before the save makes each
        ''' one written as it is.
        ''' </summary>
        Private Sub WriteEveryValue(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub

    End Class

End Namespace
