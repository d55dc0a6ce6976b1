Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Enc
Imports Un4seen.Bass.AddOn.Flac
Imports Un4seen.Bass.AddOn.Mix
Imports Un4seen.Bass.AddOn.Wma
Imports Un4seen.Bass.Misc
Imports Un4seen.Bass.AddOn.Cd

Public Class BassFunctions
    ''' <summary>
    ''' TracksRead fires once with the track count before reading, and TrackIncrement fires after
    ''' each track.
    ''' </summary>
    Public Event TracksRead(ByVal trackCount As Integer)
    Public Event TrackIncrement()

    Private Enum PropertyTypeEnum As Short
        ByteArray = 1
        AsciiString = 2
        ShortArray = 3
        IntArray = 4
        Any = 6
    End Enum

    Public Property Filename As String
    Public Property WaveformData As WaveForm
    Public Property Markers As List(Of Double)

    Private Declare Ansi Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer

    Private NotInheritable Class MarkersBinder
        Inherits SerializationBinder

        ''' <summary>
        ''' Only a List(Of Double) may be read back. Any other type named in the stream throws a
        ''' SerializationException, so Deserialize fails instead of building that object.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            ' Only the marker list may be read back
            If typeName IsNot Nothing AndAlso typeName.StartsWith("System.Collections.Generic.List`1[[System.Double,", StringComparison.Ordinal) Then
                Return GetType(List(Of Double))
            End If
            Throw New SerializationException("Unexpected type in marker data.")
        End Function
    End Class

    ''' <summary>
    ''' Writes two blocks, each an Int32 byte count and then that many bytes: the waveform first,
    ''' then the markers. Load reads them back in the same order, so the two must change together.
    ''' </summary>
    Public Sub Save(ByVal filename As String)
        Dim fs As Stream
        Dim bw As BinaryWriter

        Dim binaryData As Byte()

        ' Get waveform
        binaryData = WaveformData.WaveFormSaveToMemory
        If binaryData IsNot Nothing Then
            fs = File.OpenWrite(filename)
            bw = New BinaryWriter(fs)

            ' Write the waveform
            bw.Write(binaryData.Length)
            bw.Write(binaryData)

            ' Get markers; with none, an empty list is saved so that Load can read the block
            Using ms As New MemoryStream
                Dim bf As New BinaryFormatter
                bf.Serialize(ms, If(Markers, New List(Of Double)))
                binaryData = ms.ToArray
            End Using

            ' Write the markers
            bw.Write(binaryData.Length)
            bw.Write(binaryData)

            With bw
                .Close()
                .Dispose()
            End With

            fs.Close()
            fs.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Reads the layout written by Save. An empty file gives an instance whose WaveformData and
    ''' Markers are Nothing.
    ''' </summary>
    Public Shared Function Load(ByVal filename As String) As BassFunctions
        Dim result As New BassFunctions
        Dim fs As Stream

        fs = File.OpenRead(filename)

        Try
            If fs.Length > 0 Then
                Dim br As New BinaryReader(fs)
                Dim binaryData As Byte()
                Dim length As Integer

                ' Waveform
                length = br.ReadInt32
                binaryData = br.ReadBytes(length)
                result.WaveformData = New WaveForm()
                result.WaveformData.WaveFormLoadFromMemory(binaryData)

                ' Markers
                length = br.ReadInt32
                binaryData = br.ReadBytes(length)
                Dim bf As New BinaryFormatter
                bf.Binder = New MarkersBinder()
                result.Markers = TryCast(bf.Deserialize(New MemoryStream(binaryData)), List(Of Double))
            End If
        Finally
            fs.Close()
        End Try

        Return result
    End Function

    Public Sub EjectCD(ByVal drive As String)
        Dim aliasName As String = ""
        Dim command As String

        ' Open and eject device
        command = String.Format("open ""{0}"" type cdaudio alias cd wait shareable", drive)
        mciSendString(command, aliasName, 0, 0)
        command = "set cd door open"
        mciSendString(command, aliasName, 0, 0)
        command = "close cd"
        mciSendString(command, aliasName, 0, 0)
    End Sub

    Public Sub ReadTracksFromCD(ByVal driveNumber As Integer, ByVal sequence As List(Of Integer))
        ' Markers hold cumulative end times in seconds. For example, tracks of 180 s and 200 s
        ' give 180 and 380.
        Markers = New List(Of Double)
        Dim totalLength As Double

        If sequence Is Nothing OrElse sequence.Count = 0 Then
            Dim cdTracks As Integer

            ' Load list with default track no.s
            sequence = New List(Of Integer)
            cdTracks = BassCd.BASS_CD_GetTracks(driveNumber)
            For i As Integer = 1 To cdTracks
                sequence.Add(i)
            Next
        End If

        RaiseEvent TracksRead(sequence.Count)
        ' Lets the form handle the event and repaint before the blocking read starts.
        Application.DoEvents()

        Dim streamHandle As Integer
        ' 44100 Hz stereo matches CD audio. The encoder writes the mixer's output as PCM to
        ' Filename plus ".wav".
        Dim mixerHandle As Integer = BassMix.BASS_Mixer_StreamCreate(44100, 2, BASSFlag.BASS_STREAM_DECODE)
        Dim encoderHandle As Integer = BassEnc.BASS_Encode_Start(mixerHandle, Filename & ".wav", BASSEncode.BASS_ENCODE_PCM, Nothing, IntPtr.Zero)

        ' Track numbers in the sequence start at 1, while the CD stream takes a zero-based index.
        For Each trackNumber As Integer In sequence
            ' Create CD stream, decode
            streamHandle = BassCd.BASS_CD_StreamCreate(driveNumber, trackNumber - 1, BASSFlag.BASS_STREAM_DECODE)
            ' A track that can't be opened as audio, such as a data track, is skipped
            If streamHandle = 0 Then Continue For

            ' Get length of song
            Dim len As Long = Bass.BASS_ChannelGetLength(streamHandle)
            totalLength += Bass.BASS_ChannelBytes2Seconds(streamHandle, len)

            BassMix.BASS_Mixer_StreamAddChannel(mixerHandle, streamHandle, BASSFlag.BASS_STREAM_DECODE)

            ' Play the channel
            Bass.BASS_ChannelPlay(streamHandle, False)

            If Bass.BASS_ChannelIsActive(mixerHandle) = BASSActive.BASS_ACTIVE_PLAYING Then
                ' len is in bytes. CInt throws above Integer.MaxValue bytes.
                Dim audio As Byte() = New Byte(CInt(len - 1)) {}

                ' Get our decoded data. Only plays when decoding
                Bass.BASS_ChannelGetData(streamHandle, audio, audio.Length)

                ' Write to encoder
                BassEnc.BASS_Encode_Write(encoderHandle, audio, audio.Length)

                ' NOTE: If you were to add more tracks in (further downstream), lengths will
                '       have to be calculated differently
                Markers.Add(totalLength)
            End If

            ' Clean up
            Bass.BASS_StreamFree(streamHandle)

            RaiseEvent TrackIncrement()
            Application.DoEvents()
        Next

        ' Free resources
        BassEnc.BASS_Encode_Stop(encoderHandle)
        Bass.BASS_StreamFree(mixerHandle)
        Bass.BASS_StreamFree(encoderHandle)
    End Sub

    Public Sub ReadTracksFromFolder(ByVal folderName As String)
        Markers = New List(Of Double)
        Dim streamHandle As Integer

        ' Get all files from folder
        Dim files As String() = Directory.GetFiles(folderName)
        Dim totalLength As Double
        ' The sorted file names set the track order in the joined file and in the markers.
        Array.Sort(files)

        RaiseEvent TracksRead(files.Count)

        ' Create the main mixer channel to save into one file
        Dim mixerHandle As Integer = BassMix.BASS_Mixer_StreamCreate(44100, 2, BASSFlag.BASS_STREAM_DECODE)
        Dim encoderHandle As Integer = BassEnc.BASS_Encode_Start(mixerHandle, Filename & ".wav", BASSEncode.BASS_ENCODE_PCM, Nothing, IntPtr.Zero)

        For i As Integer = 0 To files.Count - 1
            Try
                ' Create stream
                Select Case True
                    Case files(i).EndsWith(".wma", StringComparison.CurrentCultureIgnoreCase)
                        streamHandle = BassWma.BASS_WMA_StreamCreateFile(files(i), 0, -1, BASSFlag.BASS_STREAM_DECODE)
                    Case files(i).EndsWith(".flac", StringComparison.CurrentCultureIgnoreCase)
                        streamHandle = BassFlac.BASS_FLAC_StreamCreateFile(files(i), 0, -1, BASSFlag.BASS_STREAM_DECODE)
                    Case files(i).EndsWith(".wav", StringComparison.CurrentCultureIgnoreCase)
                        streamHandle = Bass.BASS_StreamCreateFile(files(i), 0, -1, BASSFlag.BASS_STREAM_DECODE)
                    Case files(i).EndsWith(".mp3", StringComparison.CurrentCultureIgnoreCase)
                        streamHandle = Bass.BASS_StreamCreateFile(files(i), 0, -1, BASSFlag.BASS_STREAM_DECODE)
                End Select

                If streamHandle = 0 Then Continue For

                ' Get length of song
                Dim len As Long = Bass.BASS_ChannelGetLength(streamHandle)
                totalLength += Bass.BASS_ChannelBytes2Seconds(streamHandle, len)

                BassMix.BASS_Mixer_StreamAddChannel(mixerHandle, streamHandle, BASSFlag.BASS_STREAM_DECODE)

                ' Play the channel
                Bass.BASS_ChannelPlay(streamHandle, False)

                If Bass.BASS_ChannelIsActive(mixerHandle) = BASSActive.BASS_ACTIVE_PLAYING Then
                    ' len is in the file's format; the mixer gives the same time at 44100 Hz stereo
                    Dim audio As Byte() = New Byte(CInt(Bass.BASS_ChannelSeconds2Bytes(mixerHandle, Bass.BASS_ChannelBytes2Seconds(streamHandle, len)) - 1)) {}

                    ' Get our decoded data from the mixer, in the encoder's format. Only plays when
                    ' decoding
                    Bass.BASS_ChannelGetData(mixerHandle, audio, audio.Length)

                    ' Write to encoder
                    BassEnc.BASS_Encode_Write(encoderHandle, audio, audio.Length)

                    ' NOTE: If you were to add more tracks in (further downstream), lengths will
                    '       have to be calculated differently
                    Markers.Add(totalLength)
                End If

                RaiseEvent TrackIncrement()
                Application.DoEvents()
            Finally
                ' Release the stream
                Bass.BASS_StreamFree(streamHandle)
                ' The handle is reset so that a file whose extension matches no case leaves it at
                ' 0. The check above then skips that file rather than reusing the last stream.
                ' Continue For still runs this Finally.
                streamHandle = 0
            End Try
        Next

        ' Free resources
        BassEnc.BASS_Encode_Stop(encoderHandle)
        Bass.BASS_StreamFree(mixerHandle)
        Bass.BASS_StreamFree(encoderHandle)
    End Sub

    Public Function Peak() As Double
        Dim peakLevel As Short = 0

        For Each level As WaveForm.WaveBuffer.Level In WaveformData.Wave.data
            ' Get the max value
            If level.left = Short.MinValue Then
                If Short.MaxValue > peakLevel Then peakLevel = Short.MaxValue
            ElseIf Math.Abs(level.left) > peakLevel Then
                peakLevel = Math.Abs(level.left)
            End If
            If level.right = Short.MinValue Then
                If Short.MaxValue > peakLevel Then peakLevel = Short.MaxValue
            ElseIf Math.Abs(level.right) > peakLevel Then
                peakLevel = Math.Abs(level.right)
            End If

            ' If already maxed, stop
            If peakLevel = Short.MaxValue Then Exit For
        Next

        ' Percent of full scale, for example a peak of 16384 gives 16384 / 32767 * 100 = 50.
        Return Math.Round(peakLevel / Short.MaxValue * 100, 2)
    End Function

    Public Function Average() As Double
        Dim averageLevel As Double = 0

        Dim levels As WaveForm.WaveBuffer.Level() = WaveformData.Wave.data
        For i As Integer = 0 To levels.Length - 1
            If levels(i).left = Short.MinValue Then
                ' Running mean of both channels, new = (old * n + x) / (n + 1) with n values before
                ' it: 2 * i before the left, 2 * i + 1 before the right. For example, old 100 at
                ' n = 1 with x = 200 gives 150.
                averageLevel = ((averageLevel * (2 * i)) + Short.MaxValue) / (2 * i + 1)
            Else
                averageLevel = ((averageLevel * (2 * i)) + Math.Abs(levels(i).left)) / (2 * i + 1)
            End If

            If levels(i).right = Short.MinValue Then
                averageLevel = ((averageLevel * (2 * i + 1)) + Short.MaxValue) / (2 * i + 2)
            Else
                averageLevel = ((averageLevel * (2 * i + 1)) + Math.Abs(levels(i).right)) / (2 * i + 2)
            End If
        Next

        Return Math.Round(averageLevel / Short.MaxValue * 100, 2)
    End Function

    Public Shared Sub CreateWaveformImage(ByVal filename As String(), ByVal saveFilename As String, Optional gain As Single() = Nothing, Optional stretch As Single() = Nothing, Optional offset As Integer() = Nothing)
        Dim peaks As New List(Of Double)
        Dim infoText As New StringBuilder
        Dim infoItem As PropertyItem

        Dim extraSpace As Integer
        ' Each waveform is drawn at its own offset and made narrower by the largest offset. For
        ' example, with width 800, offsets 0 and 20 and a largest offset of 20, both images are
        ' 780 px wide, the first at x = 0 and the second at x = 20.
        If offset IsNot Nothing Then extraSpace = offset.Max

        ' Set the different colours for the waveform
        Dim colours As New List(Of Color)
        ' Alpha is 255 divided by the file count, for example 85 for three files, so overlapping
        ' waveforms blend.
        colours.Add(Color.FromArgb(255 \ filename.Length, My.Settings.WaveformColor1))
        colours.Add(Color.FromArgb(255 \ filename.Length, My.Settings.WaveformColor2))
        colours.Add(Color.FromArgb(255 \ filename.Length, My.Settings.WaveformColor3))
        colours.Add(Color.FromArgb(255 \ filename.Length, My.Settings.WaveformColor4))
        ' An extra 30 px strip below the waveforms holds the legend, drawn at Height + 10 and +
        ' 15.
        Dim combinedImage As New Bitmap(My.Settings.WaveformSize.Width, My.Settings.WaveformSize.Height + 30)
        Dim graphic As Graphics = Graphics.FromImage(combinedImage)
        graphic.FillRectangle(Brushes.Black, New Rectangle(0, 0, combinedImage.Width, combinedImage.Height))

        ' File list
        infoText.Append("Files: ")
        For i As Integer = 0 To filename.Count - 1
            infoText.Append(filename(i) & ", ")

            ' Load the waveform
            Dim waveformFile = Load(filename(i))
            With waveformFile.WaveformData
                .ColorBackground = Color.Transparent
                .ColorLeft = colours(i)
                .ColorRight = colours(i)
                .ColorLeftEnvelope = colours(i)
                .ColorRightEnvelope = colours(i)
                .ColorMarker = Color.White
                .WaveFormLoadFromFile(filename(i))

                ' Only include the track markers if the settings allow
                If My.Settings.DrawTrackBoundaries Then
                    .DrawMarker = WaveForm.MARKERDRAWTYPE.Line
                    For j As Integer = 0 To waveformFile.Markers.Count - 1
                        .AddMarker(String.Format("Pos {0}", j), waveformFile.Markers(j))
                    Next
                End If

                ' With no gain array, every waveform uses a factor of 1.
                .GainFactor = If(IsNothing(gain), 1, gain(i))
                ' False renders on this thread, so FramesRendered is complete when CreateBitmap
                ' runs.
                .RenderStart(False, BASSFlag.BASS_SAMPLE_FLOAT Or BASSFlag.BASS_STREAM_PRESCAN)
            End With

            ' Create the image
            Dim partialImage As Bitmap = waveformFile.WaveformData.CreateBitmap(My.Settings.WaveformSize.Width - extraSpace, My.Settings.WaveformSize.Height, 0, waveformFile.WaveformData.FramesRendered, True)

            ' Draw the image onto the final image
            graphic.DrawImage(partialImage, New Point(If(IsNothing(offset), 0, offset(i)), 0))
            partialImage.Dispose()

            ' Get the peak value
            peaks.Add(waveformFile.Peak)
        Next

        ' Cleanup file list
        With infoText
            ' Drops the trailing ", " left by the loop. The gain and offset lists below do the
            ' same.
            .Length -= 2
        End With

        ' Info text delimited with line breaks
        ' Gain list
        If gain IsNot Nothing Then
            infoText.AppendLine("")
            infoText.Append("Gain Adj: ")
            For Each item In gain
                infoText.Append(item & ", ")
            Next
            infoText.Length -= 2
        End If

        ' Offset list
        If offset IsNot Nothing Then
            infoText.AppendLine("")
            infoText.Append("Offsets: ")
            For Each item In offset
                infoText.Append(item & ", ")
            Next
            infoText.Length -= 2
        End If

        ' Axis
        With graphic
            .DrawLine(New Pen(Color.FromArgb(98, 108, 123), 2), New Point(0, My.Settings.WaveformSize.Height \ 2), New Point(combinedImage.Width, My.Settings.WaveformSize.Height \ 2))

            ' Border
            .DrawRectangle(New Pen(Color.FromArgb(98, 108, 123), 2), New Rectangle(New Point(1, 1), New Size(combinedImage.Width - 2, combinedImage.Height - 2)))

            ' File list
            Dim position As Integer = 5
            For i As Integer = 0 To filename.Count - 1
                ' The legend swatch is fully opaque, while the waveform colours are translucent.
                .FillRectangle(New SolidBrush(Color.FromArgb(255, colours(i))), New Rectangle(New Point(position, My.Settings.WaveformSize.Height + 15), New Size(10, 8)))
                position += 12

                Dim text As String = String.Format("{0} (Peak: {1}%)", Path.GetFileNameWithoutExtension(filename(i)), peaks(i))
                .DrawString(text, New Font(FontFamily.GenericSansSerif, 9), Brushes.White, New Point(position, My.Settings.WaveformSize.Height + 10))
                position += CInt(.MeasureString(text, New Font(FontFamily.GenericSansSerif, 9)).Width)
                position += 5
            Next

            ' Dispose and save
            .Dispose()
        End With

        ' Set the creator
        Dim tagValue() As Byte = Encoding.Default.GetBytes("CDWaveform" & vbNullChar)
        ' PropertyItem has no public constructor, so one is made uninitialized and every field is
        ' set by hand.
        infoItem = CType(FormatterServices.GetUninitializedObject(GetType(PropertyItem)), PropertyItem)
        ' EXIF/TIFF tag 0x131 is Software. The ASCII type needs a trailing null, and Len counts
        ' it.
        infoItem.Id = &H131
        infoItem.Type = PropertyTypeEnum.AsciiString
        infoItem.Len = tagValue.Length
        infoItem.Value = tagValue
        Try
            combinedImage.SetPropertyItem(infoItem)

            ' Set the "comments"
            tagValue = Encoding.Default.GetBytes(infoText.ToString & vbNullChar)
            infoItem = CType(FormatterServices.GetUninitializedObject(GetType(PropertyItem)), PropertyItem)
            ' EXIF tag 0x9286 is UserComment, which holds the file, gain and offset lists built above.
            infoItem.Id = &H9286
            infoItem.Type = PropertyTypeEnum.AsciiString
            infoItem.Len = tagValue.Length
            infoItem.Value = tagValue
            combinedImage.SetPropertyItem(infoItem)
        Catch ex As NotSupportedException
            ' The graphics library holds no property items (libgdiplus): the image is saved without the tags.
        End Try

        Dim jpegCodec As ImageCodecInfo = ImageCodecInfo.GetImageEncoders().First(Function(x) x.MimeType = "image/jpeg")
        Dim parameters As New EncoderParameters()
        ' JPEG quality is on a 0 to 100 scale.
        parameters.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 95)
        combinedImage.Save(saveFilename, jpegCodec, parameters)
        combinedImage.Dispose()
    End Sub
End Class
