''' <summary>
''' Options dialog that loads user settings into its controls on open, then writes the editor choice
''' and tab theme back and saves them on OK or Apply. The theme combo, gradient, header and
''' text-colour controls also restyle the main window's tab control as soon as they are used. The
''' gradient, file-dialog and update check boxes write to the settings the moment they are clicked,
''' so their values are held in memory and reach disk only when a later save runs.
''' </summary>
Public Class ConfigMan_GUI

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' Flags are written before the save so the saved settings hold the current radio and theme
        ' choices.
        SetFlags()
        My.Settings.Save()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Maps the radio buttons to DefEdit 0 or 1 and the combo text to a theme index of 0 to 2; if
    ''' nothing matches, the old value stays.
    ''' </summary>
    Private Sub SetFlags()

        If radCodeEditor.Checked Then

            My.Settings.DefEdit = 0

        ElseIf radRTE.Checked Then

            My.Settings.DefEdit = 1

        End If

        If cmbTheme.SelectedItem = "Default Style" Then

            My.Settings.tbcMain_TabTheme = 0

        ElseIf cmbTheme.SelectedItem = "Office XP" Then

            My.Settings.tbcMain_TabTheme = 1

        ElseIf cmbTheme.SelectedItem = "VS 2010" Then

            My.Settings.tbcMain_TabTheme = 2

        End If

        My.Settings.Save()

    End Sub

    Private Sub ConfigMan_GUI_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetGUIButtons()

    End Sub

    ''' <summary>
    ''' Reverse of SetFlags: an unknown stored number leaves the control as it was. Setting the
    ''' combo here also raises its change event, so opening the dialog reapplies the stored style to
    ''' the main tabs.
    ''' </summary>
    Private Sub SetGUIButtons()

        If My.Settings.DefEdit = 0 Then

            radCodeEditor.Checked = True

        ElseIf My.Settings.DefEdit = 1 Then

            radRTE.Checked = True

        End If

        If My.Settings.tbcMain_TabTheme = 0 Then

            cmbTheme.SelectedItem = "Default Style"

        ElseIf My.Settings.tbcMain_TabTheme = 1 Then

            cmbTheme.SelectedItem = "Office XP"

        ElseIf My.Settings.tbcMain_TabTheme = 2 Then

            cmbTheme.SelectedItem = "VS 2010"

        End If

        chkHorizontalGradient.Checked = My.Settings.tbcMain_HorizonalGrad

        ' Inverted: a ticked box means the override is off.
        chkOpenFileDialg.Checked = Not My.Settings.DefEdit_override

        chkUpdates.Checked = My.Settings.UpdaterEnabled

    End Sub

    ''' <summary>
    ''' Restyles the tabs at once, but the theme index is stored only by SetFlags.
    ''' </summary>
    Private Sub cmbTheme_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTheme.SelectedIndexChanged

        If cmbTheme.SelectedItem = "Default Style" Then MainForm.tbcMain.TabStyles = KRBTabControl.KRBTabControl.TabStyle.KRBStyle
        If cmbTheme.SelectedItem = "Office XP" Then MainForm.tbcMain.TabStyles = KRBTabControl.KRBTabControl.TabStyle.OfficeXP
        If cmbTheme.SelectedItem = "VS 2010" Then MainForm.tbcMain.TabStyles = KRBTabControl.KRBTabControl.TabStyle.VS2010
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        SetFlags()
        My.Settings.Save()
    End Sub

    Private Sub btnChangeColour_Click(sender As Object, e As EventArgs) Handles btnChangeColour.Click

        Common.ChangeTabColour()

    End Sub

    Private Sub chkHorizontalGradient_Click(sender As Object, e As EventArgs) Handles chkHorizontalGradient.Click

        ' The box's state is read after the click has toggled it, so it is the new choice.
        If chkHorizontalGradient.Checked Then

            My.Settings.tbcMain_HorizonalGrad = True
            MainForm.tbcMain.TabGradient.GradientStyle = Drawing2D.LinearGradientMode.Horizontal

        Else

            My.Settings.tbcMain_HorizonalGrad = False
            MainForm.tbcMain.TabGradient.GradientStyle = Drawing2D.LinearGradientMode.Vertical

        End If

    End Sub

    ''' <summary>
    ''' Header drawing changes only the live tab control and is not kept in settings.
    ''' </summary>
    Private Sub chkDrawHeader_Click(sender As Object, e As EventArgs) Handles chkDrawHeader.Click

        If chkDrawHeader.Checked Then

            MainForm.tbcMain.HeaderStyle = KRBTabControl.KRBTabControl.TabHeaderStyle.Texture
            MainForm.tbcMain.IsDrawHeader = True

        Else

            MainForm.tbcMain.IsDrawHeader = False

        End If

    End Sub

    Private Sub btnTabTextColour_Click(sender As Object, e As EventArgs) Handles btnTabTextColour.Click

        Dim dlgCol = New ColorDialog

        If dlgCol.ShowDialog = DialogResult.OK Then

            ' One picked colour is used for both selected-tab text and the close icon; cancelling
            ' the dialog changes nothing.
            MainForm.tbcMain.TabGradient.TabPageSelectedTextColor = dlgCol.Color
            MainForm.tbcMain.TabPageCloseIconColor = dlgCol.Color


            My.Settings.tbcMain_TabTextColor = dlgCol.Color

        End If

    End Sub

    Private Sub chkOpenFileDialg_Click(sender As Object, e As EventArgs) Handles chkOpenFileDialg.Click

        If chkOpenFileDialg.Checked Then

            My.Settings.DefEdit_override = False

        Else

            My.Settings.DefEdit_override = True

        End If

    End Sub

    Private Sub chkUpdates_Click(sender As Object, e As EventArgs) Handles chkUpdates.Click

        If chkUpdates.Checked Then

            My.Settings.UpdaterEnabled = True

        Else

            My.Settings.UpdaterEnabled = False

        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        ' Closes without saving, though click-stored settings stay in memory and the live tab
        ' styling is not undone.
        Me.Close()

    End Sub
End Class
