' Helpers for the tests: WAV files with a known signal, and a temporary folder.
Imports Un4seen.Bass.Misc

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestAudio
    ''' <summary>
    ''' Writes a 16-bit WAV file (44.1 kHz stereo unless told otherwise) of the given length whose
    ''' samples alternate between +level and -level on each channel; a mono file has the left.
    ''' </summary>
    Public Sub WriteWav(fileName As String, seconds As Double, left As Short, right As Short, Optional rate As Integer = 44100, Optional channels As Short = 2)
        Dim frames As Integer = CInt(rate * seconds)
        Using writer As New BinaryWriter(File.Create(fileName))
            writer.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
            writer.Write(36 + frames * channels * 2)
            writer.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            writer.Write(16)
            writer.Write(CShort(1))
            writer.Write(channels)
            writer.Write(rate)
            writer.Write(rate * channels * 2)
            writer.Write(CShort(channels * 2))
            writer.Write(CShort(16))
            writer.Write(Text.Encoding.ASCII.GetBytes("data"))
            writer.Write(frames * channels * 2)
            For i As Integer = 0 To frames - 1
                Dim sign As Integer = If(i Mod 2 = 0, 1, -1)
                writer.Write(CShort(sign * left))
                If channels = 2 Then writer.Write(CShort(sign * right))
            Next
        End Using
    End Sub

    ''' <summary>A new empty folder under the system's temporary folder.</summary>
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "cdwf-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>A waveform file (x.wf) made the way the program makes it, from one WAV file.</summary>
    Public Function MakeWaveformFile(folder As String, name As String, seconds As Double, level As Short, markers As List(Of Double)) As String
        Dim wfFile As String = Path.Combine(folder, name & ".wf")
        WriteWav(wfFile & ".wav", seconds, level, level)
        Dim bf As New BassFunctions With {.Filename = wfFile, .Markers = markers, .WaveformData = New WaveForm(wfFile & ".wav")}
        bf.WaveformData.RenderStart(False, Un4seen.Bass.BASSFlag.BASS_SAMPLE_FLOAT)
        bf.Save(wfFile)
        File.Delete(wfFile & ".wav")
        Return wfFile
    End Function
End Module

Public Module TestForms
    ''' <summary>Runs action once on the first shown form of type T, for a dialog that a click opens.</summary>
    Public Sub WhenShown(Of T As Form)(action As Action(Of T))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                   If dialog IsNot Nothing AndAlso dialog.Visible Then
                                       timer.Dispose()
                                       action(dialog)
                                   End If
                               End Sub
        timer.Start()
    End Sub
End Module
