' Stand-in for the BASS audio library's .NET API (namespace Un4seen.Bass), which no registry here
' serves. It only decodes: PCM WAV files are read directly, MP3 files are handed on to NLayer, and
' every channel gives 16-bit PCM. There is no sound output, so BASS_Init and BASS_Start succeed.
Imports NLayer

Namespace Un4seen.Bass

    <Flags>
    Public Enum BASSFlag
        BASS_SAMPLE_FLOAT = &H100
        BASS_STREAM_PRESCAN = &H20000
        BASS_STREAM_DECODE = &H200000
    End Enum

    Public Enum BASSActive
        BASS_ACTIVE_STOPPED = 0
        BASS_ACTIVE_PLAYING = 1
    End Enum

    Public NotInheritable Class Bass
        Private Shared ReadOnly channels As New Dictionary(Of Integer, Object)
        Private Shared lastHandle As Integer

        ''' <summary>Registers a channel (stream, mixer or encoder) and returns its handle, never 0.</summary>
        Friend Shared Function AddChannel(channel As Object) As Integer
            SyncLock channels
                lastHandle += 1
                channels.Add(lastHandle, channel)
                Return lastHandle
            End SyncLock
        End Function

        ''' <summary>The channel of that handle when it is of type T, else Nothing.</summary>
        Friend Shared Function GetChannel(Of T As Class)(handle As Integer) As T
            SyncLock channels
                Dim channel As Object = Nothing
                channels.TryGetValue(handle, channel)
                Return TryCast(channel, T)
            End SyncLock
        End Function

        Public Shared Function BASS_Init(device As Integer, freq As Integer, flags As Integer, win As IntPtr) As Boolean
            Return True
        End Function

        Public Shared Function BASS_Start() As Boolean
            Return True
        End Function

        Public Shared Function BASS_Stop() As Boolean
            Return True
        End Function

        Public Shared Function BASS_Free() As Boolean
            Return True
        End Function

        ''' <summary>Opens a WAV or MP3 file for decoding; 0 when it can't be read.</summary>
        Public Shared Function BASS_StreamCreateFile(file As String, offset As Long, length As Long, flags As BASSFlag) As Integer
            Dim stream As DecodeStream = DecodeStream.Open(file)
            Return If(stream Is Nothing, 0, AddChannel(stream))
        End Function

        ''' <summary>Length in bytes of the decoded 16-bit data, -1 for an unknown handle.</summary>
        Public Shared Function BASS_ChannelGetLength(handle As Integer) As Long
            Dim stream As DecodeStream = GetChannel(Of DecodeStream)(handle)
            Return If(stream Is Nothing, -1, stream.Length)
        End Function

        Public Shared Function BASS_ChannelBytes2Seconds(handle As Integer, pos As Long) As Double
            Dim channel As Channel = GetChannel(Of Channel)(handle)
            If channel Is Nothing Then Return -1
            Return pos / (channel.SampleRate * channel.Channels * 2.0)
        End Function

        ''' <summary>Bytes of 16-bit PCM in the channel's format for a time in seconds.</summary>
        Public Shared Function BASS_ChannelSeconds2Bytes(handle As Integer, pos As Double) As Long
            Dim channel As Channel = GetChannel(Of Channel)(handle)
            If channel Is Nothing Then Return -1
            Return CLng(pos * channel.SampleRate) * channel.Channels * 2
        End Function

        ''' <summary>Decoding channels are not played aloud: succeeds for a known stream.</summary>
        Public Shared Function BASS_ChannelPlay(handle As Integer, restart As Boolean) As Boolean
            Return GetChannel(Of Channel)(handle) IsNot Nothing
        End Function

        ''' <summary>A stream plays while it has data left; a mixer while one of its sources does.</summary>
        Public Shared Function BASS_ChannelIsActive(handle As Integer) As BASSActive
            Dim stream As DecodeStream = GetChannel(Of DecodeStream)(handle)
            Dim mixer As AddOn.Mix.MixerStream = GetChannel(Of AddOn.Mix.MixerStream)(handle)
            Dim playing As Boolean = (stream IsNot Nothing AndAlso stream.Position < stream.Length) OrElse
                (mixer IsNot Nothing AndAlso mixer.Sources.Any(Function(source) BASS_ChannelIsActive(source) = BASSActive.BASS_ACTIVE_PLAYING))
            Return If(playing, BASSActive.BASS_ACTIVE_PLAYING, BASSActive.BASS_ACTIVE_STOPPED)
        End Function

        ''' <summary>Reads up to length bytes of 16-bit PCM from a stream or mixer; -1 for an unknown handle.</summary>
        Public Shared Function BASS_ChannelGetData(handle As Integer, buffer As Byte(), length As Integer) As Integer
            Dim mixer As AddOn.Mix.MixerStream = GetChannel(Of AddOn.Mix.MixerStream)(handle)
            If mixer IsNot Nothing Then Return mixer.Read(buffer, length)
            Dim stream As DecodeStream = GetChannel(Of DecodeStream)(handle)
            Return If(stream Is Nothing, -1, stream.Read(buffer, length))
        End Function

        Public Shared Function BASS_StreamFree(handle As Integer) As Boolean
            ' Streams and mixers are freed; an encoder is not a stream
            Dim channel As Channel = GetChannel(Of Channel)(handle)
            If channel Is Nothing Then Return False
            SyncLock channels
                channels.Remove(handle)
            End SyncLock
            TryCast(channel, DecodeStream)?.Dispose()
            Return True
        End Function
    End Class

    ''' <summary>What every stream and mixer has: its sample rate and channel count.</summary>
    Friend Class Channel
        Friend SampleRate As Integer
        Friend Channels As Integer
    End Class

    ''' <summary>
    ''' A file decoded to 16-bit PCM. WAV data (8, 16, 24 or 32-bit integer, or 32-bit float) is read
    ''' from the file as asked; an MP3 file is decoded whole by NLayer when it is opened.
    ''' </summary>
    Friend NotInheritable Class DecodeStream
        Inherits Channel
        Implements IDisposable

        Private source As Stream
        Private bytesPerSample As Integer = 2
        Private isFloat As Boolean
        Friend Length As Long
        Friend Position As Long

        Friend Shared Function Open(fileName As String) As DecodeStream
            Try
                Dim result As New DecodeStream
                Dim file As Stream = IO.File.OpenRead(fileName)
                Dim reader As New BinaryReader(file)
                Dim header As Byte() = reader.ReadBytes(12)
                If header.Length = 12 AndAlso Encoding.ASCII.GetString(header, 0, 4) = "RIFF" AndAlso Encoding.ASCII.GetString(header, 8, 4) = "WAVE" Then
                    ' RIFF....WAVE: walk the chunks to "fmt " and "data"
                    Do While file.Position + 8 <= file.Length
                        Dim id As String = Encoding.ASCII.GetString(reader.ReadBytes(4))
                        Dim size As Long = reader.ReadUInt32()
                        If id = "fmt " Then
                            Dim format As Integer = reader.ReadInt16()
                            result.Channels = reader.ReadInt16()
                            result.SampleRate = reader.ReadInt32()
                            reader.ReadBytes(6)
                            result.bytesPerSample = reader.ReadInt16() \ 8
                            If size > 16 Then reader.ReadBytes(CInt(size - 16 + (size And 1)))
                            result.isFloat = (format = 3)
                        ElseIf id = "data" Then
                            If result.Channels = 0 OrElse result.bytesPerSample = 0 Then Exit Do
                            Dim samples As Long = Math.Min(size, file.Length - file.Position) \ result.bytesPerSample
                            result.Length = samples * 2 - samples * 2 Mod (result.Channels * 2)
                            result.source = file
                            Return result
                        Else
                            file.Seek(size + (size And 1), SeekOrigin.Current)
                        End If
                    Loop
                    file.Dispose()
                    Return Nothing
                End If
                file.Dispose()

                ' Anything else is handed to the MP3 decoder
                Using mp3 As New MpegFile(fileName)
                    Dim pcm As New MemoryStream
                    Dim buffer(65535) As Byte
                    Dim count As Integer = mp3.ReadSamplesInt16(buffer, 0, buffer.Length)
                    Do While count > 0
                        pcm.Write(buffer, 0, count)
                        count = mp3.ReadSamplesInt16(buffer, 0, buffer.Length)
                    Loop
                    If pcm.Length = 0 OrElse mp3.Channels = 0 Then Return Nothing
                    result.Channels = mp3.Channels
                    result.SampleRate = mp3.SampleRate
                    result.Length = pcm.Length
                    pcm.Position = 0
                    result.source = pcm
                End Using
                Return result
            Catch ex As Exception
                ' A file that can't be opened or decoded gives no stream
                Return Nothing
            End Try
        End Function

        ''' <summary>Fills buffer with up to count bytes of 16-bit PCM and returns how many.</summary>
        Friend Function Read(buffer As Byte(), count As Integer) As Integer
            count = CInt(Math.Min(Math.Min(count, buffer.Length), Length - Position)) And Not 1
            If count <= 0 Then Return 0
            Dim raw((count \ 2) * bytesPerSample - 1) As Byte
            Dim got As Integer = 0
            Do While got < raw.Length
                Dim n As Integer = source.Read(raw, got, raw.Length - got)
                If n <= 0 Then Exit Do
                got += n
            Loop
            Dim samples As Integer = got \ bytesPerSample
            For i As Integer = 0 To samples - 1
                Dim value As Short
                Dim at As Integer = i * bytesPerSample
                If isFloat Then
                    value = CShort(Math.Max(-32768, Math.Min(32767, Math.Round(BitConverter.ToSingle(raw, at) * 32767))))
                ElseIf bytesPerSample = 1 Then
                    value = CShort((raw(at) - 128) << 8)
                Else
                    ' The top two bytes of a little-endian sample
                    value = BitConverter.ToInt16(raw, at + bytesPerSample - 2)
                End If
                buffer(i * 2) = CByte(value And &HFF)
                buffer(i * 2 + 1) = CByte((value >> 8) And &HFF)
            Next
            Position += samples * 2
            Return samples * 2
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            source.Dispose()
        End Sub
    End Class
End Namespace
