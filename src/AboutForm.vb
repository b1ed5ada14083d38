''' <summary>
''' Shows the running application's version number in the version label when the form loads.
''' </summary>
Public Class AboutForm

    Private Sub AboutForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub
End Class
