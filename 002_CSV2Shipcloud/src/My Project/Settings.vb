Imports System.Configuration

Namespace My

    'Mit dieser Klasse können Sie bestimmte Ereignisse für die Einstellungsklasse behandeln.
    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's settings provider writes a value that was never set as empty text, so an untouched
        ''' default such as APIBase would come back as "". Setting every value once before saving
        ''' makes it write the real values.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each myValue As SettingsPropertyValue In PropertyValues
                myValue.PropertyValue = myValue.PropertyValue
            Next
        End Sub
    End Class
End Namespace
