Imports Un4seen.Bass.AddOn.Cd

''' <summary>
''' Lists the tracks of one CD drive. Each item ends in its one-based track number, which
''' frmMain.cmdTrackSelection_Click reads back from the selected items.
''' </summary>
Public Class frmTracks

    Public Sub New(driveIndex As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        For i As Integer = 1 To BassCd.BASS_CD_GetTracks(driveIndex)
            lstTracks.Items.Add(String.Format("Track {0}", i))
        Next
    End Sub

End Class
