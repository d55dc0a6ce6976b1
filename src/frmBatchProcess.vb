' Lets the user pick a folder and walk it on a BackgroundWorker, optionally through subfolders,
' writing one .wf file per folder that has files and optionally a .jpg beside it. cmdProcess_Click
' copies the form's choices into a WorkerArgs and starts bw. bw_DoWork passes them to the
' recursive ProcessFolder. ProcessFolder sends every log line through ReportProgress, and
' bw_ProgressChanged appends it on the UI thread. The same button becomes Stop, which requests
' cancellation, and settings are loaded on Load and saved on close.
Imports System.ComponentModel
Imports System.IO

Public Class frmBatchProcess
    ''' <summary>
    ''' Snapshot of the options taken when processing starts, so the worker thread never reads the
    ''' controls.
    ''' </summary>
    Private Class WorkerArgs
        Property RootFolder As String
        Property Recursive As Boolean
        Property SkipPreviouslyProcessed As Boolean
        Property CreateImage As Boolean
    End Class

    Private WithEvents bw As New BackgroundWorker

    Private Sub frmBatchProcess_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Both flags must be on before the run, or ReportProgress and CancelAsync would throw.
        With bw
            .WorkerReportsProgress = True
            .WorkerSupportsCancellation = True
        End With

        txtFolder.Text = My.Settings.LastBatchFolder
        chkCreateWaveformImage.Checked = My.Settings.LastBatchGenerateImage
        chkProcessSubfolders.Checked = My.Settings.LastBatchSubfolders
        chkSkipPrevious.Checked = My.Settings.LastBatchSkipprevious

    End Sub

    Private Sub frmBatchProcess_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs, and settings are saved only when the form
        ' actually closes.
        If bw.IsBusy Then
            MsgBox("Folders are currently being processed. Stop processing before closing this form.", MsgBoxStyle.Exclamation, "Processing Busy")
            e.Cancel = True
        Else
            bw.Dispose()

            With My.Settings
                .LastBatchFolder = txtFolder.Text
                .LastBatchGenerateImage = chkCreateWaveformImage.Checked
                .LastBatchSubfolders = chkProcessSubfolders.Checked
                .LastBatchSkipprevious = chkSkipPrevious.Checked
                .Save()
            End With
        End If
    End Sub

    Private Sub txtFolder_Click(sender As Object, e As EventArgs) Handles txtFolder.Click
        Call cmdBrowseFolder.PerformClick()
    End Sub

    Private Sub cmdBrowseFolder_Click(sender As Object, e As EventArgs) Handles cmdBrowseFolder.Click
        If dlgFolder.ShowDialog() = DialogResult.OK Then
            txtFolder.Text = dlgFolder.SelectedPath
        End If
    End Sub

    Private Sub cmdProcess_Click(sender As Object, e As EventArgs) Handles cmdProcess.Click
        ' The caption holds the state. "Stop" and "Stopping..." both start with "Stop", so another
        ' click only repeats the cancel request, and completion resets the caption to "Process".
        If cmdProcess.Text.StartsWith("Stop") Then
            bw.CancelAsync()
            cmdProcess.Text = "Stopping..."
        Else
            If Not String.IsNullOrEmpty(txtFolder.Text) Then
                cmdProcess.Text = "Stop"
                txtProcessingLog.AppendText("Processing started." & vbCrLf)
                bw.RunWorkerAsync(New WorkerArgs With {.RootFolder = txtFolder.Text, .Recursive = chkProcessSubfolders.Checked, .SkipPreviouslyProcessed = chkSkipPrevious.Checked, .CreateImage = chkCreateWaveformImage.Checked})
            End If
        End If
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub bw_DoWork(sender As Object, e As DoWorkEventArgs) Handles bw.DoWork
        Try
            Dim args As WorkerArgs = e.Argument

            ProcessFolder(args.RootFolder, args.CreateImage, args.Recursive, args.SkipPreviouslyProcessed)
        Finally
            ' This runs whether ProcessFolder returns or throws, so a cancel is logged before the
            ' completion handler's line.
            If bw.CancellationPending Then
                bw.ReportProgress(100, "Cancelled" & vbCrLf)
            End If
        End Try
    End Sub

    Private Sub bw_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bw.ProgressChanged
        txtProcessingLog.AppendText(e.UserState.ToString)
    End Sub

    Private Sub bw_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        cmdProcess.Text = "Process"
        ' Exceptions escaping DoWork arrive here rather than being thrown, and "Processing
        ' complete." follows in every case, including after a cancel.
        If e.Error IsNot Nothing Then
            txtProcessingLog.AppendText(String.Format("An error occurred during processing: {0}", e.Error.Message) & vbCrLf)
        End If

        txtProcessingLog.AppendText("Processing complete." & vbCrLf)
    End Sub

    Private Sub ProcessFolder(ByVal foldername As String, ByVal createImage As Boolean, ByVal recursive As Boolean, ByVal skipPrevious As Boolean)
        Dim bf As BassFunctions
        Dim di As New DirectoryInfo(foldername)
        ' The output goes inside the folder, named after parent and folder: C:\Music\Album gives
        ' C:\Music\Album\Music - Album.wf. An existing file of that name is what counts as
        ' previously processed.
        Dim outputFilename = Path.Combine(di.FullName, String.Format("{0}{1}.wf", If(di.Parent Is Nothing, "", di.Parent.Name & " - "), di.Name))
        ' Only folders with files of their own are processed, but subfolders are visited either
        ' way.
        If di.GetFiles.Count > 0 Then
            If File.Exists(outputFilename) AndAlso skipPrevious Then
                ' The indent is two spaces per backslash, so C:\Music\Album, with two backslashes,
                ' gets four spaces plus the format's own space.
                bw.ReportProgress(1, String.Format("Skipping {0} {1} (previously processed)", New String(" "c, di.FullName.ToCharArray.Where(Function(x) x = "\").Count * 2), di.Name) & vbCrLf)
            Else
                bw.ReportProgress(1, String.Format("Processing {0} {1}", New String(" "c, di.FullName.ToCharArray.Where(Function(x) x = "\").Count * 2), di.Name) & vbCrLf)

                ' A failure here is logged, and the walk continues into the subfolders.
                Try
                    bf = New BassFunctions() With {.Filename = outputFilename}
                    bf.ReadTracksFromFolder(foldername)
                    bf.WaveformData = New Un4seen.Bass.Misc.WaveForm(bf.Filename & ".wav")

                    With bf
                        .WaveformData.RenderStart(False, Un4seen.Bass.BASSFlag.BASS_SAMPLE_FLOAT Or Un4seen.Bass.BASSFlag.BASS_STREAM_PRESCAN)
                        .Save(bf.Filename)

                        ' The intermediate .wav is kept only when the DoNotDeleteWave setting is
                        ' on.
                        If Not My.Settings.DoNotDeleteWave Then File.Delete(bf.Filename & ".wav")

                        ' The .jpg is made only if Save produced the output file.
                        If createImage AndAlso File.Exists(bf.Filename) Then
                            BassFunctions.CreateWaveformImage({bf.Filename}, Path.ChangeExtension(bf.Filename, ".jpg"), Nothing, Nothing, Nothing)
                        End If
                    End With
                Catch ex As Exception
                    bw.ReportProgress(1, String.Format("Error processing {0}: {1}", di.Name, ex.Message) & vbCrLf)
                End Try
            End If

        Else
            bw.ReportProgress(1, String.Format("Skipping {0} {1} (empty folder)", New String(" "c, di.FullName.ToCharArray.Where(Function(x) x = "\").Count * 2), di.Name) & vbCrLf)
        End If

        ' Cancellation is checked only between folders, so a folder already being rendered always
        ' finishes.
        If Not bw.CancellationPending Then
            If recursive Then
                ' Folders with the System attribute are not descended into.
                For Each dirinfo In di.GetDirectories.Where(Function(x) (x.Attributes And FileAttributes.System) = 0)
                    Try
                        ProcessFolder(dirinfo.FullName, createImage, recursive, skipPrevious)
                    Catch ex As UnauthorizedAccessException
                        ' A subfolder that can't be listed is logged, and the rest are still processed
                        bw.ReportProgress(1, String.Format("Error processing {0}: {1}", dirinfo.Name, ex.Message) & vbCrLf)
                    End Try

                    ' Leaves the remaining siblings unvisited, and each level of the recursion
                    ' returns the same way.
                    If bw.CancellationPending Then Return
                Next
            End If
        End If
    End Sub
End Class
