' Stand-in for the BASS library's waveform renderer (Un4seen.Bass.Misc.WaveForm). It is a plain
' one: it keeps, for each frame of 20 ms, the peak level of the left and of the right channel,
' saves and loads them in its own small format, and draws them as vertical bars.

Namespace Un4seen.Bass.Misc

    Public Class WaveForm
        Public Enum MARKERDRAWTYPE
            None = 0
            Line = 1
        End Enum

        Public Class WaveBuffer
            Public Structure Level
                Public left As Short
                Public right As Short
            End Structure

            Public data As Level()
        End Class

        ''' <summary>Marks the start of the format written by WaveFormSaveToMemory.</summary>
        Private Shared ReadOnly Magic As Byte() = Encoding.ASCII.GetBytes("WFLV")
        Private Const FrameSeconds As Double = 0.02

        Private ReadOnly fileName As String
        Private ReadOnly markers As New Dictionary(Of String, Double)

        Public Property Wave As WaveBuffer
        Public Property ColorBackground As Color = Color.Black
        Public Property ColorLeft As Color = Color.Lime
        Public Property ColorRight As Color = Color.Lime
        Public Property ColorLeftEnvelope As Color = Color.Lime
        Public Property ColorRightEnvelope As Color = Color.Lime
        Public Property ColorMarker As Color = Color.White
        Public Property DrawMarker As MARKERDRAWTYPE = MARKERDRAWTYPE.None
        Public Property GainFactor As Single = 1

        Public Sub New()
        End Sub

        Public Sub New(fileName As String)
            Me.fileName = fileName
        End Sub

        Public ReadOnly Property FramesRendered As Integer
            Get
                Return If(Wave Is Nothing, 0, Wave.data.Length)
            End Get
        End Property

        ''' <summary>
        ''' Decodes the file and keeps each frame's peaks. The stand-in always renders on the
        ''' calling thread. False, keeping what it holds, when there is no file or it can't be read.
        ''' </summary>
        Public Function RenderStart(background As Boolean, flags As BASSFlag) As Boolean
            If String.IsNullOrEmpty(fileName) Then Return False
            ' Only background is named as ignored above, but flags is ignored as well: the file is
            ' opened the same way whatever is passed. The real WaveForm hands these flags on when
            ' it creates its decoding stream.
            Dim stream As DecodeStream = DecodeStream.Open(fileName)
            If stream Is Nothing Then Return False

            Dim frameBytes As Integer = Math.Max(1, CInt(stream.SampleRate * FrameSeconds)) * stream.Channels * 2
            Dim buffer(frameBytes - 1) As Byte
            Dim levels As New List(Of WaveBuffer.Level)
            Using stream
                Dim count As Integer = stream.Read(buffer, frameBytes)
                Do While count > 0
                    Dim level As New WaveBuffer.Level
                    For at As Integer = 0 To count - 2 Step 2
                        Dim sample As Short = BitConverter.ToInt16(buffer, at)
                        ' Channel 0 is left, channel 1 right; a mono file fills both
                        If (at \ 2) Mod stream.Channels = 0 AndAlso Math.Abs(CInt(sample)) > Math.Abs(CInt(level.left)) Then level.left = sample
                        If ((at \ 2) Mod stream.Channels = 1 OrElse stream.Channels = 1) AndAlso Math.Abs(CInt(sample)) > Math.Abs(CInt(level.right)) Then level.right = sample
                    Next
                    levels.Add(level)
                    count = stream.Read(buffer, frameBytes)
                Loop
            End Using
            Wave = New WaveBuffer With {.data = levels.ToArray}
            Return True
        End Function

        Public Function WaveFormSaveToMemory() As Byte()
            If Wave Is Nothing Then Return Nothing
            Using ms As New MemoryStream, writer As New BinaryWriter(ms)
                writer.Write(Magic)
                writer.Write(Wave.data.Length)
                For Each level As WaveBuffer.Level In Wave.data
                    writer.Write(level.left)
                    writer.Write(level.right)
                Next
                writer.Flush()
                Return ms.ToArray
            End Using
        End Function

        ''' <summary>False, keeping what it holds, for data not in the format above.</summary>
        Public Function WaveFormLoadFromMemory(data As Byte()) As Boolean
            If data Is Nothing OrElse data.Length < 8 OrElse Not data.Take(4).SequenceEqual(Magic) Then Return False
            Dim count As Integer = BitConverter.ToInt32(data, 4)
            If count < 0 OrElse data.Length < 8 + count * 4L Then Return False
            Dim levels(count - 1) As WaveBuffer.Level
            For i As Integer = 0 To count - 1
                levels(i).left = BitConverter.ToInt16(data, 8 + i * 4)
                levels(i).right = BitConverter.ToInt16(data, 10 + i * 4)
            Next
            Wave = New WaveBuffer With {.data = levels}
            Return True
        End Function

        Public Function WaveFormSaveToFile(fileName As String) As Boolean
            Dim data As Byte() = WaveFormSaveToMemory()
            If data Is Nothing Then Return False
            File.WriteAllBytes(fileName, data)
            Return True
        End Function

        Public Function WaveFormLoadFromFile(fileName As String) As Boolean
            Try
                Return WaveFormLoadFromMemory(File.ReadAllBytes(fileName))
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return False
            End Try
        End Function

        ''' <summary>Adds (or moves) a named marker at a position in seconds.</summary>
        Public Function AddMarker(name As String, position As Double) As Boolean
            markers(name) = position
            Return True
        End Function

        ''' <summary>
        ''' Draws frames frameStart to frameEnd across the width: the left channel's peaks as bars up
        ''' from the middle, the right channel's down, scaled by GainFactor, and a line at each marker.
        ''' </summary>
        Public Function CreateBitmap(width As Integer, height As Integer, frameStart As Integer, frameEnd As Integer, highQuality As Boolean) As Bitmap
            ' highQuality is ignored in this stub, so either value gives the same bars. In the
            ' real WaveForm it chooses the drawing quality.
            Dim image As New Bitmap(width, height)
            Dim frames As Integer = Math.Max(1, frameEnd - frameStart)
            Dim middle As Integer = height \ 2
            Using graphic As Graphics = Graphics.FromImage(image)
                graphic.Clear(ColorBackground)
                Dim data As WaveBuffer.Level() = If(Wave Is Nothing, New WaveBuffer.Level() {}, Wave.data)
                For x As Integer = 0 To width - 1
                    Dim left As Integer = 0
                    Dim right As Integer = 0
                    Dim first As Integer = frameStart + CInt(CLng(x) * frames \ width)
                    Dim last As Integer = Math.Max(first, frameStart + CInt(CLng(x + 1) * frames \ width) - 1)
                    For i As Integer = Math.Max(0, first) To Math.Min(last, data.Length - 1)
                        left = Math.Max(left, Math.Abs(CInt(data(i).left)))
                        right = Math.Max(right, Math.Abs(CInt(data(i).right)))
                    Next
                    Dim up As Integer = CInt(Math.Min(middle, left / 32768 * middle * GainFactor))
                    Dim down As Integer = CInt(Math.Min(height - middle - 1, right / 32768 * middle * GainFactor))
                    If up > 0 Then
                        Using pen As New Pen(ColorLeft)
                            graphic.DrawLine(pen, x, middle - up, x, middle - 1)
                        End Using
                        image.SetPixel(x, middle - up, ColorLeftEnvelope)
                    End If
                    If down > 0 Then
                        Using pen As New Pen(ColorRight)
                            graphic.DrawLine(pen, x, middle, x, middle + down - 1)
                        End Using
                        image.SetPixel(x, middle + down - 1, ColorRightEnvelope)
                    End If
                Next
                If DrawMarker = MARKERDRAWTYPE.Line Then
                    Using pen As New Pen(ColorMarker)
                        For Each position As Double In markers.Values
                            Dim x As Integer = CInt((position / FrameSeconds - frameStart) * width / frames)
                            graphic.DrawLine(pen, x, 0, x, height - 1)
                        Next
                    End Using
                End If
            End Using
            Return image
        End Function
    End Class
End Namespace
