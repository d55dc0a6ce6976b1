' Stand-in for the BASS library's add-ons (Un4seen.Bass.AddOn.Mix, .Enc, .Flac, .Wma), which no
' registry here serves. The mixer holds its sources and gives their data in its own format; the
' encoder writes a PCM WAV file. No served package decodes FLAC or WMA, so those streams are never
' created (handle 0).

Namespace Un4seen.Bass.AddOn.Mix

    ''' <summary>
    ''' A decoding mixer: its output format and the handles of the sources it holds. Reading it
    ''' converts each source to that format, taking for each output frame the source frame at the
    ''' same time (a mono source fills every channel), and adds the sources up.
    ''' </summary>
    Friend NotInheritable Class MixerStream
        Inherits Channel
        Friend ReadOnly Sources As New List(Of Integer)
        ' For each source: the output frames it has given, and the last source frame read
        Private ReadOnly given As New Dictionary(Of Integer, Long)
        Private ReadOnly lastFrame As New Dictionary(Of Integer, Byte())

        Friend Function Read(buffer As Byte(), count As Integer) As Integer
            Dim frames As Integer = Math.Min(count, buffer.Length) \ (Channels * 2)
            Dim mix(frames * Channels - 1) As Integer
            Dim produced As Integer = 0
            For Each handle As Integer In Sources.ToArray
                Dim source As DecodeStream = Bass.GetChannel(Of DecodeStream)(handle)
                If source Is Nothing OrElse frames = 0 Then Continue For
                Dim frameBytes As Integer = source.Channels * 2
                Dim done As Long = 0
                given.TryGetValue(handle, done)
                Dim kept As Byte() = Nothing
                lastFrame.TryGetValue(handle, kept)
                ' Source frames already read, and the last one that these output frames take
                Dim alreadyRead As Long = source.Position \ frameBytes
                Dim last As Long = (done + frames - 1) * source.SampleRate \ SampleRate
                Dim data(CInt(Math.Max(0, last - alreadyRead + 1)) * frameBytes - 1) As Byte
                Dim got As Integer = source.Read(data, data.Length) \ frameBytes
                Dim f As Integer = 0
                Do While f < frames
                    ' Index into data; -1 is the frame kept from the read before
                    Dim index As Long = (done + f) * source.SampleRate \ SampleRate - alreadyRead
                    If index >= got OrElse (index < 0 AndAlso kept Is Nothing) Then Exit Do
                    Dim frame As Byte() = If(index < 0, kept, data)
                    Dim at As Integer = If(index < 0, 0, CInt(index * frameBytes))
                    For c As Integer = 0 To Channels - 1
                        mix(f * Channels + c) += BitConverter.ToInt16(frame, at + Math.Min(c, source.Channels - 1) * 2)
                    Next
                    f += 1
                Loop
                given(handle) = done + f
                If got > 0 Then lastFrame(handle) = data.Skip((got - 1) * frameBytes).Take(frameBytes).ToArray
                produced = Math.Max(produced, f)
            Next
            For i As Integer = 0 To produced * Channels - 1
                Dim value As Short = CShort(Math.Max(Short.MinValue, Math.Min(Short.MaxValue, mix(i))))
                buffer(i * 2) = CByte(value And &HFF)
                buffer(i * 2 + 1) = CByte((value >> 8) And &HFF)
            Next
            Return produced * Channels * 2
        End Function
    End Class

    Public NotInheritable Class BassMix
        Public Shared Function BASS_Mixer_StreamCreate(freq As Integer, chans As Integer, flags As BASSFlag) As Integer
            Return Bass.AddChannel(New MixerStream With {.SampleRate = freq, .Channels = chans})
        End Function

        Public Shared Function BASS_Mixer_StreamAddChannel(handle As Integer, channel As Integer, flags As BASSFlag) As Boolean
            Dim mixer As MixerStream = Bass.GetChannel(Of MixerStream)(handle)
            If mixer Is Nothing OrElse Bass.GetChannel(Of DecodeStream)(channel) Is Nothing Then Return False
            SyncLock mixer.Sources
                mixer.Sources.Add(channel)
            End SyncLock
            Return True
        End Function
    End Class
End Namespace

Namespace Un4seen.Bass.AddOn.Enc

    Public Enum BASSEncode
        BASS_ENCODE_PCM = &H40
    End Enum

    ''' <summary>A 16-bit PCM WAV file whose RIFF and data sizes are set when it is stopped.</summary>
    Friend NotInheritable Class WavEncoder
        Friend Writer As BinaryWriter
    End Class

    Public NotInheritable Class BassEnc
        ''' <summary>Starts a WAV file named cmdline in the channel's format; 0 when it can't.</summary>
        Public Shared Function BASS_Encode_Start(handle As Integer, cmdline As String, flags As BASSEncode, proc As Object, user As IntPtr) As Integer
            Dim channel As Channel = Bass.GetChannel(Of Channel)(handle)
            If channel Is Nothing OrElse (flags And BASSEncode.BASS_ENCODE_PCM) = 0 Then Return 0
            Dim writer As BinaryWriter
            Try
                writer = New BinaryWriter(File.Create(cmdline))
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return 0
            End Try
            With writer
                .Write(Encoding.ASCII.GetBytes("RIFF"))
                .Write(36)
                .Write(Encoding.ASCII.GetBytes("WAVEfmt "))
                .Write(16)
                .Write(CShort(1))
                .Write(CShort(channel.Channels))
                .Write(channel.SampleRate)
                .Write(channel.SampleRate * channel.Channels * 2)
                .Write(CShort(channel.Channels * 2))
                .Write(CShort(16))
                .Write(Encoding.ASCII.GetBytes("data"))
                .Write(0)
            End With
            Return Bass.AddChannel(New WavEncoder With {.Writer = writer})
        End Function

        Public Shared Function BASS_Encode_Write(handle As Integer, buffer As Byte(), length As Integer) As Boolean
            Dim encoder As WavEncoder = Bass.GetChannel(Of WavEncoder)(handle)
            If encoder Is Nothing OrElse encoder.Writer Is Nothing Then Return False
            encoder.Writer.Write(buffer, 0, length)
            Return True
        End Function

        ''' <summary>Completes the header with the data length and closes the file.</summary>
        Public Shared Function BASS_Encode_Stop(handle As Integer) As Boolean
            Dim encoder As WavEncoder = Bass.GetChannel(Of WavEncoder)(handle)
            If encoder Is Nothing OrElse encoder.Writer Is Nothing Then Return False
            With encoder.Writer
                Dim dataLength As Long = .BaseStream.Length - 44
                .Seek(4, SeekOrigin.Begin)
                .Write(CUInt(dataLength + 36))
                .Seek(40, SeekOrigin.Begin)
                .Write(CUInt(dataLength))
                .Close()
            End With
            encoder.Writer = Nothing
            Return True
        End Function
    End Class
End Namespace

Namespace Un4seen.Bass.AddOn.Flac
    Public NotInheritable Class BassFlac
        ''' <summary>No FLAC decoder is to be had here: always 0, so the file is skipped.</summary>
        Public Shared Function BASS_FLAC_StreamCreateFile(file As String, offset As Long, length As Long, flags As BASSFlag) As Integer
            Return 0
        End Function
    End Class
End Namespace

Namespace Un4seen.Bass.AddOn.Wma
    Public NotInheritable Class BassWma
        ''' <summary>No WMA decoder is to be had here: always 0, so the file is skipped.</summary>
        Public Shared Function BASS_WMA_StreamCreateFile(file As String, offset As Long, length As Long, flags As BASSFlag) As Integer
            Return 0
        End Function
    End Class
End Namespace
