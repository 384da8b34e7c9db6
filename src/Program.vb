Module Program

    <STAThread()> _
    Sub Main()
        Application.EnableVisualStyles()
        If New Config().ShowDialog() = DialogResult.OK Then
            ' Mono saves a setting still at its default as empty: setting each to its own value keeps it.
            For Each setting As System.Configuration.SettingsProperty In My.Settings.Properties
                My.Settings(setting.Name) = My.Settings(setting.Name)
            Next
            My.Settings.Save()
        End If
    End Sub

End Module
