' My.Settings as saved at exit and by the dialogs, then read at the next start.

Public Class SettingsTests
    <Fact>
    Public Sub SettingsStillAtTheirDefaultsReadBackTheSame()
        Dim settings As CDWaveform.My.MySettings = CDWaveform.My.MySettings.Default
        ' As at a first start: no saved settings of the test host
        Dim saved As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        For Each stale As String In Directory.GetFiles(saved, "user.config", SearchOption.AllDirectories).Where(Function(f) f.Contains("CDWaveform.Tests"))
            File.Delete(stale)
        Next
        settings.Reload()
        settings.lastDriveNumber = 1

        settings.Save()
        settings.Reload()

        Assert.Equal(1, settings.lastDriveNumber)
        Assert.Equal("https://example.com/", settings.WebSiteURL)
        Assert.Equal(Color.Lime.ToArgb, settings.WaveformColor1.ToArgb)
        Assert.Equal(New Size(800, 400), settings.WaveformSize)
    End Sub
End Class
