''' <summary>
''' Routes the main window's file, print and view commands to the editor in the selected tab of
''' MainForm.tbcMain. GetDocType looks at the first control of that tab and returns 0 for a code
''' editor, 1 for a rich text editor, or -1 when no tab is open. Most routines here switch on that
''' value, so with no tabs they do nothing. New tabs are made through a temporary editor's
''' AddControl, and the working editor is then fetched from the selected tab. numcheck keeps the
''' title and menus in step after tabs open or close, and CancelClose is the flag that stops a
''' close-all loop.
''' </summary>
Module Common
    ''' <summary>
    ''' Holds the selected tab index. OpenDocument records it only when more than one tab is open.
    ''' </summary>
    Public index As Integer
    Public FileName_In As String
    ''' <summary>
    ''' Read once, when the module is first used, so later changes to OpenFile.RTE do not reach this
    ''' field.
    ''' </summary>
    Public RTE As Boolean = OpenFile.RTE

    '''<summary>
    ''' Creates a new document. The autodetect procedure should have been run previously to set TabType, it can not be set yourself.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub NewDocument(ByVal TabType As Short)
        ' TabType values other than 0 and 1 create no tab, but numcheck still runs afterwards to
        ' refresh the title and menus.
        Select Case TabType
            Case 0
                ' TC is only a helper: AddControl places a new editor in a tab, and TC itself is
                ' disposed straight after.
                Dim TC As New CodeEditor
                TC.AddControl(False, "")
                TC.Dispose()
            Case 1
                Dim RE As New RTE_Adv
                RE.AddControl(False)
                RE.Dispose()
        End Select
        numcheck()
    End Sub

    ''' <summary>
    ''' This will run initial startup options. This can be type specific settings (Default_OpenTabType) or general settings
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RunStartupOptions(Optional ByVal TabType As Short = 0)
        ' Any TabType other than 0 or 1 starts with no document open. The tab styling below is
        ' applied either way.
        Select Case TabType
            Case 0
                NewDocument(TabType)
            Case 1
                NewDocument(TabType)
        End Select
        ' A stored theme outside 0 to 2 leaves the control's current style unchanged.
        If My.Settings.tbcMain_TabTheme = 0 Then
            MainForm.tbcMain.TabStyles = KRBTabControl.KRBTabControl.TabStyle.KRBStyle
        ElseIf My.Settings.tbcMain_TabTheme = 1 Then
            MainForm.tbcMain.TabStyles = KRBTabControl.KRBTabControl.TabStyle.OfficeXP
        ElseIf My.Settings.tbcMain_TabTheme = 2 Then
            MainForm.tbcMain.TabStyles = KRBTabControl.KRBTabControl.TabStyle.VS2010
        End If
        If My.Settings.tbcMain_HorizonalGrad = True Then
            MainForm.tbcMain.TabGradient.GradientStyle = Drawing2D.LinearGradientMode.Horizontal
        Else
            MainForm.tbcMain.TabGradient.GradientStyle = Drawing2D.LinearGradientMode.Vertical
        End If
        MainForm.tbcMain.TabGradient.ColorStart = My.Settings.tbcMain_TabColor1
        MainForm.tbcMain.TabGradient.ColorEnd = My.Settings.tbcMain_TabColor2
        MainForm.tbcMain.TabGradient.TabPageSelectedTextColor = My.Settings.tbcMain_TabTextColor
        ' The close icon reuses the selected-tab text colour, so one setting drives both.
        MainForm.tbcMain.TabPageCloseIconColor = My.Settings.tbcMain_TabTextColor
    End Sub
    ''' <summary>
    ''' Print operations for both types
    ''' </summary>
    ''' <param name="Action"></param>
    ''' <remarks></remarks>
    Public Sub RunPrintOp(Optional ByVal Action As Short = 0)
        ' With no tabs GetDocType returns -1, which matches no case, so printing is skipped.
        ' Action is passed unchanged to the editor's Print.
        Dim DType As Short = GetDocType()
        Select Case DType
            Case 0
                Dim codedit As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                codedit.Print(Action)
            Case 1
                Dim RTE As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                RTE.Print(Action)
        End Select
    End Sub
    Public Sub ChangeTabColour()
        Dim Tabctrl As KRBTabControl.KRBTabControl
        Tabctrl = MainForm.tbcMain
        Dim CD As New ColorDialog
        ' The same dialog is shown twice: the first pick sets the gradient start and the second
        ' sets the end. Cancelling the first changes nothing. Cancelling the second keeps the new
        ' start colour with the old end colour. The second showing opens on the first pick,
        ' because the dialog keeps its Color between showings.
        If CD.ShowDialog() = DialogResult.OK Then
            Tabctrl.TabGradient.ColorStart = CD.Color
            My.Settings.tbcMain_TabColor1 = CD.Color
            If CD.ShowDialog() = DialogResult.OK Then
                Tabctrl.TabGradient.ColorEnd = CD.Color
                My.Settings.tbcMain_TabColor2 = CD.Color
            End If
        End If
    End Sub

    Public Sub CloseTabs(ByVal CloseAll As Boolean)
        ' Without CloseAll only the selected tab's editor is asked to close. With no tabs
        ' GetDocType gives -1 and nothing happens.
        If Not CloseAll Then
            Select Case GetDocType()
                Case 0
                    Dim codedit As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                    codedit.CloseDocument()
                Case 1
                    Dim RTE As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                    RTE.CloseDocument()
            End Select
        Else
            ' Reset first, so a cancel left over from an earlier close does not stop this loop
            ' before it starts.
            CancelClose = False
            ' The loop ends only when the tab count reaches zero or CancelClose becomes True. Each
            ' CloseDocument call therefore has to do one of those, or the loop comes back to a
            ' selected tab again.
            Do While MainForm.tbcMain.TabCount > 0 And CancelClose = False
                Select Case GetDocType()
                    Case 0
                        Dim codedit As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                        codedit.CloseDocument()
                    Case 1
                        Dim RTE As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                        RTE.CloseDocument()
                End Select
            Loop
        End If
    End Sub
    Public Function GetDocType() As Short
        'Return the type of document this is
        ' 0 = Code editor
        ' 1 = Rich Text Editor

        If MainForm.tbcMain.TabCount = 0 Then Return -1

        ' Only the first control of the tab decides the type, so an editor has to sit at
        ' Controls(0) to be recognised.
        Dim tcontrol As Object = MainForm.tbcMain.SelectedTab.Controls(0)

        If TypeOf tcontrol Is CodeEditor Then Return 0
        If TypeOf tcontrol Is RTE_Adv Then Return 1

        ' A first control that is neither editor still reports 0, the code editor type.
        Return 0
    End Function

    '-----------------------A Couple of basic functions which will call the procedures---------
    '   Open functions
    ''' <summary>
    ''' Open a document (An new document will be auto created to this). If 'ReplaceDoc' is true, then it will replace the document in where a New document tab is being shown. Else it will result in two tabs
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OpenDocument(Optional ByVal ReplaceDoc As Boolean = False)
        ' With one tab or none, index keeps whatever value it had before.
        If MainForm.tbcMain.TabCount > 1 Then
            index = MainForm.tbcMain.SelectedIndex
        End If

        ' Without ReplaceDoc, a new tab of the same type as the selected one is added and the file
        ' is opened into it, leaving the current tab's document as it was.
        If ReplaceDoc = False Then
            Select Case GetDocType()
                Case 0
                    Dim TC As New CodeEditor
                    TC.AddControl(False, "")
                    ' The editor used here is the one now in the selected tab, not TC. TC is
                    ' disposed only after OpenFile returns.
                    Dim codedit As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                    codedit.OpenFile(True)
                    TC.Dispose()
                Case 1
                    Dim RE As New RTE_Adv
                    RE.AddControl(False)
                    Dim richEdit As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                    richEdit.OpenFile(True)
                    RE.Dispose()
                ' Reached when no tab is open, because GetDocType returned -1. DefEdit 0 picks the
                ' code editor and any other value picks the rich text editor. The call back with
                ' ReplaceDoc True then opens into that fresh tab, and recursion stops there
                ' because that branch never calls OpenDocument.
                Case Else
                    If My.Settings.DefEdit = 0 Then
                        NewDocument(0)
                        OpenDocument(True)
                    Else
                        NewDocument(1)
                        OpenDocument(True)
                    End If
            End Select
        Else
            If MainForm.tbcMain.TabCount = 0 Then Exit Sub 'No new document is in the open tab
            ' Here OpenFile receives False, where the branch that added a new tab passed True.
            Select Case GetDocType()
                Case 0
                    Dim TC As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                    TC.OpenFile(False)
                Case 1
                    Dim RE As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                    RE.OpenFile(False)
            End Select
        End If
    End Sub

    '--------- Save functions----------
    '   save file

    Public Sub SaveDocument(Optional ByVal SaveAs As Boolean = False)
        ' Plain save and Save As both go to the selected editor. With no tabs, neither branch
        ' acts.
        If SaveAs = False Then
            Select Case GetDocType()
                Case 0
                    'Ready for the saving
                    Dim TC As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                    TC.SaveChanges()
                Case 1
                    Dim RE As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                    RE.SaveChanges()
            End Select
        Else
            Select Case GetDocType()
                Case 0
                    'Ready for the saving
                    Dim TC As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                    TC.SaveAs()
                Case 1
                    Dim RE As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                    RE.SaveAs()
            End Select
        End If
    End Sub

    Public Sub AppendText()
        ' Appends into the selected editor. With no open tab this does nothing.
        Select Case GetDocType()
            Case 0
                Dim TC As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                TC.AppendText()
            Case 1
                Dim RE As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                RE.AppendText()
        End Select
    End Sub

    Public Sub ReloadDocument()
        ' The tab's Tag holds the value later passed to AutoOpen. A tab whose Tag is Nothing has
        ' nothing to reload, so no prompt is shown.
        If (MainForm.tbcMain.SelectedTab.Tag = Nothing) = False Then
            Dim result As DialogResult = CMsgBox.Show("Are you sure you want to reload the document? You'll lose any changes made since the last save.", "Reload", "Yes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, "No", "Cancel")
            ' Only Yes reloads. No and Cancel both leave the document as it is.
            If result = Windows.Forms.DialogResult.Yes Then
                Select Case GetDocType()
                    Case 0
                        Dim TC As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                        TC.AutoOpen(MainForm.tbcMain.SelectedTab.Tag)
                    Case 1
                        Dim RE As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                        RE.AutoOpen(MainForm.tbcMain.SelectedTab.Tag)
                End Select
            End If
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------


    '---------------------------------------------------------------------UI Functions------------------------------------------------------
    ''' <summary>
    ''' This sub checks if any tabs are open up. Call this sub whenever a tab is closed / opened. 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub numcheck()
        ' With no tabs the file commands are disabled. Otherwise they are enabled and the selected
        ' editor's menu checks are synced from the saved settings.
        If MainForm.tbcMain.TabCount = 0 Then
            ChangeButtonState(False)
            MainForm.Text = "MelmeNix - Empty"
        Else
            ' The title becomes the fixed prefix followed by the selected tab's text. For example,
            ' a tab captioned notes.txt gives a title ending in notes.txt.
            MainForm.Text = "MelmeNix - " & MainForm.tbcMain.SelectedTab.Text
            ChangeButtonState(True)
            MenuChange(False)
        End If
        ' A full garbage collection is forced on every check, which runs after tabs and their
        ' editors are added or removed.
        GC.Collect()
    End Sub

    ''' <summary>
    ''' This sub checks if any of the toolstrip menu check states need to be changed.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MenuChange(ByVal ControlButton As Boolean)
        ' False copies the saved settings onto the selected editor. True copies the main form's
        ' menu check states instead, and also sets the editor's Autohide.
        If ControlButton = False Then
            Select Case GetDocType()
                Case 0
                    Dim codedit As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                    codedit.btnMenuBar.Checked = My.Settings.AutoHideTop
                    codedit.btnShowHideStatusBar.Checked = My.Settings.ShowStatusBar
                    codedit.tstStatus.Visible = My.Settings.ShowStatusBar
                Case 1
                    Dim richEdit As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                    richEdit.btnMenuBar.Checked = My.Settings.AutoHideTop
                    richEdit.btnShowHideStatusBar.Checked = My.Settings.ShowStatusBar
                    richEdit.tstStatus.Visible = My.Settings.ShowStatusBar
            End Select
        Else
            Select Case GetDocType()
                Case 0
                    Dim codedit As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                    codedit.btnMenuBar.Checked = MainForm.AutoHideMenuBarToolStripMenuItem.Checked
                    codedit.btnShowHideStatusBar.Checked = MainForm.ShowStatusBarToolStripMenuItem.Checked
                    codedit.tstStatus.Visible = MainForm.ShowStatusBarToolStripMenuItem.Checked
                    codedit.Autohide = MainForm.AutoHideMenuBarToolStripMenuItem.Checked
                Case 1
                    Dim richEdit As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                    richEdit.btnMenuBar.Checked = MainForm.AutoHideMenuBarToolStripMenuItem.Checked
                    richEdit.btnShowHideStatusBar.Checked = MainForm.ShowStatusBarToolStripMenuItem.Checked
                    richEdit.tstStatus.Visible = MainForm.ShowStatusBarToolStripMenuItem.Checked
                    richEdit.Autohide = MainForm.AutoHideMenuBarToolStripMenuItem.Checked
            End Select
        End If
    End Sub

    Public Sub ChangeButtonState(ByVal ButtonsEnabled As Boolean)
        ' Both branches set the same eight menu items, so a new item needs adding to both.
        If ButtonsEnabled = False Then
            MainForm.SaveToolStripMenuItem.Enabled = False
            MainForm.SaveAsToolStripMenuItem.Enabled = False
            MainForm.PrintToolStripMenuItem.Enabled = False
            MainForm.OpenInCurrentTabToolStripMenuItem.Enabled = False
            MainForm.CloseAllDocumentsToolStripMenuItem.Enabled = False
            MainForm.AppendTextToolStripMenuItem.Enabled = False
            MainForm.SearchToolStripMenuItem.Enabled = False
            MainForm.ViewToolStripMenuItem.Enabled = False
        Else
            MainForm.CloseAllDocumentsToolStripMenuItem.Enabled = True
            MainForm.AppendTextToolStripMenuItem.Enabled = True
            MainForm.SaveToolStripMenuItem.Enabled = True
            MainForm.SaveAsToolStripMenuItem.Enabled = True
            MainForm.PrintToolStripMenuItem.Enabled = True
            MainForm.OpenInCurrentTabToolStripMenuItem.Enabled = True
            MainForm.SearchToolStripMenuItem.Enabled = True
            MainForm.ViewToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Common handling of display the close/save message box for all parts of the program
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveChangesBox() As DialogResult
        ' The Yes, No or Cancel result is returned unchanged for the caller to act on. The tab
        ' text is trimmed before it is named in the message.
        Return CMsgBox.Show("Save changes to " & MainForm.tbcMain.SelectedTab.Text.Trim & "?" & Environment.NewLine & "You will lose any changes if you don't save.", "MelmeNix", "Yes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, "No", "Cancel")
    End Function
    ''' <summary>
    ''' Par fo the File Managment function
    ''' </summary>
    ''' <param name="Default_OpenTabType"></param>
    ''' <param name="Filename"></param>
    ''' <remarks></remarks>
    Public Sub FileStartupMan(ByVal Default_OpenTabType As Short, ByVal Filename As String)
        ' The selected tab is closed first, so the file takes its place rather than opening beside
        ' it. With no tabs this close does nothing.
        CloseTabs(False)
        Select Case Default_OpenTabType
            Case 0
                Dim TC As New CodeEditor
                TC.AddControl(False, "")
                Dim codedit As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                codedit.AutoOpen(Filename)
                TC.Dispose()
            Case 1
                Dim RE As New RTE_Adv
                RE.AddControl(False)
                Dim richEdit As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                ' For the rich text editor the file is not opened here. Only AutoLoad and
                ' FiledName are set, leaving the actual load to the editor.
                richEdit.AutoLoad = True
                richEdit.FiledName = Filename
                RE.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Unlike FileStartupMan, no tab is closed first. Both editor types open the file at once
    ''' through AutoOpen.
    ''' </summary>
    Public Sub FileLoad(ByVal Default_OpenTabType As Short, ByVal Filename As String)
        Select Case Default_OpenTabType
            Case 0
                Dim TC As New CodeEditor
                TC.AddControl(False, "")
                Dim codedit As CodeEditor = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), CodeEditor)
                codedit.AutoOpen(Filename)
                TC.Dispose()
            Case 1
                Dim RE As New RTE_Adv
                RE.AddControl(False)
                Dim richEdit As RTE_Adv = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                richEdit.AutoLoad = True
                richEdit.AutoOpen(Filename)
                RE.Dispose()
        End Select
    End Sub
    ''' <summary>
    ''' Read by CloseTabs, which clears it before a close-all and stops looping as soon as it
    ''' becomes True.
    ''' </summary>
    Public CancelClose As Boolean
End Module
