<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchProcess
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatchProcess))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFolder = New System.Windows.Forms.TextBox()
        Me.cmdBrowseFolder = New System.Windows.Forms.Button()
        Me.dlgFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtProcessingLog = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.chkProcessSubfolders = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkCreateWaveformImage = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdProcess = New System.Windows.Forms.Button()
        Me.chkSkipPrevious = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Folder"
        '
        'txtFolder
        '
        Me.txtFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFolder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtFolder.Location = New System.Drawing.Point(55, 44)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.ReadOnly = True
        Me.txtFolder.Size = New System.Drawing.Size(470, 20)
        Me.txtFolder.TabIndex = 2
        '
        'cmdBrowseFolder
        '
        Me.cmdBrowseFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowseFolder.Location = New System.Drawing.Point(531, 42)
        Me.cmdBrowseFolder.Name = "cmdBrowseFolder"
        Me.cmdBrowseFolder.Size = New System.Drawing.Size(28, 23)
        Me.cmdBrowseFolder.TabIndex = 3
        Me.cmdBrowseFolder.Text = "..."
        Me.cmdBrowseFolder.UseVisualStyleBackColor = True
        '
        'txtProcessingLog
        '
        Me.txtProcessingLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProcessingLog.Location = New System.Drawing.Point(3, 16)
        Me.txtProcessingLog.Multiline = True
        Me.txtProcessingLog.Name = "txtProcessingLog"
        Me.txtProcessingLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtProcessingLog.Size = New System.Drawing.Size(544, 264)
        Me.txtProcessingLog.TabIndex = 0
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(487, 390)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'chkProcessSubfolders
        '
        Me.chkProcessSubfolders.AutoSize = True
        Me.chkProcessSubfolders.Location = New System.Drawing.Point(12, 70)
        Me.chkProcessSubfolders.Name = "chkProcessSubfolders"
        Me.chkProcessSubfolders.Size = New System.Drawing.Size(115, 17)
        Me.chkProcessSubfolders.TabIndex = 4
        Me.chkProcessSubfolders.Text = "Process subfolders"
        Me.chkProcessSubfolders.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(15, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(548, 32)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Choose a folder to process, optionally including subfolders.  Each folder will be " &
    "processed and a waveform data file and waveform image will be created and saved."
        '
        'chkCreateWaveformImage
        '
        Me.chkCreateWaveformImage.AutoSize = True
        Me.chkCreateWaveformImage.Location = New System.Drawing.Point(322, 70)
        Me.chkCreateWaveformImage.Name = "chkCreateWaveformImage"
        Me.chkCreateWaveformImage.Size = New System.Drawing.Size(137, 17)
        Me.chkCreateWaveformImage.TabIndex = 6
        Me.chkCreateWaveformImage.Text = "Create waveform image"
        Me.chkCreateWaveformImage.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtProcessingLog)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(550, 283)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Processing Log"
        '
        'cmdProcess
        '
        Me.cmdProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdProcess.Location = New System.Drawing.Point(484, 66)
        Me.cmdProcess.Name = "cmdProcess"
        Me.cmdProcess.Size = New System.Drawing.Size(75, 23)
        Me.cmdProcess.TabIndex = 7
        Me.cmdProcess.Text = "Process"
        Me.cmdProcess.UseVisualStyleBackColor = True
        '
        'chkSkipPrevious
        '
        Me.chkSkipPrevious.AutoSize = True
        Me.chkSkipPrevious.Location = New System.Drawing.Point(133, 70)
        Me.chkSkipPrevious.Name = "chkSkipPrevious"
        Me.chkSkipPrevious.Size = New System.Drawing.Size(183, 17)
        Me.chkSkipPrevious.TabIndex = 5
        Me.chkSkipPrevious.Text = "Skip previously processed folders"
        Me.chkSkipPrevious.UseVisualStyleBackColor = True
        '
        'frmBatchProcess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(574, 425)
        Me.Controls.Add(Me.chkSkipPrevious)
        Me.Controls.Add(Me.cmdProcess)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkCreateWaveformImage)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkProcessSubfolders)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdBrowseFolder)
        Me.Controls.Add(Me.txtFolder)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(590, 464)
        Me.Name = "frmBatchProcess"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Batch Process"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtFolder As TextBox
    Friend WithEvents cmdBrowseFolder As Button
    Friend WithEvents dlgFolder As FolderBrowserDialog
    Friend WithEvents txtProcessingLog As TextBox
    Friend WithEvents cmdClose As Button
    Friend WithEvents chkProcessSubfolders As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents chkCreateWaveformImage As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmdProcess As Button
    Friend WithEvents chkSkipPrevious As CheckBox
End Class
