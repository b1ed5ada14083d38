Imports System.Drawing.Printing
Imports KRBTabControl

''' <summary>
''' The code editor: a plain text document in its own tab, edited in ScintillaText. It is built
''' like RTE_Adv, and its tab keeps the file's path in Tag.
''' </summary>
Public Class CodeEditor

    ''' <summary>
    ''' The text as last loaded or saved. It starts as Nothing, which VB's "=" treats like "", so
    ''' a new empty tab counts as unmodified.
    ''' </summary>
    Private BeginText As String
    Private IsModified As Boolean
    Private IsClosing As Boolean
    ''' <summary>
    ''' A plain public Boolean, set by the menu-bar button and MenuChange. Nothing runs when it is
    ''' set; it is read when the pointer enters the editor.
    ''' </summary>
    Public Autohide As Boolean
    ''' <summary>
    ''' The lines being printed, taken when printing starts, and how many of them the pages
    ''' printed so far have taken.
    ''' </summary>
    Private PrintLines As String()
    Private PrintedLines As Integer
    Private Const cde_FileTypeFilter As String = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

    ''' <summary>
    ''' Creates a new editor instance in its own tab and selects it, so every later SelectedTab
    ''' reference points at the new page. Its callers pass False and "" and open files themselves.
    ''' </summary>
    Public Sub AddControl(ByVal Autoload As Boolean, ByVal Filename As String)

        Dim newcontrol As CodeEditor
        newcontrol = New CodeEditor
        Dim newpage As TabPageEx
        newpage = New TabPageEx()

        newcontrol.Dock = DockStyle.Fill
        newpage.Controls.Add(newcontrol)
        MainForm.tbcMain.TabPages.Add(newpage)
        MainForm.tbcMain.SelectTab(newpage)
        ' Named like the rich text tabs: the third open tab is "unnamed 3", and the trailing
        ' spaces are padding that the save prompt trims off.
        MainForm.tbcMain.SelectedTab.Text = "unnamed " & MainForm.tbcMain.TabCount.ToString() & "  "
        ' numcheck titles the window after the tab.
        Common.numcheck()

        MainForm.tbcMain.SelectedTab.ImageIndex = 0
    End Sub

    Public Sub CloseDocument()
        ' Set first so SaveChanges or SaveAs, reached from the Yes answer, know to close the tab
        ' once the save succeeds.
        IsClosing = True

        If IsModified = True Then
            Dim result As DialogResult = SaveChangesBox()
            If result = DialogResult.Yes Then
                SaveChanges()
            ElseIf result = DialogResult.No Then
                IsClosing = False
                MainForm.tbcMain.SelectedTab.Dispose()
            Else
                ' Cancel keeps the tab, and stops a Close All at this tab.
                IsClosing = False
                CancelClose = True
                Exit Sub
            End If
        Else
            MainForm.tbcMain.SelectedTab.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Loads the file's text into the editor. On success the tab takes the path in Tag and the
    ''' file name as its title; on failure the tab is left as it was.
    ''' </summary>
    Public Sub AutoOpen(ByVal Filename As String)
        Dim FilenameTitle As String
        FilenameTitle = IO.Path.GetFileName(Filename)

        Try
            ScintillaText.Text = IO.File.ReadAllText(Filename)
            UpdateMonitor()

            MainForm.tbcMain.SelectedTab.Tag = Filename
            MainForm.tbcMain.SelectedTab.Text = FilenameTitle & "  "
            MainForm.Text = "MelmeNix - " & FilenameTitle
        Catch ex As Exception
            MessageBox.Show("Can't open this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub OpenFile(Optional NewTab As Boolean = False)
        Dim opendox As New OpenFileDialog()
        opendox.Filter = cde_FileTypeFilter

        If NewTab = False And IsModified = True Then
            Dim saveResult As DialogResult = SaveChangesBox()
            ' No opens without saving; the tab stays modified until a file is loaded into it. The
            ' prompt is skipped entirely when opening into a new tab.
            If saveResult = DialogResult.Yes Then
                SaveChanges()
                ' A Save As cancelled or a save that failed keeps the changes, and opens nothing.
                If IsModified = True Then Exit Sub
            ElseIf saveResult <> DialogResult.No Then
                Exit Sub
            End If
        End If

        If opendox.ShowDialog = DialogResult.OK Then
            AutoOpen(opendox.FileName)

        ElseIf NewTab = True Then
            ' Cancelled in a new tab: the empty tab goes and the one in use before comes back.
            MainForm.tbcMain.SelectedTab.Dispose()

            If MainForm.tbcMain.TabCount > 1 Then
                MainForm.tbcMain.SelectedTab = MainForm.tbcMain.TabPages(index)
            End If
        End If
    End Sub

    Public Sub SaveChanges()

        ' An untitled tab has no path in Tag, so saving falls back to the Save As dialog.
        If MainForm.tbcMain.SelectedTab.Tag Is Nothing Then
            SaveAs()
            Exit Sub
        End If

        Try
            IO.File.WriteAllText(CStr(MainForm.tbcMain.SelectedTab.Tag), ScintillaText.Text)
            UpdateMonitor()
            If IsClosing = True Then
                ' Re-entering CloseDocument finds IsModified already False from UpdateMonitor and
                ' disposes the tab.
                CloseDocument()
            End If

        Catch ex As Exception
            MessageBox.Show("Can't save this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The tab stays, so a later save does not close it.
            IsClosing = False
        End Try
    End Sub

    Public Sub SaveAs()
        Dim savebox As New SaveFileDialog()
        savebox.DefaultExt = "txt"
        savebox.Filter = cde_FileTypeFilter
        If savebox.ShowDialog = DialogResult.OK Then
            Dim filename As String

            Try
                IO.File.WriteAllText(savebox.FileName, ScintillaText.Text)
                UpdateMonitor()
                filename = IO.Path.GetFileName(savebox.FileName)
                ' The full path goes into Tag so that later saves write straight to it without
                ' prompting.
                MainForm.tbcMain.SelectedTab.Tag = savebox.FileName
                MainForm.tbcMain.SelectedTab.Text = filename & "  "
                MainForm.Text = "MelmeNix - " & filename
                If IsClosing = True Then
                    CloseDocument()
                End If
            Catch ex As Exception
                MessageBox.Show("Can't save this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                IsClosing = False
            End Try
        Else
            ' Cancelling the save dialog keeps the tab open, like Cancel in the close prompt.
            If IsClosing = True Then CancelClose = True
            IsClosing = False
        End If
    End Sub

    Public Sub Print(ByVal ActionType As Short)
        pdcMain.DocumentName = MainForm.tbcMain.SelectedTab.Text.Trim

        ' 0 prints, 1 previews and 2 opens page setup. Any other value does nothing. The page
        ' setup is kept in pdcMain, so later prints and previews use it.
        Try
            Select Case ActionType
                Case 0
                    ' Mono's preview leaves its own controller on the document, so the printer's
                    ' is set each time.
                    pdcMain.PrintController = New StandardPrintController()
                    ' Told Landscape, Mono's printing turns every page after the first: a
                    ' landscape page goes to the printer as paper in its turned size.
                    Dim Page As PageSettings = pdcMain.DefaultPageSettings, Paper As PaperSize = Page.PaperSize
                    If Page.Landscape Then
                        Page.Landscape = False
                        Page.PaperSize = New PaperSize(Paper.PaperName, Paper.Height, Paper.Width)
                        Try
                            pdcMain.Print()
                        Finally
                            Page.Landscape = True
                            Page.PaperSize = Paper
                        End Try
                    Else
                        pdcMain.Print()
                    End If
                Case 1
                    Dim preview As New PrintPreviewDialog()
                    preview.Document = pdcMain
                    preview.ShowDialog()
                Case 2
                    Dim setup As New PageSetupDialog()
                    setup.Document = pdcMain
                    setup.ShowDialog()
            End Select
        Catch ex As Exception
            MessageBox.Show("Can't print this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub pdcMain_BeginPrint(sender As Object, e As PrintEventArgs) Handles pdcMain.BeginPrint
        PrintLines = ScintillaText.Lines
        PrintedLines = 0
    End Sub

    Private Sub pdcMain_PrintPage(sender As Object, e As PrintPageEventArgs) Handles pdcMain.PrintPage
        ' Each page takes as many of the remaining lines as fit between the margins, at least
        ' one, in the editor's font. A line wider than the margins wraps: the words that fit
        ' print on one row and the rest stays for the next.
        ' Mono places text right on a printer page only in points (72 to every 100 of the
        ' margins' hundredths of an inch), and on a preview page only in the default unit.
        Dim UnitScale As Single = 1
        If Not pdcMain.PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            UnitScale = 0.72F
        End If
        Dim LineHeight As Single = ScintillaText.Font.GetHeight(e.Graphics)
        Dim y As Single = e.MarginBounds.Top * UnitScale

        Do While PrintedLines < PrintLines.Length
            Dim Line As String = PrintLines(PrintedLines)
            Dim Fitted, Rows As Integer
            e.Graphics.MeasureString(Line, ScintillaText.Font, New SizeF(e.MarginBounds.Width * UnitScale, LineHeight), StringFormat.GenericDefault, Fitted, Rows)
            If Line <> "" Then Fitted = Math.Max(1, Fitted)
            e.Graphics.DrawString(Line.Substring(0, Fitted), ScintillaText.Font, Brushes.Black, e.MarginBounds.Left * UnitScale, y)
            If Fitted < Line.Length Then
                PrintLines(PrintedLines) = Line.Substring(Fitted)
            Else
                PrintedLines += 1
            End If
            y += LineHeight
            If y + LineHeight > e.MarginBounds.Bottom * UnitScale Then Exit Do
        Loop
        e.HasMorePages = PrintedLines < PrintLines.Length
    End Sub

    Public Sub AppendText()
        Dim MyFile As New OpenFileDialog()
        MyFile.Filter = cde_FileTypeFilter

        If MyFile.ShowDialog = DialogResult.OK Then
            Try
                ' The file's text goes at the end of the document; the tab keeps its own path.
                ScintillaText.AppendText(IO.File.ReadAllText(MyFile.FileName))
            Catch ex As Exception
                MessageBox.Show("Can't open this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Takes the unmodified snapshot. It must run after a load or save so that BeginText matches
    ''' what is on disk. ImageIndex 0 is the clean tab icon and 1 the modified one.
    ''' </summary>
    Private Sub UpdateMonitor()
        BeginText = ScintillaText.Text
        IsModified = False
        MainForm.tbcMain.SelectedTab.ImageIndex = 0
    End Sub

    Private Sub ChangeMonitor()
        ' Editing back to the saved text clears the modified mark.
        If ScintillaText.Text = BeginText Then
            IsModified = False
            MainForm.tbcMain.SelectedTab.ImageIndex = 0
        Else
            IsModified = True
            MainForm.tbcMain.SelectedTab.ImageIndex = 1
        End If
    End Sub

    Private Sub ScintillaText_TextChanged(sender As Object, e As EventArgs) Handles ScintillaText.TextChanged
        ChangeMonitor()
    End Sub

    Private Sub btnSyntaxManager_Click(sender As System.Object, e As System.EventArgs) Handles btnSyntaxManager.Click
        SyntaxManager.ShowDialog()
    End Sub

    Private Sub btnShowHideStatusBar_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles btnShowHideStatusBar.CheckStateChanged

        ' Runs for a click and for a check set in code, as MenuChange does. The choice is saved to
        ' settings, applied to the status strip and mirrored onto the main form's menu item.
        My.Settings.ShowStatusBar = btnShowHideStatusBar.Checked
        tstStatus.Visible = btnShowHideStatusBar.Checked
        MainForm.ShowStatusBarToolStripMenuItem.Checked = btnShowHideStatusBar.Checked
    End Sub

    Private Sub btnMenuBar_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles btnMenuBar.CheckStateChanged

        ' Autohide is read when the pointer enters the editor, so the toolbar stays put until the
        ' next entry.
        My.Settings.AutoHideTop = btnMenuBar.Checked
        Autohide = btnMenuBar.Checked
        MainForm.AutoHideMenuBarToolStripMenuItem.Checked = btnMenuBar.Checked
    End Sub

    Private Sub ScintillaText_MouseLeave(sender As Object, e As System.EventArgs) Handles ScintillaText.MouseLeave

        ' The toolbar always comes back when the pointer leaves the editor.
        tstMain.Visible = True
    End Sub

    Private Sub ScintillaText_MouseEnter(sender As Object, e As System.EventArgs) Handles ScintillaText.MouseEnter

        ' On entry, the toolbar is hidden only while Autohide is set.
        tstMain.Visible = Not Autohide
    End Sub
End Class
