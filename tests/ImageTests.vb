' CreateWaveformImage: the JPEG drawn from 1 to 4 waveform files.

Public Class ImageTests
    Private Shared ReadOnly Settings As CDWaveform.My.MySettings = CDWaveform.My.MySettings.Default

    ''' <summary>Whether a JPEG pixel is near the colour (JPEG blurs colours a little).</summary>
    Private Shared Function Near(pixel As Color, colour As Color) As Boolean
        Return Math.Abs(CInt(pixel.R) - colour.R) < 40 AndAlso Math.Abs(CInt(pixel.G) - colour.G) < 40 AndAlso Math.Abs(CInt(pixel.B) - colour.B) < 40
    End Function

    <Fact>
    Public Sub ImageHasTheWaveformInTheFirstColourTrackLinesWhenOnAndLegend()
        Dim folder As String = NewFolder()
        Dim wfFile As String = MakeWaveformFile(folder, "x", 5, 16384, New List(Of Double) From {2, 5})
        Dim jpg As String = Path.Combine(folder, "x.jpg")
        Settings.DrawTrackBoundaries = True

        BassFunctions.CreateWaveformImage({wfFile}, jpg)

        Using image As New Bitmap(jpg)
            Dim size As Size = Settings.WaveformSize
            Assert.Equal(New Size(size.Width, size.Height + 30), image.Size)
            ' Half scale: bars from 100 px above the middle to 100 px below
            Assert.True(Near(image.GetPixel(100, size.Height \ 2 - 90), Settings.WaveformColor1))
            Assert.True(Near(image.GetPixel(100, size.Height \ 2 + 90), Settings.WaveformColor1))
            Assert.True(Near(image.GetPixel(100, size.Height \ 2 - 110), Color.Black))
            ' The marker at 2 s of 5 s is a white line at 2/5 of the width
            Assert.True(Near(image.GetPixel(size.Width * 2 \ 5, 20), Color.White))
            ' The legend: the colour swatch and white text on black
            Assert.True(Near(image.GetPixel(10, size.Height + 19), Settings.WaveformColor1))
            Assert.Contains(Enumerable.Range(20, 100), Function(x) Near(image.GetPixel(x, size.Height + 16), Color.White))
        End Using

        ' With "Draw track boundary lines" off there is no line
        Settings.DrawTrackBoundaries = False
        Try
            BassFunctions.CreateWaveformImage({wfFile}, jpg)
        Finally
            Settings.DrawTrackBoundaries = True
        End Try
        Using image As New Bitmap(jpg)
            Assert.True(Near(image.GetPixel(Settings.WaveformSize.Width * 2 \ 5, 20), Color.Black))
        End Using
    End Sub

    <Fact>
    Public Sub GainAndOffsetReachThePixels()
        Dim folder As String = NewFolder()
        Dim first As String = MakeWaveformFile(folder, "a", 5, 8192, New List(Of Double) From {2.5})
        Dim second As String = MakeWaveformFile(folder, "b", 5, 8192, New List(Of Double) From {2.5})
        Dim jpg As String = Path.Combine(folder, "ab.jpg")

        ' As frmGenerateOptions passes them: volume 150% on the first, offset 40 px on the second
        BassFunctions.CreateWaveformImage({first, second}, jpg, {1.5F, 1}, {1, 1}, {0, 40})

        Using image As New Bitmap(jpg)
            Dim middle As Integer = Settings.WaveformSize.Height \ 2
            ' Each is drawn at half strength; a quarter scale is 50 px, times 1.5 is 75 px
            Dim firstOnly As Color = image.GetPixel(200, middle - 65)
            Assert.True(firstOnly.G > 90 AndAlso firstOnly.R < 40, firstOnly.ToString)
            Dim both As Color = image.GetPixel(200, middle - 40)
            Assert.True(both.G > 40 AndAlso both.R > 90, both.ToString)
            ' The second starts 40 px to the right
            Assert.True(image.GetPixel(30, middle - 40).R < 40)
            Assert.True(image.GetPixel(50, middle - 40).R > 90)
            ' Both are 760 px wide, so the second's track line at 2.5 s is the first's moved 40 px
            Assert.True(Near(image.GetPixel(380, 20), Color.White))
            Assert.True(Near(image.GetPixel(420, 20), Color.White))
        End Using
    End Sub
End Class
