' Stand-in for the BASS library's add-ons (Un4seen.Bass.AddOn.Mix, .Enc, .Flac, .Wma), which no
' registry here serves. The mixer holds its sources and their format; the encoder writes a PCM WAV
' file. No served package decodes FLAC or WMA, so those streams are never created (handle 0).

Namespace Un4seen.Bass.AddOn.Mix

    ''' <summary>A decoding mixer: its output format and the handles of the sources it holds.</summary>
    Friend NotInheritable Class MixerStream
        Inherits Channel
        Friend ReadOnly Sources As New List(Of Integer)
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
