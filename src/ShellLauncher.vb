' Opens pages in the user's browser through the shell.
Public Class ShellLauncher

    Public Const HelpUrl As String = "https://support.google.com/trends/"

    Public Shared Sub OpenHelp()
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Mono can't shell-execute a URL on Linux: the desktop's xdg-open opens it.
            Process.Start("xdg-open", HelpUrl)
        Else
            Process.Start(HelpUrl)
        End If
    End Sub

End Class
