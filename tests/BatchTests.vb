' Batch folder processing, end to end: a folder of WAV files to .wf to .jpg.

Public Class BatchTests
    ''' <summary>
    ''' Album holds tracks of 1 s and 2 s, and Done already has a waveform file, so one run covers a
    ''' processed folder, a skipped one, and the root, which has only subfolders and so is logged as
    ''' an empty folder.
    ''' </summary>
    <Fact>
    Public Sub EachFolderWithFilesGetsItsWaveformAndImage()
        Dim root As String = NewFolder()
        Dim rootName As String = Path.GetFileName(root)
        Dim album As String = Path.Combine(root, "Album")
        Dim done As String = Path.Combine(root, "Done")
        Directory.CreateDirectory(album)
        Directory.CreateDirectory(done)
        WriteWav(Path.Combine(album, "01.wav"), 1, 8000, 8000)
        WriteWav(Path.Combine(album, "02.wav"), 2, 8000, 8000)
        WriteWav(Path.Combine(done, "01.wav"), 1, 8000, 8000)
        ' This existing file has the name the batch would give Done's waveform, so with "skip
        ' previous" checked the folder is passed over; its length still being 0 at the end shows
        ' it was not rewritten.
        File.WriteAllText(Path.Combine(done, rootName & " - Done.wf"), "")

        Using batch As New frmBatchProcess
            batch.Show()
            batch.txtFolder.Text = root
            batch.chkProcessSubfolders.Checked = True
            batch.chkSkipPrevious.Checked = True
            batch.chkCreateWaveformImage.Checked = True
            batch.cmdProcess.PerformClick()
            ' The loop pumps window messages until the log reports completion or 60 seconds pass;
            ' the asserts run either way.
            Dim until As Date = Date.Now.AddSeconds(60)
            Do While Not batch.txtProcessingLog.Text.Contains("Processing complete.") AndAlso Date.Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop

            Dim log As String = batch.txtProcessingLog.Text
            Dim wfFile As String = Path.Combine(album, rootName & " - Album.wf")
            ' Markers are cumulative track ends: 01.wav ends at 1 s, and 02.wav ends 2 s later, at
            ' 3 s.
            Assert.Equal(New Double() {1, 3}, BassFunctions.Load(wfFile).Markers)
            Assert.True(File.Exists(Path.ChangeExtension(wfFile, ".jpg")))
            ' The joined audio (.wf.wav) must be gone once the .wf and .jpg exist.
            Assert.False(File.Exists(wfFile & ".wav"))
            Assert.Contains(rootName & " (empty folder)", log)
            Assert.Matches("Processing +Album", log)
            Assert.Contains("Done (previously processed)", log)
            Assert.Equal(0L, New FileInfo(Path.Combine(done, rootName & " - Done.wf")).Length)
        End Using
    End Sub
End Class
