<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pbWaveform4 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pbWaveform3 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pbWaveform2 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbWaveform1 = New System.Windows.Forms.PictureBox()
        Me.dlgColors = New System.Windows.Forms.ColorDialog()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.chkDrawTrackBoundaries = New System.Windows.Forms.CheckBox()
        Me.chkEjectCDAfterProcessing = New System.Windows.Forms.CheckBox()
        Me.chkDoNotDeleteWAVFile = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtWaveformWidth = New System.Windows.Forms.NumericUpDown()
        Me.txtWaveformHeight = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbWaveform4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbWaveform3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbWaveform2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbWaveform1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWaveformWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWaveformHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.pbWaveform4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.pbWaveform3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.pbWaveform2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.pbWaveform1)
        Me.GroupBox1.Location = New System.Drawing.Point(234, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(156, 142)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Waveform Colors"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(37, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Waveform 4"
        '
        'pbWaveform4
        '
        Me.pbWaveform4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbWaveform4.Location = New System.Drawing.Point(6, 106)
        Me.pbWaveform4.Name = "pbWaveform4"
        Me.pbWaveform4.Size = New System.Drawing.Size(25, 23)
        Me.pbWaveform4.TabIndex = 6
        Me.pbWaveform4.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Waveform 3"
        '
        'pbWaveform3
        '
        Me.pbWaveform3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbWaveform3.Location = New System.Drawing.Point(6, 77)
        Me.pbWaveform3.Name = "pbWaveform3"
        Me.pbWaveform3.Size = New System.Drawing.Size(25, 23)
        Me.pbWaveform3.TabIndex = 4
        Me.pbWaveform3.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Waveform 2"
        '
        'pbWaveform2
        '
        Me.pbWaveform2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbWaveform2.Location = New System.Drawing.Point(6, 48)
        Me.pbWaveform2.Name = "pbWaveform2"
        Me.pbWaveform2.Size = New System.Drawing.Size(25, 23)
        Me.pbWaveform2.TabIndex = 2
        Me.pbWaveform2.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Waveform 1"
        '
        'pbWaveform1
        '
        Me.pbWaveform1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbWaveform1.Location = New System.Drawing.Point(6, 19)
        Me.pbWaveform1.Name = "pbWaveform1"
        Me.pbWaveform1.Size = New System.Drawing.Size(25, 23)
        Me.pbWaveform1.TabIndex = 0
        Me.pbWaveform1.TabStop = False
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(234, 169)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(315, 169)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'chkDrawTrackBoundaries
        '
        Me.chkDrawTrackBoundaries.AutoSize = True
        Me.chkDrawTrackBoundaries.Location = New System.Drawing.Point(13, 13)
        Me.chkDrawTrackBoundaries.Name = "chkDrawTrackBoundaries"
        Me.chkDrawTrackBoundaries.Size = New System.Drawing.Size(149, 17)
        Me.chkDrawTrackBoundaries.TabIndex = 0
        Me.chkDrawTrackBoundaries.Text = "Draw track boundary lines"
        Me.chkDrawTrackBoundaries.UseVisualStyleBackColor = True
        '
        'chkEjectCDAfterProcessing
        '
        Me.chkEjectCDAfterProcessing.AutoSize = True
        Me.chkEjectCDAfterProcessing.Location = New System.Drawing.Point(13, 37)
        Me.chkEjectCDAfterProcessing.Name = "chkEjectCDAfterProcessing"
        Me.chkEjectCDAfterProcessing.Size = New System.Drawing.Size(146, 17)
        Me.chkEjectCDAfterProcessing.TabIndex = 1
        Me.chkEjectCDAfterProcessing.Text = "Eject CD after processing"
        Me.chkEjectCDAfterProcessing.UseVisualStyleBackColor = True
        '
        'chkDoNotDeleteWAVFile
        '
        Me.chkDoNotDeleteWAVFile.AutoSize = True
        Me.chkDoNotDeleteWAVFile.Location = New System.Drawing.Point(13, 60)
        Me.chkDoNotDeleteWAVFile.Name = "chkDoNotDeleteWAVFile"
        Me.chkDoNotDeleteWAVFile.Size = New System.Drawing.Size(134, 17)
        Me.chkDoNotDeleteWAVFile.TabIndex = 2
        Me.chkDoNotDeleteWAVFile.Text = "Do not delete WAV file"
        Me.chkDoNotDeleteWAVFile.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Waveform size:"
        '
        'txtWaveformWidth
        '
        Me.txtWaveformWidth.Location = New System.Drawing.Point(98, 134)
        Me.txtWaveformWidth.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.txtWaveformWidth.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtWaveformWidth.Name = "txtWaveformWidth"
        Me.txtWaveformWidth.Size = New System.Drawing.Size(49, 20)
        Me.txtWaveformWidth.TabIndex = 4
        Me.txtWaveformWidth.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'txtWaveformHeight
        '
        Me.txtWaveformHeight.Location = New System.Drawing.Point(171, 134)
        Me.txtWaveformHeight.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.txtWaveformHeight.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtWaveformHeight.Name = "txtWaveformHeight"
        Me.txtWaveformHeight.Size = New System.Drawing.Size(49, 20)
        Me.txtWaveformHeight.TabIndex = 6
        Me.txtWaveformHeight.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(153, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "x"
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(402, 204)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtWaveformHeight)
        Me.Controls.Add(Me.txtWaveformWidth)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkDoNotDeleteWAVFile)
        Me.Controls.Add(Me.chkEjectCDAfterProcessing)
        Me.Controls.Add(Me.chkDrawTrackBoundaries)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbWaveform4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbWaveform3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbWaveform2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbWaveform1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWaveformWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWaveformHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pbWaveform4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pbWaveform3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pbWaveform2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pbWaveform1 As System.Windows.Forms.PictureBox
    Friend WithEvents dlgColors As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents chkDrawTrackBoundaries As System.Windows.Forms.CheckBox
    Friend WithEvents chkEjectCDAfterProcessing As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoNotDeleteWAVFile As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtWaveformWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtWaveformHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
