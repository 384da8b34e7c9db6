Imports System.IO
Imports System.Reflection

''' <summary>
''' Drives the Config dialog by showing it, setting its controls and clicking its buttons, then
''' checks both the controls and My.Settings. The constructor deletes this test program's saved
''' user.config files and reloads, so every test starts from default settings. Tests that go through
''' Program.Main or the folder browser open modal forms, so they use Answer to act on each form once
''' it is visible.
''' </summary>
Public Class ConfigTests

    ' Each test starts as a new user: the settings that Mono keeps for the tests are deleted.
    Public Sub New()
        ' Searches every folder under local application data, but deletes only the files whose
        ' path names this test program, so other programs' settings stay.
        For Each saved As String In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories)
            If saved.Contains("GoogleTrends.Tests") Then File.Delete(saved)
        Next
        ' Drops the values held in memory so that the defaults apply now that the files are gone.
        My.Settings.Reload()
    End Sub

    <Fact>
    Public Sub OpensOnSavedSettingsWithProgramFolderForEmptySavePath()
        Using dialog As New Config()
            dialog.Show()
            ' An empty SavePath shows the program folder plus a backslash, and export is off by
            ' default, so the options group starts disabled.
            Assert.Equal(Application.StartupPath & "\", dialog.SavePathBox.Text)
            Assert.False(dialog.OptionsGroup.Enabled)
        End Using
        ' Set only in memory; the second dialog must show it exactly as given, without adding a
        ' separator.
        My.Settings.SavePath = "/data/trends\"
        Using dialog As New Config()
            dialog.Show()
            Assert.Equal("/data/trends\", dialog.SavePathBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OkKeepsEditsForNextStartAndCancelKeepsNone()
        ' Main shows Config modally, so the edit and the OK click come from the timer in Answer
        ' while ShowDialog waits.
        Answer(AddressOf Program.Main, Sub(dialog As Config)
                                           dialog.GoogleUrlBox.Text = "http://127.0.0.1:1/trends/hottrends"
                                           dialog.OkButton.PerformClick()
                                       End Sub)
        ' Reloading from disk shows that the value was saved and not merely kept in memory.
        My.Settings.Reload()
        Assert.Equal("http://127.0.0.1:1/trends/hottrends", My.Settings.GoogleHTURL)
        ' Settings the user never touched must still come back with their defaults after the save.
        Assert.Equal("GoogleTrends", My.Settings.FileName)
        Assert.Equal("60", My.Settings.Interval)
        Assert.True(My.Settings.Suffix)

        ' Cancel makes ShowDialog return something other than OK, so Main skips Save and the
        ' reload still sees port 1.
        Answer(AddressOf Program.Main, Sub(dialog As Config)
                                           dialog.GoogleUrlBox.Text = "http://127.0.0.1:2/"
                                           dialog.CancelButton.PerformClick()
                                       End Sub)
        My.Settings.Reload()
        Assert.Equal("http://127.0.0.1:1/trends/hottrends", My.Settings.GoogleHTURL)
    End Sub

    <Fact>
    Public Sub ExportCheckEnablesAndDisablesOptions()
        Using dialog As New Config()
            dialog.Show()
            dialog.ExportCheck.Checked = True
            Assert.True(dialog.OptionsGroup.Enabled)
            dialog.ExportCheck.Checked = False
            Assert.False(dialog.OptionsGroup.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NonNumericIntervalIsRefusedWhileExportIsOn()
        Using dialog As New Config()
            dialog.Show()
            dialog.ExportCheck.Checked = True
            dialog.IntervalBox.Text = "abc"
            ' Both non-numeric and empty interval text must fail validation while export is on.
            Assert.False(dialog.ValidateChildren(ValidationConstraints.None))
            dialog.IntervalBox.Text = ""
            Assert.False(dialog.ValidateChildren(ValidationConstraints.None))
            dialog.IntervalBox.Text = "30"
            Assert.True(dialog.ValidateChildren(ValidationConstraints.None))
            ' A valid interval is stored in the settings during validation, before any OK.
            Assert.Equal("30", My.Settings.Interval)
            dialog.ExportCheck.Checked = False
            dialog.IntervalBox.Text = "abc"
            ' With export off, the same bad text passes validation.
            Assert.True(dialog.ValidateChildren(ValidationConstraints.None))
        End Using
    End Sub

    <Fact>
    Public Sub HelpLinkOpensHelpPageInBrowser()
        Dim log As String = Path.GetTempFileName()
        ' The assertion below expects the opened URL, followed by a line feed, to appear in the
        ' file named by this variable.
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", log)
        Using dialog As New Config()
            dialog.Show()
            ' OnLinkClicked is protected, so it is called by reflection to raise LinkClicked as a
            ' real click would.
            Dim onLinkClicked As MethodInfo = GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance)
            onLinkClicked.Invoke(dialog.HelpLink, {New LinkLabelLinkClickedEventArgs(dialog.HelpLink.Links(0))})
            ' The browser opens in another process, so the log is polled up to 50 times at 100 ms,
            ' about five seconds.
            For wait As Integer = 1 To 50
                If File.ReadAllText(log).Length > 0 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("https://support.google.com/trends/" & vbLf, File.ReadAllText(log))
            Assert.True(dialog.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub BrowsePicksSaveFolder()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        My.Settings.SavePath = folder
        Using dialog As New Config()
            dialog.Show()
            dialog.ExportCheck.Checked = True
            ' Cancelling the folder browser must leave the box as it was, with no separator added.
            Answer(AddressOf dialog.BrowseButton.PerformClick, Sub(browser) browser.CancelButton.PerformClick())
            Assert.Equal(folder, dialog.SavePathBox.Text)
            ' Accepting returns the folder the browser opened on, which is the saved path; the
            ' dialog appends a backslash and stores the result in SavePath.
            Answer(AddressOf dialog.BrowseButton.PerformClick, Sub(browser) browser.AcceptButton.PerformClick())
            Assert.Equal(folder & "\", dialog.SavePathBox.Text)
            Assert.Equal(folder & "\", My.Settings.SavePath)
        End Using
    End Sub

End Class
