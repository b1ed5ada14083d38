Public Class CMsgBoxTests
    <Fact>
    Public Sub AnswersWithTheButtonPressed()
        UI.Run(Sub()
                   UI.Press("Later")
                   Assert.Equal(DialogResult.No, App.Forms.CMsgBox.Show("Save?", "MelmeNix", "Yes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, "Later", "Cancel"))
                   UI.Press("Cancel")
                   Assert.Equal(DialogResult.Cancel, App.Forms.CMsgBox.Show("Save?", "MelmeNix", "Yes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, "No", "Cancel"))
                   Dim shown As Integer
                   UI.Answer(Sub(w)
                                 shown = UI.Find(Of Button)(w).Count(Function(b) b.Visible)
                                 UI.Click(w, "0")
                             End Sub)
                   Assert.Equal(DialogResult.OK, App.Forms.CMsgBox.Show("Failed", "Sav", 0, 16, vbOKOnly, "No", "Cancel"))
                   Assert.Equal(1, shown)
               End Sub)
    End Sub
End Class
