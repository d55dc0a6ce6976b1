<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFile
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtScaleVolume = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtScaleTime = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtWaveformOffset = New System.Windows.Forms.NumericUpDown()
        CType(Me.txtScaleVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtScaleTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWaveformOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFileName
        '
        Me.lblFileName.AutoEllipsis = True
        Me.lblFileName.Location = New System.Drawing.Point(3, 3)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(304, 16)
        Me.lblFileName.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Volume %"
        '
        'txtScaleVolume
        '
        Me.txtScaleVolume.Location = New System.Drawing.Point(3, 42)
        Me.txtScaleVolume.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtScaleVolume.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtScaleVolume.Name = "txtScaleVolume"
        Me.txtScaleVolume.Size = New System.Drawing.Size(90, 20)
        Me.txtScaleVolume.TabIndex = 2
        Me.txtScaleVolume.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(110, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Time %"
        '
        'txtScaleTime
        '
        Me.txtScaleTime.Location = New System.Drawing.Point(110, 42)
        Me.txtScaleTime.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtScaleTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtScaleTime.Name = "txtScaleTime"
        Me.txtScaleTime.Size = New System.Drawing.Size(90, 20)
        Me.txtScaleTime.TabIndex = 4
        Me.txtScaleTime.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(217, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Offset (px)"
        '
        'txtWaveformOffset
        '
        Me.txtWaveformOffset.Location = New System.Drawing.Point(217, 42)
        Me.txtWaveformOffset.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtWaveformOffset.Name = "txtWaveformOffset"
        Me.txtWaveformOffset.Size = New System.Drawing.Size(90, 20)
        Me.txtWaveformOffset.TabIndex = 6
        '
        'ucFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtScaleVolume)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtScaleTime)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtWaveformOffset)
        Me.Name = "ucFile"
        Me.Size = New System.Drawing.Size(312, 68)
        CType(Me.txtScaleVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtScaleTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWaveformOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblFileName As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtScaleVolume As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents txtScaleTime As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents txtWaveformOffset As NumericUpDown
End Class
