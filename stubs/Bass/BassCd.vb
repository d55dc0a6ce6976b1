' Stand-in for the BASS library's CD add-on (Un4seen.Bass.AddOn.Cd). A CD drive is a device that
' this machine doesn't have: the drives are the subfolders, in name order, of the folder that the
' environment variable BASS_CD_DRIVES names, lettered from D:, each named after its subfolder. A
' drive's tracks are its .wav files in name order. With no variable there are no drives.

Namespace Un4seen.Bass.AddOn.Cd

    Public NotInheritable Class BASS_CD_INFO
        Public DriveLetter As Char
        Public product As String
    End Class

    Public NotInheritable Class BassCd
        Private Shared Function DriveFolders() As String()
            Dim root As String = Environment.GetEnvironmentVariable("BASS_CD_DRIVES")
            If String.IsNullOrEmpty(root) OrElse Not Directory.Exists(root) Then Return New String() {}
            Dim folders As String() = Directory.GetDirectories(root)
            Array.Sort(folders)
            Return folders
        End Function

        ''' <summary>The track files of a drive, Nothing when there is no such drive.</summary>
        Private Shared Function TrackFiles(drive As Integer) As String()
            Dim folders As String() = DriveFolders()
            If drive < 0 OrElse drive >= folders.Length Then Return Nothing
            Dim files As String() = Directory.GetFiles(folders(drive)).Where(Function(f) f.EndsWith(".wav", StringComparison.OrdinalIgnoreCase)).ToArray
            Array.Sort(files)
            Return files
        End Function

        Public Shared Function BASS_CD_GetInfos() As BASS_CD_INFO()
            Return DriveFolders().Select(Function(folder, i) New BASS_CD_INFO With {.DriveLetter = ChrW(AscW("D"c) + i), .product = Path.GetFileName(folder)}).ToArray
        End Function

        ''' <summary>The number of tracks, -1 when there is no such drive.</summary>
        Public Shared Function BASS_CD_GetTracks(drive As Integer) As Integer
            Dim files As String() = TrackFiles(drive)
            Return If(files Is Nothing, -1, files.Length)
        End Function

        Public Shared Function BASS_CD_IsReady(drive As Integer) As Boolean
            Return TrackFiles(drive) IsNot Nothing
        End Function

        ''' <summary>Opens a track (zero-based) for decoding; 0 when there is no such track.</summary>
        Public Shared Function BASS_CD_StreamCreate(drive As Integer, track As Integer, flags As BASSFlag) As Integer
            Dim files As String() = TrackFiles(drive)
            If files Is Nothing OrElse track < 0 OrElse track >= files.Length Then Return 0
            Return Bass.BASS_StreamCreateFile(files(track), 0, 0, flags)
        End Function
    End Class
End Namespace
