' Stand-in for My.Computer.FileSystem, compiled into the program. Under Mono, the Visual Basic
' runtime's My.Computer.FileSystem.DeleteFile(path, UIOption, RecycleOption) takes the file for a
' folder and throws DirectoryNotFoundException; Microsoft.VisualBasic.FileIO.FileSystem deletes it.
Imports System.Collections.ObjectModel
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Namespace My

    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As ProgramFileSystem = New ProgramFileSystem
    End Class

    ''' <summary>The members of My.Computer.FileSystem that the program calls.</summary>
    Friend NotInheritable Class ProgramFileSystem
        Public ReadOnly Property Drives As ReadOnlyCollection(Of DriveInfo)
            Get
                Return Microsoft.VisualBasic.FileIO.FileSystem.Drives
            End Get
        End Property

        Public Sub DeleteFile(file As String, showUI As UIOption, recycle As RecycleOption)
            Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, showUI, recycle)
        End Sub
    End Class
End Namespace
