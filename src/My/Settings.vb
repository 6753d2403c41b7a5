Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's settings provider writes a value that was never assigned as blank, and the next
        ''' start reads the blank in place of the default. Each value is assigned to itself first,
        ''' so all of them are written as they are.
        ''' </summary>
        Public Overrides Sub Save()
            For Each setting As Global.System.Configuration.SettingsProperty In Properties
                Me(setting.Name) = Me(setting.Name)
            Next
            MyBase.Save()
        End Sub
    End Class
End Namespace
