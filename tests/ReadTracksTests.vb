' From Folder and From CD: the tracks joined into x.wf.wav, with cumulative end markers.

Public Class ReadTracksTests
    ''' <summary>
    ''' Reads the header at the offsets WriteWav writes: at byte 22 the channel count (must be 2),
    ''' then the 32-bit sample rate (must be 44100), and at byte 40 the size of the data chunk in
    ''' bytes.
    ''' </summary>
    Private Shared Function DataLength(wavFile As String) As Long
        Using reader As New BinaryReader(File.OpenRead(wavFile))
            reader.BaseStream.Seek(22, SeekOrigin.Begin)
            Assert.Equal(2S, reader.ReadInt16())
            Assert.Equal(44100, reader.ReadInt32())
            reader.BaseStream.Seek(40, SeekOrigin.Begin)
            Return reader.ReadInt32()
        End Using
    End Function

    <Fact>
    Public Sub FolderTracksAreJoinedInNameOrderWithCumulativeMarkers()
        Dim folder As String = NewFolder()
        ' b.wav is written first, but the tracks are joined in name order, so a.wav leads.
        WriteWav(Path.Combine(folder, "b.wav"), 3, 1000, 1000)
        ' A mono 22.05 kHz file is joined at 44.1 kHz stereo like the other
        WriteWav(Path.Combine(folder, "a.wav"), 2, 2000, 2000, 22050, 1)
        ' Filename is the .wf path; the joined audio goes to Filename & ".wav".
        Dim bf As New BassFunctions With {.Filename = Path.Combine(NewFolder(), "x.wf")}
        Dim increments As Integer = 0
        ' Counted once per track joined, so two files give 2.
        AddHandler bf.TrackIncrement, Sub() increments += 1

        bf.ReadTracksFromFolder(folder)

        ' Cumulative ends: a.wav is 2 s and b.wav adds 3 s, giving {2, 5}.
        Assert.Equal(New Double() {2, 5}, bf.Markers)
        Assert.Equal(2, increments)
        ' 5 s × 44100 frames × 4 bytes per stereo 16-bit frame = 882000 bytes.
        Assert.Equal(5L * 44100 * 4, DataLength(bf.Filename & ".wav"))
        ' a.wav (level 2000, on both channels) comes first
        Assert.Equal(2000S, BitConverter.ToInt16(File.ReadAllBytes(bf.Filename & ".wav"), 44))
        ' Byte 44 is the first left sample, just after the 44-byte header, and byte 46 is the same
        ' frame's right sample.
        Assert.Equal(2000S, BitConverter.ToInt16(File.ReadAllBytes(bf.Filename & ".wav"), 46))
    End Sub

    <Fact>
    Public Sub FolderSkipsFilesOfOtherTypesAndFilesThatCannotBeRead()
        Dim folder As String = NewFolder()
        WriteWav(Path.Combine(folder, "a.wav"), 1, 1000, 1000)
        File.WriteAllText(Path.Combine(folder, "b.txt"), "not audio")
        ' Neither c.wav, named .wav but not a wave file, nor d.flac can be opened; like b.txt,
        ' they add no marker and no audio.
        File.WriteAllText(Path.Combine(folder, "c.wav"), "not a wave file")
        File.WriteAllText(Path.Combine(folder, "d.flac"), "no decoder here")
        Dim bf As New BassFunctions With {.Filename = Path.Combine(NewFolder(), "x.wf")}

        bf.ReadTracksFromFolder(folder)

        Assert.Equal(New Double() {1}, bf.Markers)
        Assert.Equal(44100L * 4, DataLength(bf.Filename & ".wav"))
    End Sub

    <Fact>
    Public Sub CdTracksAreJoinedInTheChosenOrderOrAll()
        Dim drives As String = NewFolder()
        Dim disc As String = Path.Combine(drives, "Disc")
        Directory.CreateDirectory(disc)
        WriteWav(Path.Combine(disc, "01.wav"), 1, 100, 100)
        WriteWav(Path.Combine(disc, "02.wav"), 2, 200, 200)
        WriteWav(Path.Combine(disc, "03.wav"), 3, 300, 300)
        ' A track that can't be opened as audio, as a data track, is left out
        File.WriteAllText(Path.Combine(disc, "04.wav"), "data track")
        Environment.SetEnvironmentVariable("BASS_CD_DRIVES", drives)
        Try
            Dim chosen As New BassFunctions With {.Filename = Path.Combine(NewFolder(), "x.wf")}
            ' The tracks are joined in list order: track 3 (3 s), then track 4, which can't be
            ' read and so adds no marker, then track 1 (1 s). This gives markers {3, 4}, 4 s of
            ' data, and a first sample of 300 from 03.wav.
            chosen.ReadTracksFromCD(0, New List(Of Integer) From {3, 4, 1})
            Assert.Equal(New Double() {3, 4}, chosen.Markers)
            Assert.Equal(4L * 44100 * 4, DataLength(chosen.Filename & ".wav"))
            Assert.Equal(300S, BitConverter.ToInt16(File.ReadAllBytes(chosen.Filename & ".wav"), 44))

            Dim all As New BassFunctions With {.Filename = Path.Combine(NewFolder(), "y.wf")}
            ' Nothing reads every track in disc order, 1 s + 2 s + 3 s, with 04.wav skipped.
            all.ReadTracksFromCD(0, Nothing)
            Assert.Equal(New Double() {1, 3, 6}, all.Markers)
        Finally
            Environment.SetEnvironmentVariable("BASS_CD_DRIVES", Nothing)
        End Try
    End Sub
End Class
