''' <summary>
''' Shows the program's title, version, copyright and description from the assembly information.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With My.Application.Info
            Me.Text = String.Format("About {0}", .Title)
            lblTitle.Text = .Title
            lblVersion.Text = String.Format("Version {0}", .Version)
            lblCopyright.Text = .Copyright
            lblDescription.Text = .Description
        End With
    End Sub

End Class
