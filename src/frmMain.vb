' Drives the main window: it rips tracks from a CD drive or reads audio from a folder into a
' single .wav, turns that file into saved waveform data, and lets the user browse, rename, delete
' and render .wf files through a lazily loaded folder tree. ReadCDBackground or
' ReadFolderBackground asks for a save path, disables the form and starts a fresh BackgroundWorker
' with one DoWork handler attached. That handler runs a BassFunctions reader whose TracksRead and
' TrackIncrement events become ReportProgress calls for the progress bar. RunWorkerCompleted then
' renders and saves the waveform on the UI thread, reloads the list and re-enables the form.
' lstWaveforms.Tag holds the folder of the listed files, and My.Settings carries the last
' selections between sessions.
Imports System.ComponentModel
Imports System.IO
Imports Un4seen.Bass
Imports Un4seen.Bass.Misc
Imports Un4seen.Bass.AddOn.Cd
Imports System.Text.RegularExpressions

Public Class frmMain

    'Worker threads
    Private WithEvents bw As BackgroundWorker

    'Events
    Private Sub frmMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' SelectedIndex is -1 when nothing is selected; FindCDDrive then passes -1 back, which
        ' simply leaves no drive selected.
        My.Settings.lastDriveNumber = lstCDDrive.SelectedIndex

        ' BASS is stopped and freed only after the settings above are saved.
        Bass.BASS_Stop()
        Bass.BASS_Free()
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Initialize Bass library
        InitBass()

        'Get a listing of active drives
        FindCDDrive()

        'Populate the treeview
        PopulateTreeview()

        'Reset form settings
        Me.Size = My.Settings.lastMainFormSize
        ' Centering runs after the saved size is applied, so it uses the restored dimensions.
        Me.CenterToScreen()

        If Not String.IsNullOrEmpty(My.Settings.lastFolderSelection) Then
            dlgReadFolder.SelectedPath = My.Settings.lastFolderSelection
            txtFolderName.Text = My.Settings.lastFolderSelection
        End If

        If Not String.IsNullOrEmpty(My.Settings.lastSaveWaveform) Then
            dlgSaveWaveform.InitialDirectory = My.Settings.lastSaveWaveform
        End If

        If Not String.IsNullOrEmpty(My.Settings.LastSaveImage) Then
            dlgSaveImage.InitialDirectory = My.Settings.LastSaveImage
        End If

        ' This needs PopulateTreeview to have added the root drive nodes first, because
        ' SelectTreeNode walks down from them.
        If Not String.IsNullOrEmpty(My.Settings.LastTreeNodeSelection) Then
            SelectTreeNode(My.Settings.LastTreeNodeSelection)
        End If

        'Verify which drives are available
        cmdProcessFolder.Enabled = Not (String.IsNullOrEmpty(txtFolderName.Text))
        ' Button states are set from whatever selections the steps above restored.
        cmdProcessCD.Enabled = Not (IsNothing(lstCDDrive.SelectedItem))
    End Sub

    Private Sub frmMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        'Maximizing the window is considered resizing
        My.Settings.lastMainFormSize = Me.Size
    End Sub

    Private Sub mnuEjectCD_Click(sender As Object, e As EventArgs) Handles mnuEjectCD.Click
        Dim bf As New BassFunctions

        If lstCDDrive.SelectedItem IsNot Nothing Then
            ' Entries are built by FindCDDrive as "X: (product)", so the first two characters give
            ' the drive letter with its colon.
            bf.EjectCD(lstCDDrive.SelectedItem.ToString.Substring(0, 2))
        End If
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuReprocessWAV_Click(sender As Object, e As EventArgs) Handles mnuReprocessWAV.Click
        If dlgReprocessWAV.ShowDialog = DialogResult.OK Then
            Try
                ' Reprocessing runs synchronously on the UI thread; Finally re-enables the form
                ' even if it throws.
                DisableForm()
                ReprocessWAV(dlgReprocessWAV.FileName)
            Finally
                EnableForm()
            End Try
        End If
    End Sub

    Private Sub mnuBatchFolderProcessing_Click(sender As Object, e As EventArgs) Handles mnuBatchFolderProcessing.Click
        Dim fbatch As New frmBatchProcess

        fbatch.ShowDialog(Me)
    End Sub
    Private Sub mnuGenerateWithOptions_Click(sender As Object, e As EventArgs) Handles mnuGenerateWithOptions.Click
        Dim files As New List(Of String)

        For Each item As Object In lstWaveforms.SelectedItems
            ' List items hold file names without extension, and Tag holds the folder set by
            ' LoadWaveforms, so the full path is rebuilt by adding ".wf".
            Dim fn As String = item

            files.Add(Path.Combine(lstWaveforms.Tag, fn + ".wf"))
        Next

        If files.Count <> 0 Then
            Dim fGenOptions As New frmGenerateOptions(files.ToArray)

            fGenOptions.ShowDialog(Me)
        End If
    End Sub

    Private Sub mnuOptions_Click(sender As Object, e As EventArgs) Handles mnuOptions.Click
        Dim fOptions As New frmOptions

        fOptions.ShowDialog(Me)
    End Sub

    Private Sub mnuWebSite_Click(sender As Object, e As EventArgs) Handles mnuWebSite.Click
        Process.Start(My.Settings.WebSiteURL)
    End Sub

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click
        Dim fAbout As New AboutBox

        fAbout.ShowDialog(Me)
    End Sub

    Private Sub mnuRename_Click(sender As Object, e As EventArgs) Handles mnuRename.Click
        If lstWaveforms.SelectedItems.Count = 1 Then
            ' InputBox returns an empty string on Cancel, and the check below then skips the
            ' rename.
            Dim newFilename As String = InputBox("Enter the new waveform file name", "Rename file", lstWaveforms.SelectedItem.ToString)

            If Not String.IsNullOrEmpty(newFilename) Then
                ' The comparison ignores case, so "Track1" becomes "Track1.wf" while "Track1.WF"
                ' is kept as typed.
                If Not newFilename.EndsWith(".wf", StringComparison.CurrentCultureIgnoreCase) Then
                    newFilename = newFilename & ".wf"
                End If

                ' File.Move raises an IOException if a file with the new name already exists in
                ' the folder.
                File.Move(Path.Combine(lstWaveforms.Tag.ToString(), lstWaveforms.SelectedItem.ToString() & ".wf"), Path.Combine(lstWaveforms.Tag.ToString(), newFilename))

                LoadWaveforms()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(sender As Object, e As EventArgs) Handles mnuDelete.Click
        If lstWaveforms.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' The plural suffix follows the count, so one selection asks about "1 waveform file" and
        ' three about "3 waveform files".
        If MsgBox($"Are you sure you want to delete {lstWaveforms.SelectedItems.Count} waveform file{IIf(lstWaveforms.SelectedItems.Count = 1, "", "s")}?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Delete files") = MsgBoxResult.Yes Then
            For Each item As Object In lstWaveforms.SelectedItems
                ' Files go to the Recycle Bin, and only error dialogs are shown.
                My.Computer.FileSystem.DeleteFile(Path.Combine(lstWaveforms.Tag.ToString, item.ToString & ".wf"), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
            Next

            LoadWaveforms()
        End If
    End Sub

    Private Sub lstCDDrive_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCDDrive.SelectedIndexChanged
        'Verify which drives are available
        cmdProcessCD.Enabled = Not (IsNothing(lstCDDrive.SelectedItem))

        'Reset selected track selection
        cmdTrackSelection.Text = "All Tracks"
        ' A Nothing Tag means all tracks; ReadCDBackground's TryCast turns it into a Nothing track
        ' list.
        cmdTrackSelection.Tag = Nothing
    End Sub

    Private Sub cmdTrackSelection_Click(sender As Object, e As EventArgs) Handles cmdTrackSelection.Click
        ' The list index doubles as the BASS drive index because FindCDDrive adds drives in
        ' BASS_CD_GetInfos order.
        If (Not lstCDDrive.SelectedItem Is Nothing AndAlso BassCd.BASS_CD_IsReady(lstCDDrive.SelectedIndex)) Then
            Dim fTracks As New frmTracks(lstCDDrive.SelectedIndex)

            If fTracks.ShowDialog(Me) = DialogResult.OK Then
                Dim tracksOK As New List(Of Integer)

                For Each item As Object In fTracks.lstTracks.SelectedItems
                    Dim itemString As String = item

                    ' The trailing digits of each selected item are taken as the track number, and
                    ' the assignment converts them to Integer, so an item ending in "07" adds 7.
                    tracksOK.Add(Regex.Match(itemString, "(\d+)$").Groups(1).Value)
                Next
                cmdTrackSelection.Text = String.Format("{0} Tracks", tracksOK.Count)
                ' The list stored in Tag is read back by ReadCDBackground when the rip starts.
                cmdTrackSelection.Tag = tracksOK
            End If
        End If
    End Sub

    Private Sub cmdProcessCD_Click(sender As Object, e As EventArgs) Handles cmdProcessCD.Click
        'Read the CD if it's ready
        If Not lstCDDrive.SelectedItem Is Nothing AndAlso BassCd.BASS_CD_IsReady(lstCDDrive.SelectedIndex) Then
            ReadCDBackground()
        End If
    End Sub

    ''' <summary>
    ''' Also bound to clicks on the text box, so clicking the path opens the folder dialog.
    ''' </summary>
    Private Sub cmdBrowseFolder_Click(sender As Object, e As EventArgs) Handles cmdBrowseFolder.Click, txtFolderName.Click
        If dlgReadFolder.ShowDialog() = DialogResult.OK Then
            txtFolderName.Text = dlgReadFolder.SelectedPath
            My.Settings.lastFolderSelection = dlgReadFolder.SelectedPath
        End If

        cmdProcessFolder.Enabled = Not (String.IsNullOrEmpty(txtFolderName.Text))
    End Sub

    Private Sub cmdProcessFolder_Click(sender As Object, e As EventArgs) Handles cmdProcessFolder.Click
        'Read the tracks from the folder
        ReadFolderBackground()
    End Sub

    Private Sub tvFolders_BeforeExpand(sender As Object, e As TreeViewCancelEventArgs) Handles tvFolders.BeforeExpand
        'Clears all child nodes, retrieves any non-hidden folders, and populates the treeview with the same
        If e.Node.Nodes.Count = 1 AndAlso e.Node.Nodes(0).Text = "" Then
            e.Node.Nodes.Clear()
            Try
                PopulateSubnode(CType(e.Node.Tag, DirectoryInfo).GetDirectories(), e.Node)
            Catch ex As Exception
                ' If the directory can't be read, expansion is cancelled; the placeholder is
                ' already gone, so the node then shows no children.
                e.Cancel = True
            End Try
        End If
    End Sub

    Private Sub tvFolders_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvFolders.AfterSelect
        'Load the waveform files that exist within this folder
        Try
            ' Any failure, such as an unreadable folder, is ignored and the list keeps its
            ' previous contents.
            LoadWaveforms(CType(e.Node.Tag, DirectoryInfo).FullName)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lstWaveforms_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstWaveforms.SelectedIndexChanged
        ' Rendering is allowed only for one to four selected waveforms.
        cmdRenderWaveform.Enabled = ((lstWaveforms.SelectedIndices.Count > 0) AndAlso (Not lstWaveforms.SelectedIndices.Count > 4))
        mnuGenerateWithOptions.Enabled = ((lstWaveforms.SelectedIndices.Count > 0) AndAlso (Not lstWaveforms.SelectedIndices.Count > 4))
    End Sub

    Private Sub lstWaveforms_KeyUp(sender As Object, e As KeyEventArgs) Handles lstWaveforms.KeyUp
        If e.KeyCode = Keys.Delete Then
            ' Delete and F2 reuse the menu handlers, including the confirmation prompt and the
            ' rename dialog.
            Call mnuDelete_Click(sender, EventArgs.Empty)
        End If

        If e.KeyCode = Keys.F2 Then
            Call mnuRename_Click(sender, EventArgs.Empty)
        End If
    End Sub

    Private Sub cmdRenderWaveform_Click(sender As Object, e As EventArgs) Handles cmdRenderWaveform.Click
        Dim files As New List(Of String)

        For Each item As Object In lstWaveforms.SelectedItems
            Dim fn As String = item

            files.Add(Path.Combine(lstWaveforms.Tag, fn + ".wf"))
        Next

        ' The save dialog is shown only when at least one waveform is selected.
        If files.Count <> 0 AndAlso dlgSaveImage.ShowDialog() = DialogResult.OK Then
            My.Settings.LastSaveImage = Path.GetDirectoryName(dlgSaveImage.FileName)
            BassFunctions.CreateWaveformImage(files.ToArray, dlgSaveImage.FileName, Nothing, Nothing, Nothing)
            ' The saved image opens in whatever application the shell associates with its type.
            Process.Start(dlgSaveImage.FileName)
        End If
    End Sub

    'BackgroundWorker events
    Private Sub bw_DoWorkCD(sender As Object, e As DoWorkEventArgs)
        ' Runs on the worker thread; the argument is the DoWorkCDArgs built in ReadCDBackground.
        Dim args As DoWorkCDArgs = e.Argument

        Dim bf As New BassFunctions
        ' Filename is a base path: the .wav, waveform and saved data are all derived from it in
        ' RunWorkerCompleted.
        bf.Filename = args.SavePath

        Try
            ' The reader's events are relayed through ReportProgress, so the progress bar is
            ' updated on the UI thread.
            AddHandler bf.TracksRead, AddressOf TracksReadHandler
            AddHandler bf.TrackIncrement, AddressOf TrackIncrementHandler

            bf.ReadTracksFromCD(args.DriveIndex, args.TrackSequence)

        Finally
            ' Handlers are removed even if reading throws; the exception then reaches
            ' RunWorkerCompleted as e.Error.
            RemoveHandler bf.TracksRead, AddressOf TracksReadHandler
            RemoveHandler bf.TrackIncrement, AddressOf TrackIncrementHandler
        End Try

        ' Ejecting happens only after a read that did not throw, since an exception leaves this
        ' method before this point.
        If My.Settings.EjectCDAfterProcessing = True Then
            bf.EjectCD(args.DriveLetter)
        End If

        e.Result = bf
    End Sub
    Private Sub bw_DoWorkFolder(sender As Object, e As DoWorkEventArgs)
        ' Index 0 is the source folder and index 1 the save path, matching the array built in
        ' ReadFolderBackground.
        Dim args As Object() = e.Argument

        Dim bf As New BassFunctions
        bf.Filename = args(1)

        Try
            AddHandler bf.TracksRead, AddressOf TracksReadHandler
            AddHandler bf.TrackIncrement, AddressOf TrackIncrementHandler
            bf.ReadTracksFromFolder(args(0))
        Finally
            RemoveHandler bf.TracksRead, AddressOf TracksReadHandler
            RemoveHandler bf.TrackIncrement, AddressOf TrackIncrementHandler
        End Try

        e.Result = bf
    End Sub
    Private Sub bw_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bw.ProgressChanged
        ' The percentage carries a message: 0 means one track finished, and any other value is the
        ' total track count sent by TracksRead.
        If e.ProgressPercentage = 0 Then
            'Track processed
            pbReading.Increment(1)
        Else
            With pbReading
                If .Value > e.ProgressPercentage Then
                    .Value = e.ProgressPercentage
                End If
                ' One extra step is reserved for the increment after rendering; for 12 tracks
                ' Maximum is 13, and Increment never goes past Maximum.
                .Maximum = e.ProgressPercentage + 1
            End With
        End If
    End Sub
    ''' <summary>
    ''' Runs on the UI thread, so the rendering and file work below block the window until they
    ''' finish.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        Try
            If e.Error IsNot Nothing Then
                MsgBox($"An error occurred while processing: {e.Error.Message}.", MsgBoxStyle.Exclamation, "Error while processing")
            Else
                Dim bf As BassFunctions = e.Result
                ' The reader leaves its audio at the base path plus ".wav".
                bf.WaveformData = New WaveForm(bf.Filename + ".wav")

                With bf
                    ' Passing False to RenderStart renders in the calling thread, so the data is
                    ' complete before it is saved on the next line.
                    .WaveformData.RenderStart(False, BASSFlag.BASS_SAMPLE_FLOAT Or BASSFlag.BASS_STREAM_PRESCAN)
                    .WaveformData.WaveFormSaveToFile(bf.Filename)
                    .Save(bf.Filename)
                End With

                pbReading.Increment(1)

                ' The .wav is removed only after the waveform data has been saved from it.
                CleanUpWaveFile(bf.Filename)

                'Put progress bar back
                pbReading.Value = 0

                'Reload the files for the currently selected treeview node
                LoadWaveforms()
            End If
        Finally
            'Gracefully detach the handlers so that processing can be done again
            RemoveHandler bw.DoWork, AddressOf bw_DoWorkCD
            ' Both handlers are removed because this method doesn't track which one was attached;
            ' removing one that isn't attached does nothing.
            RemoveHandler bw.DoWork, AddressOf bw_DoWorkFolder

            'Put main UI back
            EnableForm()
        End Try
    End Sub

    'Bass functions
    Private Sub InitBass()
        'Bass Library
        'Reference: https://www.radio42.com/bass/?w=docs&doc=c%23
        'Download: https://www.un4seen.com/files/bass24.zip
        'Initialize the output device
        'Setup output - default device (the device is automatically freed when your app exits).
        If Not Bass.BASS_Init(1, 44100, 0, Me.Handle) Then
            ' A failed init only shows a message; loading continues.
            MsgBox("BASS-Init failed!", MsgBoxStyle.Critical, "Startup error")
        End If

        'Initialize secondary drivers
        If Not Bass.BASS_Start() Then
            MsgBox("BASS could not be started!", MsgBoxStyle.Critical, "Startup error")
        End If
    End Sub
    Private Sub FindCDDrive()
        ' Each list position matches the BASS drive index, which later code passes straight to
        ' BassCd calls.
        Dim bcds() As BASS_CD_INFO = BassCd.BASS_CD_GetInfos()

        lstCDDrive.Items.Clear()
        For i = 0 To bcds.Count - 1
            lstCDDrive.Items.Add($"{bcds(i).DriveLetter}: ({bcds(i).product})")
        Next

        ' The saved drive is restored only if that index still exists, such as when fewer drives
        ' are now present.
        If My.Settings.lastDriveNumber < lstCDDrive.Items.Count Then
            lstCDDrive.SelectedIndex = My.Settings.lastDriveNumber
        End If
    End Sub

    'File/Directory functions
    Private Sub PopulateTreeview()
        Dim rtNode As TreeNode

        'Populate tree structure with hard drives in the system
        For Each cDrive In My.Computer.FileSystem.Drives
            rtNode = New TreeNode(cDrive.ToString)
            rtNode.Name = cDrive.ToString
            rtNode.Tag = cDrive.RootDirectory

            ' IsReady is checked first so empty or unavailable drives are not enumerated, and
            ' MoveNext stops at the first subdirectory instead of listing them all.
            If cDrive.IsReady AndAlso cDrive.RootDirectory.EnumerateDirectories.GetEnumerator.MoveNext Then
                'has child directories
                rtNode.Nodes.Add("")
            End If
            tvFolders.Nodes.Add(rtNode)
        Next
    End Sub
    ''' <summary>
    ''' Each node's Name is the folder name so that SelectTreeNode can find it with Nodes.Find.
    ''' </summary>
    Private Sub PopulateSubnode(folders As DirectoryInfo(), parent As TreeNode)
        Dim rtSubnode As TreeNode

        'Populate sub nodes with relevant folders
        For i = 0 To folders.Count - 1
            rtSubnode = New TreeNode(folders(i).Name)
            rtSubnode.Name = folders(i).Name
            rtSubnode.Tag = folders(i)
            Try
                ' A folder that can't be enumerated still gets a placeholder, so its expansion is
                ' attempted and then cancelled by BeforeExpand.
                If folders(i).EnumerateDirectories().GetEnumerator.MoveNext Then
                    'has child directories
                    rtSubnode.Nodes.Add("")
                End If
            Catch ex As Exception
                'Users (for some reason) don't have access to this folder.
                rtSubnode.Nodes.Add("")
            End Try

            parent.Nodes.Add(rtSubnode)
        Next
    End Sub
    'Load the specified treeview node path
    '  to expand the folder tree up to the currently selected folder
    Private Sub SelectTreeNode(selectedPath As String)
        'Build the tree nodes, loading from parent to leaf
        Dim diNavigateFolders As New Stack(Of String)
        ' For "C:\Music\Rock" the loop pushes "Rock" and then "Music", and the root "C:\" goes on
        ' top, so pops run from root to leaf.
        Dim diFolder As New DirectoryInfo(selectedPath)
        Do While diFolder.Parent IsNot Nothing
            diNavigateFolders.Push(diFolder.Name)
            diFolder = diFolder.Parent
        Loop
        'Push the root path here
        diNavigateFolders.Push(Path.GetPathRoot(selectedPath))

        If diNavigateFolders.Count <> 0 Then
            Dim tnNode As TreeNode = Nothing
            Dim tnLevel() As TreeNode
            ' The stack always holds at least the root, so this first Pop has a value.
            Dim diNode As String = diNavigateFolders.Pop

            'Find child folders until found or no more in the selected path
            tnLevel = tvFolders.Nodes.Find(diNode, False)
            If tnLevel.Length > 0 Then
                tnNode = tnLevel(0)
                ' Expanding fires BeforeExpand, which loads the children that the next Find
                ' searches.
                tnNode.Expand()

                'Find each subdirectory
                Do While diNavigateFolders.Count <> 0
                    diNode = diNavigateFolders.Pop

                    tnLevel = tnLevel(0).Nodes.Find(diNode, False)
                    If tnLevel.Length = 0 Then
                        ' The walk stops at the first folder that no longer exists, leaving the
                        ' deepest match selected.
                        Exit Do
                    Else
                        tnNode = tnLevel(0)
                        tnNode.Expand()
                    End If
                Loop
            End If
            If tnNode IsNot Nothing Then
                ' Setting SelectedNode fires AfterSelect, which loads that folder's waveform list.
                tvFolders.SelectedNode = tnNode

                tnNode.EnsureVisible()
                tvFolders.Select()
            End If
        End If
    End Sub
    Private Sub LoadWaveforms()
        'Reload the files for the currently selected treeview node
        If tvFolders.SelectedNode IsNot Nothing Then
            LoadWaveforms(CType(tvFolders.SelectedNode.Tag, DirectoryInfo).FullName)
        End If
    End Sub
    Private Sub LoadWaveforms(folderPath As String)
        ' The list is cleared first, so if reading the folder fails it stays empty, while Tag and
        ' the saved setting keep their previous values.
        lstWaveforms.Items.Clear()

        Try
            For Each waveformFilename In Directory.GetFiles(folderPath, "*.wf")
                lstWaveforms.Items.Add(Path.GetFileNameWithoutExtension(waveformFilename))
            Next

            My.Settings.LastTreeNodeSelection = folderPath
            lstWaveforms.Tag = folderPath
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CleanUpWaveFile(filename As String)
        'Remove wav file after processing
        If My.Settings.DoNotDeleteWave = False Then
            ' Deletes the base name plus ".wav", the same file RunWorkerCompleted rendered from.
            File.Delete(filename & ".wav")
        End If
    End Sub

    'Reading functions 
    Private Sub ReadCDBackground()
        With pbReading
            ' The bar is reset to 1 of 100 before the dialog, even if the user then cancels.
            .Value = 0
            .Maximum = 100
            .Increment(1)
        End With

        If dlgSaveWaveform.ShowDialog = DialogResult.OK Then
            Dim savePath As String

            savePath = dlgSaveWaveform.FileName
            My.Settings.lastSaveWaveform = Path.GetDirectoryName(savePath)
            DisableForm()

            bw = New BackgroundWorker
            bw.WorkerReportsProgress = True
            AddHandler bw.DoWork, AddressOf bw_DoWorkCD
            ' A Nothing track list means all tracks, and the first two characters of the item give
            ' a letter such as "D:" for ejecting.
            bw.RunWorkerAsync(New DoWorkCDArgs(lstCDDrive.SelectedIndex, TryCast(cmdTrackSelection.Tag, List(Of Integer)), lstCDDrive.SelectedItem.ToString.Substring(0, 2), savePath))
        End If
    End Sub
    ''' <summary>
    ''' Bundles the CD job's inputs so they fit through the single argument of RunWorkerAsync.
    ''' </summary>
    Private Class DoWorkCDArgs
        Public Sub New()
        End Sub
        Public Sub New(index As Integer, tracks As List(Of Integer), letter As String, path As String)
            Me.DriveIndex = index
            Me.TrackSequence = tracks
            Me.DriveLetter = letter
            Me.SavePath = path
        End Sub
        Public Property DriveIndex As Integer
        Public Property DriveLetter As String
        Public Property TrackSequence As List(Of Integer)
        Public Property SavePath As String
    End Class

    Private Sub ReadFolderBackground()
        With pbReading
            .Value = 0
            .Maximum = 100
            .Increment(1)
        End With

        If dlgSaveWaveform.ShowDialog = DialogResult.OK Then
            Dim savePath As String

            savePath = dlgSaveWaveform.FileName
            My.Settings.lastSaveWaveform = Path.GetDirectoryName(savePath)
            DisableForm()

            bw = New BackgroundWorker
            bw.WorkerReportsProgress = True
            AddHandler bw.DoWork, AddressOf bw_DoWorkFolder
            ' The element order must match the indices read in bw_DoWorkFolder.
            bw.RunWorkerAsync(New Object() {txtFolderName.Text, savePath})
        End If
    End Sub

    'Reprocess trackname.wav
    Private Sub ReprocessWAV(filename As String)
        'Generate waveform data from given file
        Dim bf As New BassFunctions
        bf.WaveformData = New WaveForm(filename)
        ' TrimEnd removes any trailing run of the characters '.', 'w', 'a' and 'v', so
        ' "track01.wav" becomes "track01".
        bf.Filename = filename.TrimEnd(".wav".ToCharArray)

        With bf
            ' Unlike the CD and folder paths, the source .wav is left in place after reprocessing.
            .WaveformData.RenderStart(False, BASSFlag.BASS_SAMPLE_FLOAT Or BASSFlag.BASS_STREAM_PRESCAN)
            .WaveformData.WaveFormSaveToFile(bf.Filename)
            .Save(bf.Filename)
        End With
    End Sub

    Private Sub DisableForm()
        mnuMain.Enabled = False
        grpRip.Enabled = False
        grpFiles.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the disabled controls and wait cursor repaint before long work begins.
        Application.DoEvents()
    End Sub
    Private Sub EnableForm()
        mnuMain.Enabled = True
        grpRip.Enabled = True
        grpFiles.Enabled = True
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub TracksReadHandler(tracks As Integer)
        ' Called on the worker thread; ReportProgress hands the count to bw_ProgressChanged on the
        ' UI thread, where a count of 0 would read as a track increment.
        Call bw.ReportProgress(tracks)
    End Sub
    Private Sub TrackIncrementHandler()
        ' Zero is the value bw_ProgressChanged treats as "one track done".
        Call bw.ReportProgress(0)
    End Sub

End Class
