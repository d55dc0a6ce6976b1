' Stand-in for the desktop shell's "open with the associated program", compiled into the program,
' where it takes the place of System.Diagnostics.Process for Process.Start(name). Mono throws
' Win32Exception for any document or URL; the name is then handed to xdg-open.

Friend NotInheritable Class Process
    Public Shared Function Start(fileName As String) As System.Diagnostics.Process
        Try
            Return System.Diagnostics.Process.Start(fileName)
        Catch ex As System.ComponentModel.Win32Exception
            Return System.Diagnostics.Process.Start("xdg-open", """" & fileName & """")
        End Try
    End Function
End Class
