''' <summary>
''' Options dialog that loads saved waveform colours, processing flags and waveform size from
''' My.Settings into its controls when it opens, and edits them only in those controls. Clicking a
''' colour box or its label opens a single shared colour dialog and applies the chosen colour to
''' that box. Save copies every control back into My.Settings, persists it and closes the form,
''' while Cancel closes without writing anything.
''' </summary>
Public Class frmOptions

    Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadSettings()

    End Sub

    ''' <summary>
    ''' The Save handler writes every control back to My.Settings, so any setting not loaded here
    ''' would be overwritten by the control's designer value.
    ''' </summary>
    Private Sub LoadSettings()

        'Set controls' backcolors to their corresponding color setting
        pbWaveform1.BackColor = My.Settings.WaveformColor1
        pbWaveform2.BackColor = My.Settings.WaveformColor2
        pbWaveform3.BackColor = My.Settings.WaveformColor3
        pbWaveform4.BackColor = My.Settings.WaveformColor4

        'Whether to draw the track boundaries
        chkDrawTrackBoundaries.Checked = My.Settings.DrawTrackBoundaries

        'Whether to eject the CD when done processing
        chkEjectCDAfterProcessing.Checked = My.Settings.EjectCDAfterProcessing

        'Whether to keep the WAV file after processing each track
        chkDoNotDeleteWAVFile.Checked = My.Settings.DoNotDeleteWave

        'Waveform size

        If My.Settings.WaveformSize.Width > 0 Then
            txtWaveformWidth.Value = My.Settings.WaveformSize.Width
        End If

        If My.Settings.WaveformSize.Height > 0 Then
            txtWaveformHeight.Value = My.Settings.WaveformSize.Height
        End If

    End Sub

    'bring up colour picker when user clicks on color box

    Private Sub pbWaveform1_Click(sender As Object, e As EventArgs) Handles pbWaveform1.Click

        ' One dialog serves all four boxes, so seeding it with this box's colour makes it open on
        ' that colour rather than the last one picked.
        dlgColors.Color = pbWaveform1.BackColor

        ' On Cancel the box keeps its colour, and a picked colour lives only in BackColor until
        ' Save.
        If (dlgColors.ShowDialog() = DialogResult.OK) Then
            pbWaveform1.BackColor = dlgColors.Color
        End If

    End Sub

    Private Sub pbWaveform2_Click(sender As Object, e As EventArgs) Handles pbWaveform2.Click

        dlgColors.Color = pbWaveform2.BackColor

        If (dlgColors.ShowDialog() = DialogResult.OK) Then
            pbWaveform2.BackColor = dlgColors.Color
        End If

    End Sub

    Private Sub pbWaveform3_Click(sender As Object, e As EventArgs) Handles pbWaveform3.Click

        dlgColors.Color = pbWaveform3.BackColor

        If (dlgColors.ShowDialog() = DialogResult.OK) Then
            pbWaveform3.BackColor = dlgColors.Color
        End If

    End Sub

    Private Sub pbWaveform4_Click(sender As Object, e As EventArgs) Handles pbWaveform4.Click

        dlgColors.Color = pbWaveform4.BackColor

        If (dlgColors.ShowDialog() = DialogResult.OK) Then
            pbWaveform4.BackColor = dlgColors.Color
        End If

    End Sub

    ''' <summary>
    ''' Clicking a label acts as clicking its colour box; the box handler never reads sender.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        pbWaveform1_Click(sender, e)
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        pbWaveform2_Click(sender, e)
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        pbWaveform3_Click(sender, e)
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        pbWaveform4_Click(sender, e)
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        ' Each setting is overwritten from its control in one pass before Save persists them.
        With My.Settings

            'save colour settings
            .WaveformColor1 = pbWaveform1.BackColor
            .WaveformColor2 = pbWaveform2.BackColor
            .WaveformColor3 = pbWaveform3.BackColor
            .WaveformColor4 = pbWaveform4.BackColor

            'draw track boundaries
            .DrawTrackBoundaries = chkDrawTrackBoundaries.Checked

            'eject CD after processing
            .EjectCDAfterProcessing = chkEjectCDAfterProcessing.Checked

            'do not delete the WAV file when done processing
            .DoNotDeleteWave = chkDoNotDeleteWAVFile.Checked

            'resolution of waveform
            .WaveformSize = New Size(txtWaveformWidth.Value, txtWaveformHeight.Value)

            'save to file
            .Save()

        End With

        'close
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Closing here leaves My.Settings as loaded, discarding any colours picked in the boxes.
        Me.Close()
    End Sub
End Class
