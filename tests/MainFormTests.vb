' The main window: start-up state and the CD track selection.

Public Class MainFormTests
    ''' <summary>
    ''' This is the shared default settings object; values written to it here are what frmMain reads
    ''' when it is shown.
    ''' </summary>
    Private Shared ReadOnly Settings As CDWaveform.My.MySettings = CDWaveform.My.MySettings.Default

    <Fact>
    Public Sub TheLastFolderAndWindowSizeComeBackAtStart()
        ' The folder's only file is an empty x.wf, so the waveform list should show just "x".
        Dim album As String = Path.Combine(NewFolder(), "Album")
        Directory.CreateDirectory(album)
        File.WriteAllText(Path.Combine(album, "x.wf"), "")
        Settings.LastTreeNodeSelection = album
        Settings.lastMainFormSize = New Size(700, 600)

        Using main As New frmMain
            main.Show()
            Assert.Equal(album, CType(main.tvFolders.SelectedNode.Tag, DirectoryInfo).FullName)
            Assert.Equal({"x"}, main.lstWaveforms.Items.Cast(Of String))
            Assert.Equal(New Size(700, 600), main.Size)
        End Using
    End Sub

    ''' <summary>
    ''' The test covers track numbers kept in the button's Tag and the caption text, and their reset
    ''' when another drive is chosen.
    ''' </summary>
    <Fact>
    Public Sub ChosenTracksSetTheButtonAndAnotherDriveResetsIt()
        Dim drives As String = NewFolder()
        For Each disc As String In {"Disc A", "Disc B"}
            Directory.CreateDirectory(Path.Combine(drives, disc))
            For track As Integer = 1 To 3
                WriteWav(Path.Combine(drives, disc, String.Format("{0:00}.wav", track)), 0.1, 100, 100)
            Next
        Next
        ' BASS_CD_DRIVES makes each subfolder a drive: in order, lettered from D: and labelled
        ' with the folder name, as the assert below expects.
        Environment.SetEnvironmentVariable("BASS_CD_DRIVES", drives)
        Try
            Using main As New frmMain
                main.Show()
                Assert.Equal({"D: (Disc A)", "E: (Disc B)"}, main.lstCDDrive.Items.Cast(Of String))
                main.lstCDDrive.SelectedIndex = 0

                ' Set up before the click, so that its timer finds frmTracks once it is visible;
                ' list indexes 0 and 2 are tracks 1 and 3.
                WhenShown(Of frmTracks)(Sub(dialog)
                                            dialog.lstTracks.SetSelected(0, True)
                                            dialog.lstTracks.SetSelected(2, True)
                                            dialog.cmdOK.PerformClick()
                                        End Sub)
                main.cmdTrackSelection.PerformClick()

                Assert.Equal("2 Tracks", main.cmdTrackSelection.Text)
                ' Tag holds the chosen 1-based track numbers; Nothing means all tracks.
                Assert.Equal({1, 3}, CType(main.cmdTrackSelection.Tag, List(Of Integer)))

                ' Choosing another drive drops the earlier choice and restores the caption.
                main.lstCDDrive.SelectedIndex = 1
                Assert.Equal("All Tracks", main.cmdTrackSelection.Text)
                Assert.Null(main.cmdTrackSelection.Tag)
            End Using
        Finally
            ' Cleared in Finally so that a failed assert does not leave the variable set for other
            ' tests.
            Environment.SetEnvironmentVariable("BASS_CD_DRIVES", Nothing)
        End Try
    End Sub
End Class
