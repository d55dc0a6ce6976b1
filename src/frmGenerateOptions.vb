''' <summary>
''' Shows one ucFile row in pnlFiles for each file path passed in. When OK is clicked, it reads
''' every row's label and three numeric values, in panel order, into parallel arrays, so index i of
''' each array belongs to the same file. It then asks for a save path and passes the arrays to
''' BassFunctions.CreateWaveformImage.
''' </summary>
Public Class frmGenerateOptions

    Public Sub New(files As String())

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddControls(files)
    End Sub

    Private Sub frmGenerateOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub AddControls(files As String())
        Dim fileControl As ucFile

        For Each file As String In files
            fileControl = New ucFile
            fileControl.lblFileName.Text = file
            pnlFiles.Controls.Add(fileControl)
        Next
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

        Dim fileControl As ucFile

        Dim files As New List(Of String)
        Dim volumeLevels As New List(Of Single)
        Dim speedAdjustments As New List(Of Single)
        Dim waveformOffsets As New List(Of Integer)

        ' Each control is cast to ucFile, so pnlFiles must hold only the rows added by
        ' AddControls.
        For Each fileControl In pnlFiles.Controls
            files.Add(fileControl.lblFileName.Text)
            ' The values are percentages: 150 becomes 1.5 and 100 becomes 1.
            volumeLevels.Add(fileControl.txtScaleVolume.Value / 100)
            speedAdjustments.Add(fileControl.txtScaleTime.Value / 100)
            waveformOffsets.Add(fileControl.txtWaveformOffset.Value)
        Next

        ' If the save dialog is cancelled, the gathered values are discarded and no image is made.
        If dlgSaveImage.ShowDialog = DialogResult.OK Then
            'save the settings off
            My.Settings.LastSaveImage = IO.Path.GetDirectoryName(dlgSaveImage.FileName)

            BassFunctions.CreateWaveformImage(files.ToArray, dlgSaveImage.FileName, volumeLevels.ToArray, speedAdjustments.ToArray, waveformOffsets.ToArray)

            ' Opens the finished image with the program the system associates with its file type.
            Process.Start(dlgSaveImage.FileName)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
