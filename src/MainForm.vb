''' <summary>
''' MainForm is the application window: it turns menu clicks and tab-control events into calls on
''' the shared Common module, passing small integer codes for document kind, print operation or
''' close mode. The tab control tbcMain holds one editor per tab, and the handlers reach the active
''' editor through the first control of the selected tab, cast by the kind Common.GetDocType reports
''' (0 for CodeEditor, 1 for RTE_Adv). Window position, size and state go to My.Settings when the
''' form closes and come back when it loads, before any update check starts. Closing the form or a
''' tab is routed through Common.CloseTabs, and the form only stays open when Common.CancelClose is
''' set afterwards.
''' </summary>
Public Class MainForm

    Private Sub CodeEditorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CodeEditorToolStripMenuItem.Click
        ' The integer picks the editor kind, matching the codes GetDocType returns: 0 is the
        ' Scintilla-based CodeEditor.
        Common.NewDocument(0)
    End Sub

    Private Sub RichTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RichTextToolStripMenuItem.Click
        Common.NewDocument(1)
    End Sub

    Private Sub WebpageCreatorToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Common.NewDocument(2) 'Unimplemented due to unfinished editor.
    End Sub

    Private Sub OpenInCurrentTabToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenInCurrentTabToolStripMenuItem.Click
        Common.OpenDocument(True)
    End Sub

    Private Sub tbcMain_TabPageClosing(ByVal sender As Object, ByVal e As KRBTabControl.KRBTabControl.SelectedIndexChangingEventArgs) Handles tbcMain.TabPageClosing
        ' Cancelling the control's own close means the page is removed only by whatever
        ' Common.CloseTabs does; without this the tab would disappear no matter what that routine
        ' decides.
        e.Cancel = True  'Stop closing before code check
        Common.CloseTabs(False)
    End Sub

    Private Sub OpenInNewTabToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenInNewTabToolStripMenuItem.Click
        Common.OpenDocument(False)
    End Sub

    Private Sub tbcMain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbcMain.SelectedIndexChanged
        ' Runs on every tab switch so Common can refresh its state for the newly selected
        ' document.
        Common.numcheck()
    End Sub


    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved before the tab check, so window bounds are stored even when the close
        ' is later cancelled.
        SaveAppSettings()
        If tbcMain.TabCount > 0 Then
            Common.CloseTabs(True)
            ' CancelClose is read only after CloseTabs(True) has run, and only when at least one
            ' tab was open; an empty tab control always lets the form close.
            If Common.CancelClose = True Then e.Cancel = True
        End If

    End Sub

    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        ConfigMan_GUI.ShowDialog()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click
        ' RunPrintOp takes 0 for print, 1 for preview and 2 for page setup, as used by these three
        ' handlers.
        Common.RunPrintOp(0)
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        Common.RunPrintOp(1)
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        Common.SaveDocument(False)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        Common.SaveDocument(True)
    End Sub

    Private Sub CloseAllDocumentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseAllDocumentsToolStripMenuItem.Click
        Common.CloseTabs(True)
    End Sub

    Private Sub PageSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PageSetupToolStripMenuItem.Click
        Common.RunPrintOp(2)
    End Sub

    Private Sub ZoomInToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZoomInToolStripMenuItem.Click
        ' Reopening the View menu keeps it on screen, so the user can click the zoom item
        ' repeatedly.
        ViewToolStripMenuItem.ShowDropDown()
        Select Case Common.GetDocType()

            Case 0
                'CodeEditor'
                With DirectCast(tbcMain.SelectedTab.Controls(0), CodeEditor)
                    .ScintillaText.ZoomIn()
                    ' The label shows the Scintilla factor times 100, so a factor of 2 displays
                    ' "200".
                    .lblZoomLevel.Text = .ScintillaText.ZoomFactor * 100
                End With

            Case 1
                'RichText'
                With DirectCast(tbcMain.SelectedTab.Controls(0), RTE_Adv)
                    Try
                        ' Each click adds 10, so 100 becomes 110; if the assignment throws, the
                        ' label keeps its old value because it is set only afterwards.
                        .txcMain.ZoomFactor = .txcMain.ZoomFactor + 10
                        .lblZoomLevel.Text = .txcMain.ZoomFactor
                    Catch ex As Exception
                        'Do nothing as it was probably a read-only byte-array
                    End Try
                End With

            Case Else
                'No current document to zoom'

        End Select
    End Sub

    Private Sub ZoomOutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZoomOutToolStripMenuItem.Click
        ViewToolStripMenuItem.ShowDropDown()
        Select Case Common.GetDocType()

            Case 0
                'CodeEditor'
                With DirectCast(tbcMain.SelectedTab.Controls(0), CodeEditor)
                    .ScintillaText.ZoomOut()
                    ' One ZoomOut step lowers the factor by one, e.g. from 2 to 1, and the label
                    ' then reads "100".
                    .lblZoomLevel.Text = .ScintillaText.ZoomFactor * 100

                End With

            Case 1
                'RichText'
                With DirectCast(tbcMain.SelectedTab.Controls(0), RTE_Adv)
                    Try
                        ' Each click subtracts 10, e.g. 110 back to 100; a failed assignment
                        ' leaves the label unchanged.
                        .txcMain.ZoomFactor = .txcMain.ZoomFactor - 10
                        .lblZoomLevel.Text = .txcMain.ZoomFactor
                    Catch ex As Exception
                        'Do nothing as it was probably a read-only byte-array'
                    End Try

                End With

            Case Else
        End Select

    End Sub

    Private Sub ResetZoomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetZoomToolStripMenuItem.Click
        ViewToolStripMenuItem.ShowDropDown()
        Select Case Common.GetDocType()

            Case 0
                'CodeEditor'
                With DirectCast(tbcMain.SelectedTab.Controls(0), CodeEditor)
                    ' Zero is Scintilla's unscaled setting, so the label reads "0" after a reset
                    ' here, while the RichText branch resets to 100.
                    .ScintillaText.ZoomFactor = 0
                    .lblZoomLevel.Text = .ScintillaText.ZoomFactor * 100

                End With

            Case 1
                'RichText'
                With DirectCast(tbcMain.SelectedTab.Controls(0), RTE_Adv)
                    Try
                        .txcMain.ZoomFactor = 100
                        .lblZoomLevel.Text = .txcMain.ZoomFactor
                    Catch ex As Exception
                        'Do nothing as it was probably a read-only byte-array'
                    End Try

                End With

            Case Else
                'No current document to zoom'

        End Select
    End Sub


    Private Sub WordWrapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WordWrapToolStripMenuItem.Click
        ' The branch follows the item's check state as read during the click: unchecked turns
        ' Scintilla wrapping off, checked turns word wrapping on.
        If WordWrapToolStripMenuItem.Checked = False Then
            Select Case Common.GetDocType()
                Case 0
                    With DirectCast(tbcMain.SelectedTab.Controls(0), CodeEditor)
                        .ScintillaText.LineWrapping.Mode = Global.ScintillaNET.LineWrappingMode.None
                    End With
                Case 1
                    ' RichText wrapping cannot be switched here, so the message is shown and the
                    ' check mark is set to True.
                    CMsgBox.Show("The RichText editor automatically wraps end of lines. For functionality similar to the code editor, use the 'Draft' view mode.", "Wordwrap", "Got it", MessageBoxButtons.OK, MessageBoxIcon.Information, "No", "Cancel")
                    WordWrapToolStripMenuItem.Checked = True
                Case Else
            End Select
        Else
            Select Case Common.GetDocType()
                Case 0
                    With DirectCast(tbcMain.SelectedTab.Controls(0), CodeEditor)
                        .ScintillaText.LineWrapping.Mode = Global.ScintillaNET.LineWrappingMode.Word
                    End With
                Case 1
                    CMsgBox.Show("The RichText editor automatically wraps end of lines. For functionality similar to the code editor, use the 'Draft' view mode.", "Wordwrap", "Got it", MessageBoxButtons.OK, MessageBoxIcon.Information, "No", "Cancel")
                    ' In this branch the check mark is set to False after the same message.
                    WordWrapToolStripMenuItem.Checked = False
                Case Else
            End Select
        End If
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This automatically sets the Location and Size based on settings'
        LoadAppSettings()
        ' Checks for updates quietly unless the auto-updater is switched off in Settings.
        If My.Settings.UpdaterEnabled Then
            ' Settings are loaded first so the window is placed before the update check begins;
            ' passing False differs from the True used by the manual check below.
            AutoUpdaterDotNET.AutoUpdater.Start("https://updates.example/melmenix/melmenix_app.xml", False)
        End If
    End Sub

    Private Sub SaveAppSettings()


        ' Copy window location to app settings'
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.LastWindowPos = Me.Location
            My.Settings.LastWindowSize = Me.Size
        Else
            My.Settings.LastWindowPos = Me.RestoreBounds.Location
            My.Settings.LastWindowSize = Me.RestoreBounds.Size
        End If
        ' The state is stored separately, so a maximized window comes back maximized over the
        ' saved normal bounds.
        My.Settings.LastWindowState = Me.WindowState

        ' Save app settings'
        My.Settings.Save()

    End Sub

    Private Sub LoadAppSettings()

        ' Set the menubar autohide state'
        AutoHideMenuBarToolStripMenuItem.Checked = My.Settings.AutoHideTop
        ' Set the statusbar autohide state'
        ShowStatusBarToolStripMenuItem.Checked = My.Settings.ShowStatusBar

        ' Set the form startup state'
        Me.StartPosition = FormStartPosition.Manual
        ' StartPosition must be Manual before this, or Windows Forms would ignore the stored
        ' Location; size and location are applied before the state so they become the bounds the
        ' window returns to when restored.
        Me.Size = My.Settings.LastWindowSize
        Me.Location = My.Settings.LastWindowPos
        Me.WindowState = My.Settings.LastWindowState

    End Sub

    Private Sub AboutMelmeNixToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutMelmeNixToolStripMenuItem.Click
        AboutForm.ShowDialog()
    End Sub

    Private Sub ShowStatusBarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowStatusBarToolStripMenuItem.Click
        ' Both the status-bar and menu-bar items make the same call, so Common.MenuChange must
        ' read the check states itself to know what changed.
        Common.MenuChange(True)
    End Sub

    Private Sub AutoHideMenuBarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoHideMenuBarToolStripMenuItem.Click
        Common.MenuChange(True)
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        'Manually check for update'
        AutoUpdaterDotNET.AutoUpdater.Start("https://updates.example/melmenix/melmenix_app.xml", True)
    End Sub

    Private Sub AppendTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AppendTextToolStripMenuItem.Click
        Common.AppendText()
    End Sub

    Private Sub ReloadDocumentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReloadDocumentToolStripMenuItem.Click
        ' This should reload a document from disk.'
        Common.ReloadDocument()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Application.Exit raises FormClosing on this form, so settings are saved and open tabs go
        ' through the close check, which can still cancel the exit.
        Application.Exit()
    End Sub
End Class
