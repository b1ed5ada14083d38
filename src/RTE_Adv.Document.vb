' Runs the document side of a tabbed rich text editor built on a TX Text Control, where each
' RTE_Adv sits docked in its own tab page of MainForm.tbcMain and the selected tab's Tag holds its
' file path. Loading, appending and saving choose HTML, RTF or plain text by looking for an
' extension inside the path. After each load or save, UpdateMonitor takes a snapshot of the plain
' text and of the RTF, and ChangeMonitor compares the document against it to set IsModified and
' the tab icon. CloseDocument, SaveChanges and SaveAs share IsClosing: a save that succeeds during
' a close calls CloseDocument again to remove the tab, while a failed or cancelled save clears the
' flag and keeps the tab.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports TXTextControl
Imports KRBTabControl
Partial Public Class RTE_Adv

    Inherits UserControl

    ''' <summary>
    ''' Creates a new editor, docks it to fill a new tab page, then adds and selects that page. The
    ''' title comes from the tab count after the add, so with two tabs already open the new one
    ''' reads unnamed 3; CloseDocument trims the trailing spaces when it shows the name.
    ''' </summary>
    Public Sub AddControl(Optional Autoload As Boolean = False)

        Dim newcontrol As RTE_Adv
        newcontrol = New RTE_Adv
        Dim newpage As TabPageEx
        newpage = New TabPageEx()

        newcontrol.Dock = DockStyle.Fill
        newpage.Controls.Add(newcontrol)
        MainForm.tbcMain.TabPages.Add(newpage)
        MainForm.tbcMain.SelectTab(newpage)
        ' The empty document is the first snapshot, so a new tab starts unmodified.
        newcontrol.UpdateMonitor()
        MainForm.tbcMain.SelectedTab.Text = "unnamed " & MainForm.tbcMain.TabCount.ToString() & "  "
        MainForm.Text = "MelmeNix - " & "unnamed " & MainForm.tbcMain.TabCount.ToString()
        Common.numcheck()
        ' KeyMon runs on this editor, not on newcontrol, which refreshes its own lock labels from
        ' its Load handler.
        KeyMon()

        ' Image index 0 is the unmodified icon, and ChangeMonitor switches to 1 while the document
        ' differs from its snapshot.
        MainForm.tbcMain.SelectedTab.ImageIndex = 0
        Console.WriteLine("RTE_ADV version " & My.Application.Info.Version.ToString & " loaded.")
    End Sub

    ''' <summary>
    ''' Closes the selected tab, first asking to save if the document differs from its snapshot in
    ''' text, formats or images. IsClosing is set first so that a save from the Yes answer returns
    ''' here and removes the tab once the snapshot matches; Cancel sets CancelClose for the caller
    ''' and keeps the tab.
    ''' </summary>
    Public Sub CloseDocument()
        IsClosing = True
        ' Formats and images change with no key pressed, so the modified mark is read again.
        ChangeMonitor(True)

        If IsModified = True Then
            Dim result As DialogResult = CMsgBox.Show("Save changes to " & MainForm.tbcMain.SelectedTab.Text.Trim & "?" _
                                                                 & Environment.NewLine & "You will lose any changes if you don't save.",
                                                                 "MelmeNix", "Yes", MessageBoxButtons.YesNoCancel,
                                                                 MessageBoxIcon.Information, "No", "Cancel")
            If result = DialogResult.Yes Then
                ' On success SaveChanges or SaveAs refreshes the snapshot and calls CloseDocument
                ' again, which now finds the document unmodified and disposes the tab. A cancelled
                ' or failed save clears IsClosing instead, so the tab stays.
                SaveChanges()
            ElseIf result = DialogResult.No Then
                IsClosing = False
                MainForm.tbcMain.SelectedTab.Dispose()
            ElseIf result = DialogResult.Cancel Then
                IsClosing = False
                CancelClose = True
                Exit Sub
            End If
        ElseIf IsClosing = True Then
            ' IsClosing was set at the top and only the branches above clear it, so an unmodified
            ' document always reaches this disposal.
            MainForm.tbcMain.SelectedTab.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Loads the file at a given path into this editor, as the Load handler does when AutoLoad is
    ''' set. The stream is opened before the Try, and OpenOrCreate creates an empty file when the
    ''' path does not exist, which then loads as an empty document.
    ''' </summary>
    Public Sub AutoOpen(ByVal Filename As String)

        Dim filex As New IO.FileStream(Filename, IO.FileMode.OpenOrCreate)
        Dim FilenameTitle As String
        FilenameTitle = IO.Path.GetFileName(Filename)

        Try
            ' The format comes from a case-sensitive substring test on the whole path: .ertf and
            ' .html load as HTML, .rtf and .dild load as RTF, and anything else, including a name
            ' ending in .RTF, loads as plain text.
            If Filename.Contains(".ertf") Or Filename.Contains(".html") Then
                txcMain.Load(filex,
                StreamType.HTMLFormat)
            Else
                If Filename.Contains(".rtf") Or Filename.Contains(".dild") Then
                    txcMain.Load(filex, StreamType.RichTextFormat)
                Else
                    txcMain.Load(filex, StreamType.PlainText)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Can't open this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The tab is not bound to a file it could not read, so a later save cannot empty it.
            filex.Close()
            Exit Sub
        End Try


        ' The loaded document becomes the snapshot before the tab is bound to the path in Tag,
        ' which SaveChanges later writes back to.
        UpdateMonitor()

        MainForm.tbcMain.SelectedTab.Tag = Filename
        MainForm.tbcMain.SelectedTab.Text = FilenameTitle & "  "
        MainForm.Text = "MelmeNix - " + FilenameTitle
        filex.Flush()
        filex.Close()
        filex.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the font combo with the family name of each font installed on the system, in the order
    ''' the collection returns them.
    ''' </summary>
    Private Sub BindCombo()

        Dim col As New Drawing.Text.InstalledFontCollection()
        For Each font As Drawing.FontFamily In col.Families
            cmbFonts.Items.Add(font.Name)
        Next
    End Sub

    ''' <summary>
    ''' Lets the user pick a file and load it into this editor. With NewTab False the current
    ''' document is checked first and may be saved. With NewTab True the editor is a freshly added
    ''' empty tab, so there is no prompt, and cancelling the dialog removes that tab again.
    ''' </summary>
    Public Sub OpenFile(Optional NewTab As Boolean = False)
        Dim opendox As New OpenFileDialog()
        opendox.DefaultExt = "ertf"
        opendox.Filter = rte_FileTypeFilter

        ' The format comparison catches changes that the per-key text comparison misses, before
        ' the document is replaced.
        If NewTab = False Then ChangeMonitor(True)
        If NewTab = False And IsModified = True Then
            Dim saveResult As DialogResult = SaveChangesBox()
            If saveResult = DialogResult.Yes Then
                SaveChanges()
                ' A Save As cancelled or a save that failed keeps the changes, and opens nothing.
                If IsModified = True Then Exit Sub
            ElseIf saveResult = DialogResult.No Then
                ' Discarding clears the mark, so the load below replaces the document without
                ' asking again.
                IsModified = False
            Else
                Exit Sub
            End If
        End If


        If opendox.ShowDialog = DialogResult.OK Then

            Dim filex As New IO.FileStream(opendox.FileName, IO.FileMode.OpenOrCreate)

            Try

                ' Uses the same extension rule as AutoOpen.
                If opendox.FileName.Contains(".ertf") Or opendox.FileName.Contains(".html") Then
                    txcMain.Load(filex, StreamType.HTMLFormat)
                Else
                    If opendox.FileName.Contains(".rtf") Or opendox.FileName.Contains(".dild") Then
                        txcMain.Load(filex, StreamType.RichTextFormat)
                    Else
                        txcMain.Load(filex, StreamType.PlainText)
                    End If
                End If
                ' The snapshot is taken inside the Try, so only a completed load resets it and the
                ' modified mark.
                UpdateMonitor()

            Catch ex As Exception
                MessageBox.Show("Can't open this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' The tab is not bound to a file it could not read, so a later save cannot empty it.
                filex.Close()
                Exit Sub
            End Try

            MainForm.tbcMain.SelectedTab.Tag = opendox.FileName
            ' SafeFileName is the name without its folder, while Tag keeps the full path for
            ' saving.
            MainForm.tbcMain.SelectedTab.Text = opendox.SafeFileName & "    "
            MainForm.Text = "MelmeNix - " + opendox.SafeFileName
            filex.Flush()
            filex.Close()
            filex.Dispose()

        ElseIf NewTab = True Then
            ' The dialog was cancelled for a new tab, so the empty tab created for it is disposed.
            ' With more than one tab left, the tab at index is then selected.
            MainForm.tbcMain.SelectedTab.Dispose()

            If MainForm.tbcMain.TabCount > 1 Then
                MainForm.tbcMain.SelectedTab = MainForm.tbcMain.TabPages(index)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the document back to the path in the selected tab's Tag, or hands over to SaveAs when
    ''' the tab has no path yet.
    ''' </summary>
    Public Sub SaveChanges()

        If MainForm.tbcMain.SelectedTab.Tag = Nothing Then
            SaveAs()
            Exit Sub
        End If

        ' FileMode.Create truncates an existing file before the document is written. A file that
        ' can't be written lands in the Catch.
        Dim filex As IO.FileStream = Nothing

        Try
            filex = New IO.FileStream(CStr(MainForm.tbcMain.SelectedTab.Tag), IO.FileMode.Create)

            ' Uses the same extension rule as loading, so a file is written back in the format it
            ' was read in.
            If MainForm.tbcMain.SelectedTab.Tag.Contains(".ertf") Or MainForm.tbcMain.SelectedTab.Tag.Contains(".html") Then
                txcMain.Save(filex, StreamType.HTMLFormat)
            Else
                If MainForm.tbcMain.SelectedTab.Tag.Contains(".rtf") Or MainForm.tbcMain.SelectedTab.Tag.Contains(".dild") Then

                    ' RTF output embeds the images in the document with the given export filter
                    ' and compression values, while HTML and plain text are saved with default
                    ' settings.
                    Dim settings As New SaveSettings
                    settings.ImageSaveMode = ImageSaveMode.EmbeddedFiles
                    settings.ImageExportFilterIndex = 2
                    settings.ImageCompressionQuality = 1
                    txcMain.Save(filex, StreamType.RichTextFormat, settings)
                Else
                    txcMain.Save(filex, StreamType.PlainText)
                End If
            End If
            ' The snapshot is refreshed before any close, so the CloseDocument call below sees an
            ' unmodified document and removes the tab.
            UpdateMonitor()
            filex.Flush()
            filex.Close()
            filex.Dispose()
            If IsClosing = True Then
                CloseDocument()
            End If

        Catch ex As Exception
            MessageBox.Show("Can't save this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The tab stays, so a later save does not close it.
            IsClosing = False
            ' filex stays Nothing when the stream could not be created, for example for a
            ' read-only or locked path, so there is nothing to close.
            If filex IsNot Nothing Then
                filex.Flush()
                filex.Close()
                filex.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Asks for a new path and writes the document there in the format its extension selects. It
    ''' then binds the tab to that path, so later saves go straight through SaveChanges, and gives
    ''' DocName and the window title the bare file name.
    ''' </summary>
    Public Sub SaveAs()
        Dim savebox As New SaveFileDialog()
        savebox.DefaultExt = "ertf"
        savebox.Filter = rte_FileTypeFilter
        If savebox.ShowDialog = DialogResult.OK Then
            Dim filename As String
            Dim filex As IO.FileStream = Nothing

            Try
                filex = New IO.FileStream(savebox.FileName, IO.FileMode.Create)

                If savebox.FileName.Contains(".ertf") Or savebox.FileName.Contains(".html") Then
                    txcMain.Save(filex, StreamType.HTMLFormat)
                Else
                    If savebox.FileName.Contains(".rtf") Or savebox.FileName.Contains(".dild") Then
                        Dim settings As New SaveSettings
                        settings.ImageSaveMode = ImageSaveMode.EmbeddedFiles
                        settings.ImageExportFilterIndex = 2
                        settings.ImageCompressionQuality = 1
                        txcMain.Save(filex, StreamType.RichTextFormat, settings)
                    Else

                        txcMain.Save(filex, StreamType.PlainText)
                    End If
                End If
                MainForm.tbcMain.SelectedTab.ImageIndex = 0
                UpdateMonitor()
                filename = IO.Path.GetFileName(savebox.FileName)
                MainForm.tbcMain.SelectedTab.Tag = savebox.FileName
                MainForm.tbcMain.SelectedTab.Text = filename & "  "
                MainForm.Text = "MelmeNix - " & filename
                DocName = filename
                filex.Flush()
                filex.Close()
                filex.Dispose()
                If IsClosing = True Then
                    CloseDocument()
                End If
            Catch ex As Exception
                MessageBox.Show("Can't save this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                IsClosing = False
                If filex IsNot Nothing Then
                    filex.Flush()
                    filex.Close()
                    filex.Dispose()
                End If
            End Try
        Else
            ' A cancelled dialog also cancels a pending close, so CloseDocument returns and leaves
            ' the tab open.
            IsClosing = False
        End If
    End Sub

    ''' <summary>
    ''' Gives each image in the document the same embedding, filter and quality values that RTF
    ''' saves pass through SaveSettings.
    ''' </summary>
    Private Sub SaveImages()

        For Each currentImage As TXTextControl.Image In txcMain.Images
            currentImage.ExportFilterIndex = 2
            currentImage.SaveMode = ImageSaveMode.EmbeddedFiles
            currentImage.ExportCompressionQuality = 1
        Next
    End Sub

    ''' <summary>
    ''' ActionType 0 prints, 1 opens the print preview and 2 opens page setup for this editor; any
    ''' other value does nothing. The tab text, trailing spaces included, names the print job.
    ''' </summary>
    Public Sub Print(ByVal ActionType As Short)
        Dim PrintName As String
        PrintName = MainForm.tbcMain.SelectedTab.Text

        Select Case ActionType
            Case 0
                txcMain.Print(PrintName)
            Case 1
                txcMain.PrintPreview(PrintName)
            Case 2
                RTE_PageSetup.pageSetup_Click(txcMain)
        End Select


    End Sub

    ''' <summary>
    ''' Loads a file into the current selection instead of replacing the whole document, using the
    ''' same extension rule as loading.
    ''' </summary>
    Public Sub AppendText()
        Dim MyFile As New OpenFileDialog()
        MyFile.DefaultExt = "ertf"
        MyFile.Filter = rte_FileTypeFilter

        If MyFile.ShowDialog = DialogResult.OK Then
            Dim filex As New IO.FileStream(MyFile.FileName, IO.FileMode.OpenOrCreate)
            ' A file that can't be read is said so, and closed again as any other.
            Try
                If MyFile.FileName.Contains(".ertf") Or MyFile.FileName.Contains(".html") Then
                    txcMain.Selection.Load(filex, StreamType.HTMLFormat)
                Else
                    If MyFile.FileName.Contains(".rtf") Or MyFile.FileName.Contains(".dild") Then
                        txcMain.Selection.Load(filex, StreamType.RichTextFormat)
                    Else

                        txcMain.Selection.Load(filex, StreamType.PlainText)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Can't open this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
            ' The stream is closed whether or not the load succeeded.
            filex.Close()
            ' The appended text is a change to the document.
            ChangeMonitor()
        End If

    End Sub
    ''' <summary>
    ''' Records the current document as the saved state, with the plain text in BeginText and the
    ''' RTF in BeginDocument, then clears the modified mark and shows the unmodified icon. Each
    ''' successful load and save calls it, so both kinds of comparison start from the same point.
    ''' </summary>
    Public Sub UpdateMonitor()
        countwords()
        BeginText = txcMain.Text
        ' The formats and images too, which ChangeMonitor compares before a close or an open.
        txcMain.Save(BeginDocument, StringStreamType.RichTextFormat)
        IsModified = False
        MainForm.tbcMain.SelectedTab.ImageIndex = 0

    End Sub
    ''' <summary>
    ''' Each key compares only the plain text with the snapshot. With Formats set, as before a close
    ''' or an open, the formats and images are compared too, so a change of format alone sets the
    ''' modified mark; writing the document out takes too long to do for every key.
    ''' </summary>
    Public Sub ChangeMonitor(Optional Formats As Boolean = False)
        ' SetButtons and the word count are refreshed on each call, even when the mark does not
        ' change.
        SetButtons()
        countwords()
        ' Editing back to the saved document clears the modified mark.
        Dim CurrentText As String = txcMain.Text, SavedText As String = BeginText
        If Formats Then
            ' Save writes the RTF into CurrentText by reference, so with Formats the comparison
            ' below sees the whole document. For example, making one word bold leaves the plain
            ' text equal but changes the RTF, which sets the mark.
            txcMain.Save(CurrentText, StringStreamType.RichTextFormat)
            SavedText = BeginDocument
        End If
        If CurrentText = SavedText Then
            IsModified = False
            MainForm.tbcMain.SelectedTab.ImageIndex = 0
        Else
            IsModified = True
            MainForm.tbcMain.SelectedTab.ImageIndex = 1
        End If

    End Sub

    Private Sub RTE_Adv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        KeyMon()
    End Sub

    ''' <summary>
    ''' On load, fills the font list, shows the lock states, squares the toolbar corners and applies
    ''' the saved status bar and menu settings. A control created with AutoLoad opens FiledName at
    ''' once, and Starttup is cleared only after that file is in.
    ''' </summary>
    Private Sub RTE_Adv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BindCombo()

        Console.WriteLine("RTE_ADV editor version " & My.Application.Info.Version.ToString & " successfully created!")
        KeyMon()
        DirectCast(tstMain.Renderer, ToolStripProfessionalRenderer).RoundedEdges = False
        DirectCast(tstStatus.Renderer, ToolStripProfessionalRenderer).RoundedEdges = False
        btnShowHideStatusBar.Checked = My.Settings.ShowStatusBar
        btnMenuBar.Checked = My.Settings.AutoHideTop
        tstStatus.Visible = My.Settings.ShowStatusBar
        If AutoLoad = True Then AutoOpen(FiledName)

        Starttup = False

    End Sub

    Private Sub FormattingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        txcMain.ImageAttributesDialog()
    End Sub

    Private Sub TableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A menu click raises no key event, so the change is checked here.
        txcMain.Tables.Add()
        ChangeMonitor()
    End Sub

    Private Sub PlaintextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlaintextToolStripMenuItem.Click, PlainTextToolButton.Click
        ' Pastes the clipboard as plain text, and the check follows at once because no key event
        ' comes after a button or menu click.
        txcMain.Paste(ClipboardFormat.PlainText)
        ChangeMonitor()
    End Sub

    Private Sub KeepFormattingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KeepFormattingToolStripMenuItem.Click, KeepFormattingToolButton.Click
        txcMain.Paste(ClipboardFormat.RichText)
        ChangeMonitor()
    End Sub

    ''' <summary>
    ''' The image item shows only while an image is selected, and the table items only while the
    ''' input position is in a table.
    ''' </summary>
    Private Sub cmsMain_Opening(sender As Object, e As CancelEventArgs) Handles cmsMain.Opening
        FormatImageToolStripMenuItem.Visible = Not (Me.txcMain.Images.GetItem Is Nothing)
        FormatTableToolStripMenuItem.Visible = Not (Me.txcMain.Tables.GetItem Is Nothing)
        TableToolStripMenuItem.Visible = Not (Me.txcMain.Tables.GetItem Is Nothing)
        RemoveFromTableToolStripMenuItem.Visible = Not (Me.txcMain.Tables.GetItem Is Nothing)
    End Sub

    Private Sub TableOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txcMain.TableFormatDialog()
    End Sub


    Private Sub Find_stripbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Find_stripbutton.Click
        txcMain.Find()
    End Sub

    Private Sub Replace_stripbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Replace_stripbutton.Click
        txcMain.Replace()
    End Sub

    Private Sub New_stripbutton_Click(sender As Object, e As EventArgs) Handles New_stripbutton.Click
        NewDocument(1)
    End Sub
    Private Sub ZoomIn_stripbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' If setting the factor throws, the exception is dropped and the zoom stays where it
            ' was.
            txcMain.ZoomFactor = txcMain.ZoomFactor + 10
        Catch ex As Exception
            Return
        End Try

    End Sub

    Private Sub ZoomOut_stripbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            txcMain.ZoomFactor = txcMain.ZoomFactor - 10
        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub btnResetZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetZoom.Click
        txcMain.ZoomFactor = 100
    End Sub

    Private Sub btnTableAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        txcMain.Tables.Add()
    End Sub

    Private Sub txcMain_PageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txcMain.PageChanged
        ' Pages is the total page count, refreshed when the layout reports a page change.
        Me.lblPageTotal.Text = CStr(txcMain.Pages)
    End Sub

    ''' <summary>
    ''' Takes the line at the left edge halfway down the control and returns its page number. The
    ''' height is halved as a Double and CType rounds halves to even, so a height of 601 gives 300.5
    ''' and y = 300, while 603 gives y = 302.
    ''' </summary>
    Private Function GetPageAtScrollPosition() As Integer
        Dim oLine As System.Drawing.Point
        oLine = New System.Drawing.Point(0, CType(txcMain.Height / 2, Integer))
        Return txcMain.Lines.GetItem(oLine).Page
    End Function

    Private Sub txcMain_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles txcMain.VScroll
        Dim page As Integer = GetPageAtScrollPosition()
        Me.lblPageCurrent.Text = page
    End Sub

    ''' <summary>
    ''' Shows the character count and a word count in the status bar. Each run of spaces inside the
    ''' trimmed text adds one, and non-empty text adds one more, so "  a  b c " trims to "a  b c",
    ''' finds two runs and shows 3. Only the space character separates words, so tabs and line
    ''' breaks do not start a new word.
    ''' </summary>
    Private Sub countwords()
        lblLength.Text = txcMain.Text.Length
        Dim Words As String = txcMain.Text.Length
        ' Any exception leaves the previous word count on the label.
        Try
            Words = txcMain.Text
            Words = LTrim(Words)
            ' LTrim and RTrim remove only space characters.
            Words = RTrim(Words)
            Dim i As Integer
            Dim length As Integer = Words.Length
            i = 0
            Dim Count As Integer = 0
            While i < length
                If Words.Chars(i) = " " Then
                    Count += 1
                    i += 1
                    ' Skips the rest of the run so that several spaces count once. Trimming means
                    ' a non-space always follows, so the index stays in range.
                    While Words.Chars(i) = " "
                        i += 1
                    End While
                Else
                    i += 1

                End If

            End While
            If Words.Length >= 1 Then
                Count += 1
            Else
                ' Empty or all-space text trims to empty and shows 0.
                Count = 0
            End If

            lblWords.Text = Count

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clears the selected text, then removes the selected image if there is one.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        txcMain.Selection.Text = ""
        If Not txcMain.Images.GetItem Is Nothing Then
            txcMain.Images.Remove(txcMain.Images.GetItem)
        End If
        ChangeMonitor()
    End Sub

    Private Sub txcMain_Zoomed(ByVal sender As Object, ByVal e As EventArgs) Handles txcMain.Zoomed
        lblZoomLevel.Text = txcMain.ZoomFactor
    End Sub


    Private Sub btnZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomIn.Click
        Try
            txcMain.ZoomFactor = txcMain.ZoomFactor + 10
        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub btnZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomOut.Click
        Try
            txcMain.ZoomFactor = txcMain.ZoomFactor - 10
        Catch ex As Exception
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Handles both KeyDown and KeyUp, so the mark and the lock labels are refreshed when a key is
    ''' pressed and again when it is released.
    ''' </summary>
    Private Sub txcMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txcMain.KeyUp, txcMain.KeyDown
        ChangeMonitor()
        KeyMon()

    End Sub

    ''' <summary>
    ''' Shows each lock label as text while its lock is on and as its image while it is off.
    ''' </summary>
    Private Sub KeyMon()
        If Control.IsKeyLocked(Keys.NumLock) Then
            lblNumlock.DisplayStyle = ToolStripItemDisplayStyle.Text
        Else
            lblNumlock.DisplayStyle = ToolStripItemDisplayStyle.Image

        End If

        If Control.IsKeyLocked(Keys.CapsLock) Then
            lblCapsLock.DisplayStyle = ToolStripItemDisplayStyle.Text
        Else
            lblCapsLock.DisplayStyle = ToolStripItemDisplayStyle.Image

        End If

        ' The Insert toggle state decides the control's insertion mode as well as the label. Mono
        ' reads only the Caps, Num and Scroll locks and throws for Insert, so there it stays INS.
        Dim Overwrite As Boolean
        Try
            Overwrite = Control.IsKeyLocked(Keys.Insert)
        Catch ex As NotSupportedException
        End Try
        If Overwrite Then
            lblInsert.Text = "OVR"
            txcMain.InsertionMode = InsertionMode.Overwrite
        Else
            lblInsert.Text = "INS"
            txcMain.InsertionMode = InsertionMode.Insert
        End If

    End Sub

    Private Sub ChangeImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim OpenImageBox As New OpenFileDialog()
        OpenImageBox.Filter = "Image files (*.jpg; *.jpeg; *.bmp; *.png; *.tga)|*.jpg; *.jpeg; *.bmp; *.png; *.tga"
        If OpenImageBox.ShowDialog = DialogResult.OK Then
            ' Points the selected image at the chosen file, which swaps its picture in place.
            txcMain.Images.GetItem.FileName = OpenImageBox.FileName
        End If
    End Sub

    Private Sub WholeTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txcMain.Tables.Remove()
    End Sub

    Private Sub RowsUpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Adds one row before the row at the input position; the After call below adds it after
        ' that row instead.
        txcMain.Tables.GetItem().Rows.Add(TableAddPosition.Before, 1)
    End Sub

    Private Sub RowsDownToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txcMain.Tables.GetItem().Rows.Add(TableAddPosition.After, 1)
    End Sub

    Private Sub ColumsLeftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Adds a column before the current one; the After call below adds it after.
        txcMain.Tables.GetItem().Columns.Add(TableAddPosition.Before)
    End Sub

    Private Sub ColumsRightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txcMain.Tables.GetItem().Columns.Add(TableAddPosition.After)
    End Sub

    Private Sub WholeRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txcMain.Tables.GetItem().Rows.Remove()
    End Sub

    Private Sub SelectedCellsShiftToLeftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txcMain.Tables.GetItem().Cells.Remove()
    End Sub

    Private Sub WholeColumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txcMain.Tables.GetItem().Columns.Remove()
    End Sub

    Private Sub Print_stripbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_stripbutton.Click
        Print(0)
    End Sub

    Private Sub CutToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripButton.Click, CutToolStripMenuItem.Click
        txcMain.Cut()
        ' Only the toolbar state is refreshed here, and the modified mark follows on the next key
        ' event or ChangeMonitor call.
        SetButtons()
    End Sub

    Private Sub CopyToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripButton.Click, CopyToolStripMenuItem.Click
        txcMain.Copy()
        SetButtons()
    End Sub

    Private Sub Undo_stripbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Undo_stripbutton.Click, UndoToolStripMenuItem.Click
        txcMain.Undo()
        SetButtons()
    End Sub

    Private Sub Redo_stripbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Redo_stripbutton.Click, RedoToolStripMenuItem.Click
        txcMain.Redo()
        SetButtons()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        txcMain.SelectAll()
    End Sub

    Private Sub UPPERCASEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UPPERCASEToolStripMenuItem.Click
        ' Assigning the upper-cased copy to Selection.Text replaces the selected range.
        txcMain.Selection.Text = txcMain.Selection.Text.ToUpper()
    End Sub

    Private Sub LowercaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LowercaseToolStripMenuItem.Click
        txcMain.Selection.Text = txcMain.Selection.Text.ToLower()
    End Sub

    Private Sub NewPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewPageToolStripMenuItem.Click
        Dim g As Graphics = Me.txcMain.CreateGraphics()
        ' Twips per pixel are 1440 twips to the inch divided by the horizontal DPI, so 96 DPI
        ' gives 15 and 120 DPI gives 12. The scroll below subtracts the top page margin scaled by
        ' this factor from the input position's height.
        Dim toTwip As Integer = CInt(1440F / g.DpiX)
        g.Dispose()

        ' insert page break
        txcMain.Selection.Text = vbFormFeed

        ' scroll to inserted page break
        txcMain.ScrollLocation = New Point(txcMain.ScrollLocation.X,
            CType(txcMain.InputPosition.Location.Y -
            txcMain.Selection.SectionFormat.PageMargins.Top * toTwip, Integer))
    End Sub

    ''' <summary>
    ''' Inserts the chosen picture with its file embedded in the document, passing -1 as the text
    ''' position to Images.Add.
    ''' </summary>
    Private Sub ImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageToolStripMenuItem.Click
        Dim ofd As New OpenFileDialog()
        ofd.Filter = "Image files (*.jpg; *.jpeg; *.bmp; *.gif; *.png; *.tga)" &
            "|*.jpg; *.jpeg; *.bmp; *.gif;  *.png; *.tga"
        If ofd.ShowDialog = DialogResult.OK Then
            ' create new image object
            Dim img As TXTextControl.Image = New TXTextControl.Image()
            img.SaveMode = ImageSaveMode.EmbeddedFiles
            ' set image filename
            img.FileName = ofd.FileName
            ' add to images collection
            txcMain.Images.Add(img, -1)
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the Table drop-down each time it opens. Properties, delete and select need a table
    ''' at the input position, the split and merge items follow what that table allows, and the
    ''' gridlines check mirrors the control's setting.
    ''' </summary>
    Private Sub mnuTable_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTable.DropDownOpening

        Dim oTable As Table = txcMain.Tables.GetItem()

        ' property
        mnuTable_Properties.Enabled = Not (
            oTable Is Nothing)

        ' gridlines
        mnuTable_GridLines.Checked = txcMain.Tables.GridLines

        If Not oTable Is Nothing Then
            mnuTable_Delete.Enabled = True
            ' split table
            mnuTable_Split.Enabled = oTable.CanSplit
            ' merge cells
            mnuTable_Merge_Cells.Enabled = oTable.CanMergeCells
            ' split cells
            mnuTable_Split_Cells.Enabled = oTable.CanSplitCells
            ' select
            mnuTable_Select.Enabled = True
        Else
            mnuTable_Split.Enabled = False
            mnuTable_Delete.Enabled = False
            mnuTable_Merge_Cells.Enabled = False
            mnuTable_Split_Cells.Enabled = False
            mnuTable_Select.Enabled = False
        End If
    End Sub
End Class
