' Waveform data: saved and loaded with its markers, peak and average levels, and the JPEG image.
Imports Un4seen.Bass.Misc

Public Class WaveformTests
    <Fact>
    Public Sub SaveThenLoadKeepsLevelsAndMarkers()
        Dim wfFile As String = MakeWaveformFile(NewFolder(), "x", 1, 16384, New List(Of Double) From {0.4, 1})

        Dim loaded As BassFunctions = BassFunctions.Load(wfFile)

        Assert.Equal(New Double() {0.4, 1}, loaded.Markers)
        Assert.Equal(50, loaded.WaveformData.FramesRendered)
        Assert.All(loaded.WaveformData.Wave.data, Sub(level) Assert.Equal(16384S, level.left))

        ' With no markers, an empty list is saved
        Assert.Empty(BassFunctions.Load(MakeWaveformFile(NewFolder(), "y", 1, 100, Nothing)).Markers)
    End Sub

    <Fact>
    Public Sub PeakAndAverageArePercentOfFullScale()
        Dim bf As New BassFunctions With {.WaveformData = New WaveForm()}
        bf.WaveformData.Wave = New WaveForm.WaveBuffer With {.data = {
            New WaveForm.WaveBuffer.Level With {.left = 8192, .right = -16384},
            New WaveForm.WaveBuffer.Level With {.left = -8192, .right = 16384}}}
        Assert.Equal(50, bf.Peak())
        Assert.Equal(37.5, bf.Average(), 1)

        ' A full-scale negative sample counts as 100%, without overflowing Math.Abs
        bf.WaveformData.Wave.data(1).left = Short.MinValue
        Assert.Equal(100, bf.Peak())
    End Sub
End Class
