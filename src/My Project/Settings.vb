Namespace My

    Partial Friend NotInheritable Class MySettings

        ' A search address the user has not set comes from the program's .config appSettings. (Mono 6.8
        ' loses userSettings given in the .config and then saves no user settings at all.)
        Private Sub MySettings_SettingsLoaded(ByVal sender As Object, ByVal e As System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            For Each k As String In New String() {"SearchNews", "SearchBlog", "SearchAsk"}
                If CStr(Me(k)) = "" Then Me(k) = System.Configuration.ConfigurationManager.AppSettings(k) & ""
            Next
        End Sub
    End Class

End Namespace
