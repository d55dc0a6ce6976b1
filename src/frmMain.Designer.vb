<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cmdProcessCD = New System.Windows.Forms.Button()
        Me.pbReading = New System.Windows.Forms.ProgressBar()
        Me.tabsGenerate = New System.Windows.Forms.TabControl()
        Me.tabFromCD = New System.Windows.Forms.TabPage()
        Me.cmdTrackSelection = New System.Windows.Forms.Button()
        Me.lstCDDrive = New System.Windows.Forms.ComboBox()
        Me.tabFromFolder = New System.Windows.Forms.TabPage()
        Me.cmdProcessFolder = New System.Windows.Forms.Button()
        Me.cmdBrowseFolder = New System.Windows.Forms.Button()
        Me.txtFolderName = New System.Windows.Forms.TextBox()
        Me.dlgReadFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.dlgSaveWaveform = New System.Windows.Forms.SaveFileDialog()
        Me.dlgSaveImage = New System.Windows.Forms.SaveFileDialog()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEjectCD = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReprocessWAV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBatchFolderProcessing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGenerateWithOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWebSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpFiles = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlWaveforms = New System.Windows.Forms.SplitContainer()
        Me.tvFolders = New System.Windows.Forms.TreeView()
        Me.lstWaveforms = New System.Windows.Forms.ListBox()
        Me.mnuWaveforms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdRenderWaveform = New System.Windows.Forms.Button()
        Me.grpRip = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dlgReprocessWAV = New System.Windows.Forms.OpenFileDialog()
        Me.tabsGenerate.SuspendLayout()
        Me.tabFromCD.SuspendLayout()
        Me.tabFromFolder.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.grpFiles.SuspendLayout()
        CType(Me.pnlWaveforms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWaveforms.Panel1.SuspendLayout()
        Me.pnlWaveforms.Panel2.SuspendLayout()
        Me.pnlWaveforms.SuspendLayout()
        Me.mnuWaveforms.SuspendLayout()
        Me.grpRip.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdProcessCD
        '
        Me.cmdProcessCD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdProcessCD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcessCD.Location = New System.Drawing.Point(418, 6)
        Me.cmdProcessCD.Name = "cmdProcessCD"
        Me.cmdProcessCD.Size = New System.Drawing.Size(75, 23)
        Me.cmdProcessCD.TabIndex = 1
        Me.cmdProcessCD.Text = "Process"
        Me.cmdProcessCD.UseVisualStyleBackColor = True
        '
        'pbReading
        '
        Me.pbReading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbReading.Location = New System.Drawing.Point(10, 118)
        Me.pbReading.Name = "pbReading"
        Me.pbReading.Size = New System.Drawing.Size(501, 23)
        Me.pbReading.TabIndex = 3
        '
        'tabsGenerate
        '
        Me.tabsGenerate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabsGenerate.Controls.Add(Me.tabFromCD)
        Me.tabsGenerate.Controls.Add(Me.tabFromFolder)
        Me.tabsGenerate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabsGenerate.Location = New System.Drawing.Point(6, 51)
        Me.tabsGenerate.Name = "tabsGenerate"
        Me.tabsGenerate.SelectedIndex = 0
        Me.tabsGenerate.Size = New System.Drawing.Size(507, 62)
        Me.tabsGenerate.TabIndex = 2
        '
        'tabFromCD
        '
        Me.tabFromCD.Controls.Add(Me.cmdTrackSelection)
        Me.tabFromCD.Controls.Add(Me.lstCDDrive)
        Me.tabFromCD.Controls.Add(Me.cmdProcessCD)
        Me.tabFromCD.Location = New System.Drawing.Point(4, 22)
        Me.tabFromCD.Name = "tabFromCD"
        Me.tabFromCD.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFromCD.Size = New System.Drawing.Size(499, 36)
        Me.tabFromCD.TabIndex = 0
        Me.tabFromCD.Text = "From CD"
        Me.tabFromCD.UseVisualStyleBackColor = True
        '
        'cmdTrackSelection
        '
        Me.cmdTrackSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTrackSelection.Location = New System.Drawing.Point(337, 6)
        Me.cmdTrackSelection.Name = "cmdTrackSelection"
        Me.cmdTrackSelection.Size = New System.Drawing.Size(75, 23)
        Me.cmdTrackSelection.TabIndex = 2
        Me.cmdTrackSelection.Text = "All Tracks"
        Me.cmdTrackSelection.UseVisualStyleBackColor = True
        '
        'lstCDDrive
        '
        Me.lstCDDrive.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstCDDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstCDDrive.FormattingEnabled = True
        Me.lstCDDrive.Location = New System.Drawing.Point(6, 6)
        Me.lstCDDrive.Name = "lstCDDrive"
        Me.lstCDDrive.Size = New System.Drawing.Size(325, 21)
        Me.lstCDDrive.TabIndex = 0
        '
        'tabFromFolder
        '
        Me.tabFromFolder.Controls.Add(Me.cmdProcessFolder)
        Me.tabFromFolder.Controls.Add(Me.cmdBrowseFolder)
        Me.tabFromFolder.Controls.Add(Me.txtFolderName)
        Me.tabFromFolder.Location = New System.Drawing.Point(4, 22)
        Me.tabFromFolder.Name = "tabFromFolder"
        Me.tabFromFolder.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFromFolder.Size = New System.Drawing.Size(499, 36)
        Me.tabFromFolder.TabIndex = 1
        Me.tabFromFolder.Text = "From Folder"
        Me.tabFromFolder.UseVisualStyleBackColor = True
        '
        'cmdProcessFolder
        '
        Me.cmdProcessFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdProcessFolder.Enabled = False
        Me.cmdProcessFolder.Location = New System.Drawing.Point(418, 6)
        Me.cmdProcessFolder.Name = "cmdProcessFolder"
        Me.cmdProcessFolder.Size = New System.Drawing.Size(75, 23)
        Me.cmdProcessFolder.TabIndex = 2
        Me.cmdProcessFolder.Text = "Process"
        Me.cmdProcessFolder.UseVisualStyleBackColor = True
        '
        'cmdBrowseFolder
        '
        Me.cmdBrowseFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowseFolder.Location = New System.Drawing.Point(388, 6)
        Me.cmdBrowseFolder.Name = "cmdBrowseFolder"
        Me.cmdBrowseFolder.Size = New System.Drawing.Size(24, 22)
        Me.cmdBrowseFolder.TabIndex = 1
        Me.cmdBrowseFolder.Text = "..."
        Me.cmdBrowseFolder.UseVisualStyleBackColor = True
        '
        'txtFolderName
        '
        Me.txtFolderName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFolderName.Location = New System.Drawing.Point(6, 6)
        Me.txtFolderName.Name = "txtFolderName"
        Me.txtFolderName.ReadOnly = True
        Me.txtFolderName.Size = New System.Drawing.Size(376, 20)
        Me.txtFolderName.TabIndex = 0
        '
        'dlgSaveWaveform
        '
        Me.dlgSaveWaveform.DefaultExt = "wf"
        Me.dlgSaveWaveform.Filter = "Waveform files|*.wf|All Files|*.*"
        '
        'dlgSaveImage
        '
        Me.dlgSaveImage.DefaultExt = "jpg"
        Me.dlgSaveImage.Filter = "JPG files|*.jpg|All files|*.*"
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTools, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(545, 24)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEjectCD, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuEjectCD
        '
        Me.mnuEjectCD.Name = "mnuEjectCD"
        Me.mnuEjectCD.Size = New System.Drawing.Size(118, 22)
        Me.mnuEjectCD.Text = "&Eject CD"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(118, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBatchFolderProcessing, Me.mnuReprocessWAV, Me.mnuGenerateWithOptions, Me.mnuOptions})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(47, 20)
        Me.mnuTools.Text = "&Tools"
        '
        'mnuReprocessWAV
        '
        Me.mnuReprocessWAV.Name = "mnuReprocessWAV"
        Me.mnuReprocessWAV.Size = New System.Drawing.Size(200, 22)
        Me.mnuReprocessWAV.Text = "&Reprocess WF.WAV"
        '
        'mnuBatchFolderProcessing
        '
        Me.mnuBatchFolderProcessing.Name = "mnuBatchFolderProcessing"
        Me.mnuBatchFolderProcessing.Size = New System.Drawing.Size(200, 22)
        Me.mnuBatchFolderProcessing.Text = "&Batch Folder Processing"
        '
        'mnuGenerateWithOptions
        '
        Me.mnuGenerateWithOptions.Enabled = False
        Me.mnuGenerateWithOptions.Name = "mnuGenerateWithOptions"
        Me.mnuGenerateWithOptions.Size = New System.Drawing.Size(200, 22)
        Me.mnuGenerateWithOptions.Text = "&Generate (w/options)"
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(200, 22)
        Me.mnuOptions.Text = "&Options"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWebSite, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuWebSite
        '
        Me.mnuWebSite.Name = "mnuWebSite"
        Me.mnuWebSite.Size = New System.Drawing.Size(119, 22)
        Me.mnuWebSite.Text = "&Web site"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(119, 22)
        Me.mnuAbout.Text = "&About"
        '
        'grpFiles
        '
        Me.grpFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpFiles.Controls.Add(Me.Label2)
        Me.grpFiles.Controls.Add(Me.pnlWaveforms)
        Me.grpFiles.Controls.Add(Me.cmdRenderWaveform)
        Me.grpFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFiles.Location = New System.Drawing.Point(16, 180)
        Me.grpFiles.Name = "grpFiles"
        Me.grpFiles.Size = New System.Drawing.Size(517, 280)
        Me.grpFiles.TabIndex = 9
        Me.grpFiles.TabStop = False
        Me.grpFiles.Text = "Visualize"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(415, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Select 1-4 waveform files and click Generate to create an image of the waveform " & _
    "data."
        '
        'pnlWaveforms
        '
        Me.pnlWaveforms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlWaveforms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlWaveforms.Location = New System.Drawing.Point(6, 51)
        Me.pnlWaveforms.Name = "pnlWaveforms"
        '
        'pnlWaveforms.Panel1
        '
        Me.pnlWaveforms.Panel1.Controls.Add(Me.tvFolders)
        '
        'pnlWaveforms.Panel2
        '
        Me.pnlWaveforms.Panel2.Controls.Add(Me.lstWaveforms)
        Me.pnlWaveforms.Size = New System.Drawing.Size(501, 193)
        Me.pnlWaveforms.SplitterDistance = 250
        Me.pnlWaveforms.TabIndex = 8
        '
        'tvFolders
        '
        Me.tvFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvFolders.Location = New System.Drawing.Point(0, 0)
        Me.tvFolders.Name = "tvFolders"
        Me.tvFolders.Size = New System.Drawing.Size(250, 193)
        Me.tvFolders.TabIndex = 0
        '
        'lstWaveforms
        '
        Me.lstWaveforms.ContextMenuStrip = Me.mnuWaveforms
        Me.lstWaveforms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstWaveforms.FormattingEnabled = True
        Me.lstWaveforms.Location = New System.Drawing.Point(0, 0)
        Me.lstWaveforms.Name = "lstWaveforms"
        Me.lstWaveforms.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstWaveforms.Size = New System.Drawing.Size(247, 193)
        Me.lstWaveforms.TabIndex = 0
        '
        'mnuWaveforms
        '
        Me.mnuWaveforms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRename, Me.mnuDelete})
        Me.mnuWaveforms.Name = "mnuWaveforms"
        Me.mnuWaveforms.Size = New System.Drawing.Size(118, 48)
        '
        'mnuRename
        '
        Me.mnuRename.Name = "mnuRename"
        Me.mnuRename.Size = New System.Drawing.Size(117, 22)
        Me.mnuRename.Text = "&Rename"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(117, 22)
        Me.mnuDelete.Text = "&Delete"
        '
        'cmdRenderWaveform
        '
        Me.cmdRenderWaveform.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRenderWaveform.Enabled = False
        Me.cmdRenderWaveform.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRenderWaveform.Location = New System.Drawing.Point(436, 251)
        Me.cmdRenderWaveform.Name = "cmdRenderWaveform"
        Me.cmdRenderWaveform.Size = New System.Drawing.Size(75, 23)
        Me.cmdRenderWaveform.TabIndex = 4
        Me.cmdRenderWaveform.Text = "Generate"
        Me.cmdRenderWaveform.UseVisualStyleBackColor = True
        '
        'grpRip
        '
        Me.grpRip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRip.Controls.Add(Me.Label1)
        Me.grpRip.Controls.Add(Me.tabsGenerate)
        Me.grpRip.Controls.Add(Me.pbReading)
        Me.grpRip.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRip.Location = New System.Drawing.Point(16, 27)
        Me.grpRip.Name = "grpRip"
        Me.grpRip.Size = New System.Drawing.Size(517, 147)
        Me.grpRip.TabIndex = 10
        Me.grpRip.TabStop = False
        Me.grpRip.Text = "Create"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(469, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Choose a CD or a folder of files (.flac, .wma, .wav), then click Process to gener" & _
    "ate a waveform file."
        '
        'dlgReprocessWAV
        '
        Me.dlgReprocessWAV.DefaultExt = "wav"
        Me.dlgReprocessWAV.FileName = "OpenFileDialog1"
        Me.dlgReprocessWAV.Filter = "WF WAV files|*.wf.wav|All Files|*.*"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 472)
        Me.Controls.Add(Me.grpRip)
        Me.Controls.Add(Me.grpFiles)
        Me.Controls.Add(Me.mnuMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(561, 511)
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CD Waveform Generator"
        Me.tabsGenerate.ResumeLayout(False)
        Me.tabFromCD.ResumeLayout(False)
        Me.tabFromFolder.ResumeLayout(False)
        Me.tabFromFolder.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.grpFiles.ResumeLayout(False)
        Me.grpFiles.PerformLayout()
        Me.pnlWaveforms.Panel1.ResumeLayout(False)
        Me.pnlWaveforms.Panel2.ResumeLayout(False)
        CType(Me.pnlWaveforms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWaveforms.ResumeLayout(False)
        Me.mnuWaveforms.ResumeLayout(False)
        Me.grpRip.ResumeLayout(False)
        Me.grpRip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdProcessCD As System.Windows.Forms.Button
    Friend WithEvents pbReading As System.Windows.Forms.ProgressBar
    Friend WithEvents tabsGenerate As System.Windows.Forms.TabControl
    Friend WithEvents tabFromCD As System.Windows.Forms.TabPage
    Friend WithEvents lstCDDrive As System.Windows.Forms.ComboBox
    Friend WithEvents tabFromFolder As System.Windows.Forms.TabPage
    Friend WithEvents cmdProcessFolder As System.Windows.Forms.Button
    Friend WithEvents cmdBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents txtFolderName As System.Windows.Forms.TextBox
    Friend WithEvents dlgReadFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents dlgSaveWaveform As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgSaveImage As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWebSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpFiles As System.Windows.Forms.GroupBox
    Friend WithEvents pnlWaveforms As System.Windows.Forms.SplitContainer
    Friend WithEvents tvFolders As System.Windows.Forms.TreeView
    Friend WithEvents lstWaveforms As System.Windows.Forms.ListBox
    Friend WithEvents cmdRenderWaveform As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpRip As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mnuWaveforms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdTrackSelection As System.Windows.Forms.Button
    Friend WithEvents mnuReprocessWAV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgReprocessWAV As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuGenerateWithOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEjectCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBatchFolderProcessing As System.Windows.Forms.ToolStripMenuItem

End Class
