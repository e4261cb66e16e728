Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono writes a setting that was not read in this run as empty, so every setting is read
        ''' once before the save, and each keeps its value.
        ''' </summary>
        Public Overrides Sub Save()
            For Each setting As System.Configuration.SettingsProperty In Me.Properties
                Dim value As Object = Me(setting.Name)
            Next
            MyBase.Save()
        End Sub
    End Class
End Namespace
