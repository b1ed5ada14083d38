''' <summary>
''' The code editor's tab, made through File > New Document > Code Editor at start (UI.Fresh(0)) and
''' driven from the main window's menus and the tab's toolbar. Each test has its own temp folder.
''' </summary>
Public Class CodeEditorTests
    Implements IDisposable

    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "melmenix-code-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Dir, True)
    End Sub

    Private Function Write(Name As String, Text As String) As String
        Dim p As String = Path.Combine(Dir, Name)
        File.WriteAllText(p, Text)
        Return p
    End Function

    Private Shared Function Tab() As TabPage
        Return UI.Main.tbcMain.SelectedTab
    End Function

    Private Shared Function Code() As CodeEditor
        Return DirectCast(Tab().Controls(0), CodeEditor)
    End Function

    ' File > New Document > Code Editor / Rich Text adds an "unnamed N" tab of that editor.
    <Fact>
    Public Sub NewDocumentAddsUnnamedTab()
        UI.Fresh(0)
        UI.Run(Sub()
                   UI.Main.CodeEditorToolStripMenuItem.PerformClick()
                   Assert.Equal("unnamed 2", Tab().Text.Trim)
                   Assert.IsType(Of CodeEditor)(Tab().Controls(0))
                   UI.Main.RichTextToolStripMenuItem.PerformClick()
                   Assert.Equal("unnamed 3", Tab().Text.Trim)
                   Assert.IsType(Of RTE_Adv)(Tab().Controls(0))
                   Assert.Equal(3, UI.Main.tbcMain.TabCount)
               End Sub)
    End Sub

    ' Open in new tab, and Open in current tab asking to save the modified tab first.
    <Fact>
    Public Sub OpensInNewAndCurrentTab()
        Dim a As String = Write("a.txt", "first"), b As String = Write("b.txt", "second")
        UI.Fresh(0)
        UI.Run(Sub()
                   UI.PickFile(a)
                   UI.Main.OpenInNewTabToolStripMenuItem.PerformClick()
                   Assert.Equal(2, UI.Main.tbcMain.TabCount)
                   Assert.Equal("a.txt", Tab().Text.Trim)
                   Assert.Equal("first", Code().ScintillaText.Text)
                   Code().ScintillaText.AppendText(" edited")
                   ' No, then a cancelled open dialog, leaves the changes unsaved: Close All still asks.
                   UI.Press("No")
                   UI.Press("Cancel")
                   UI.Main.OpenInCurrentTabToolStripMenuItem.PerformClick()
                   UI.Press("Cancel")
                   UI.Main.CloseAllDocumentsToolStripMenuItem.PerformClick()
                   Assert.Equal(2, UI.Main.tbcMain.TabCount)
                   ' Cancel in the save prompt opens nothing.
                   UI.Press("Cancel")
                   UI.Main.OpenInCurrentTabToolStripMenuItem.PerformClick()
                   Assert.Equal("first edited", Code().ScintillaText.Text)
                   UI.Press("Yes")
                   UI.PickFile(b)
                   UI.Main.OpenInCurrentTabToolStripMenuItem.PerformClick()
                   Assert.Equal("first edited", File.ReadAllText(a))
                   Assert.Equal(2, UI.Main.tbcMain.TabCount)
                   Assert.Equal("b.txt", Tab().Text.Trim)
                   Assert.Equal("second", Code().ScintillaText.Text)
                   Assert.Equal(0, Tab().ImageIndex)
                   ' A new tab whose open dialog is cancelled goes again.
                   UI.Press("Cancel")
                   UI.Main.OpenInNewTabToolStripMenuItem.PerformClick()
                   Assert.Equal(2, UI.Main.tbcMain.TabCount)
                   Assert.Equal("b.txt", Tab().Text.Trim)
               End Sub)
    End Sub

    ' Save As writes a .txt file, Save rewrites it.
    <Fact>
    Public Sub SaveAsThenSave()
        Dim saved As String = Path.Combine(Dir, "saved.txt")
        UI.Fresh(0)
        UI.Run(Sub()
                   Code().ScintillaText.Text = "line one"
                   UI.PickFile(Path.Combine(Dir, "saved"))
                   UI.Main.SaveAsToolStripMenuItem.PerformClick()
                   Assert.Equal("line one", File.ReadAllText(saved))
                   Assert.Equal("saved.txt", Tab().Text.Trim)
                   Assert.Equal(0, Tab().ImageIndex)
                   Code().ScintillaText.AppendText(Environment.NewLine & "line two")
                   Assert.Equal(1, Tab().ImageIndex)
                   UI.Main.SaveToolStripMenuItem.PerformClick()
                   Assert.Equal("line one" & Environment.NewLine & "line two", File.ReadAllText(saved))
                   Assert.Equal(0, Tab().ImageIndex)
               End Sub)
    End Sub

    ' Append to current adds a file's text to the end of the document.
    <Fact>
    Public Sub AppendsFileText()
        Dim tail As String = Write("tail.txt", "tail")
        UI.Fresh(0)
        UI.Run(Sub()
                   Code().ScintillaText.Text = "head "
                   UI.PickFile(tail)
                   UI.Main.AppendTextToolStripMenuItem.PerformClick()
                   Assert.Equal("head tail", Code().ScintillaText.Text)
                   Assert.Equal("unnamed 1", Tab().Text.Trim)
                   Assert.Equal(1, Tab().ImageIndex)
               End Sub)
    End Sub

    ' Reload Document asks first, then reads the file again.
    <Fact>
    Public Sub ReloadsAfterAsking()
        Dim a As String = Write("a.txt", "on disk")
        UI.Fresh(0)
        UI.Run(Sub()
                   ' An unsaved tab has no file: nothing is asked.
                   UI.Main.ReloadDocumentToolStripMenuItem.PerformClick()
                   UI.PickFile(a)
                   UI.Main.OpenInCurrentTabToolStripMenuItem.PerformClick()
                   Code().ScintillaText.AppendText(" changed")
                   UI.Press("No")
                   UI.Main.ReloadDocumentToolStripMenuItem.PerformClick()
                   Assert.Equal("on disk changed", Code().ScintillaText.Text)
                   UI.Press("Yes")
                   UI.Main.ReloadDocumentToolStripMenuItem.PerformClick()
                   Assert.Equal("on disk", Code().ScintillaText.Text)
                   Assert.Equal(0, Tab().ImageIndex)
                   ' A file gone from disk is reported; the tab keeps its text and file.
                   File.Delete(a)
                   UI.Press("Yes")
                   UI.Press("OK")
                   UI.Main.ReloadDocumentToolStripMenuItem.PerformClick()
                   Assert.Equal("on disk", Code().ScintillaText.Text)
                   Assert.Equal(a, Tab().Tag)
               End Sub)
    End Sub

    ' Close All asks for each modified tab: Cancel keeps it, No drops it, Yes saves and closes.
    <Fact>
    Public Sub CloseAllAsksForModifiedTabs()
        Dim one As String = Path.Combine(Dir, "one.txt")
        UI.Fresh(0)
        UI.Run(Sub()
                   Code().ScintillaText.Text = "one"
                   UI.Main.CodeEditorToolStripMenuItem.PerformClick()
                   Code().ScintillaText.Text = "two"
                   UI.Press("Cancel")
                   UI.Main.CloseAllDocumentsToolStripMenuItem.PerformClick()
                   Assert.Equal(2, UI.Main.tbcMain.TabCount)
                   ' No closes "unnamed 2"; Yes on "unnamed 1" with its save dialog cancelled keeps it.
                   UI.Press("No")
                   UI.Press("Yes")
                   UI.Press("Cancel")
                   UI.Main.CloseAllDocumentsToolStripMenuItem.PerformClick()
                   Assert.Equal(1, UI.Main.tbcMain.TabCount)
                   Assert.Equal("one", Code().ScintillaText.Text)
                   UI.Press("Yes")
                   UI.PickFile(one)
                   UI.Main.CloseAllDocumentsToolStripMenuItem.PerformClick()
                   Assert.Equal(0, UI.Main.tbcMain.TabCount)
                   Assert.Equal("one", File.ReadAllText(one))
               End Sub)
    End Sub

    ' Page Setup keeps its margins and landscape, Print Preview shows the tab, Print makes
    ' landscape pages on the PDF printer with a line wider than the page wrapped.
    <Fact>
    Public Sub PrintsPreviewsAndSetsUpPage()
        Dim shown As Boolean
        Dim wide As String = String.Join(" ", Enumerable.Range(1, 60).Select(Function(i) "word" & i))
        UI.Fresh(0)
        UI.Run(Sub()
                   Code().ScintillaText.Text = wide & vbLf & String.Join(vbLf, Enumerable.Repeat("printed line", 40))
                   UI.Answer(Sub(w)
                                 UI.Find(Of RadioButton)(w).First(Function(r) r.Text.Replace("&", "") = "Landscape").Checked = True
                                 For Each margin As TextBox In UI.Find(Of TextBox)(w)
                                     margin.Text = "50"
                                 Next
                                 UI.Click(w, "OK")
                             End Sub)
                   UI.Main.PageSetupToolStripMenuItem.PerformClick()
                   Assert.InRange(Code().pdcMain.DefaultPageSettings.Margins.Left, 190, 200)
                   UI.Answer(Sub(w)
                                 w.Refresh()
                                 shown = UI.Find(Of PrintPreviewControl)(w).First().Document Is Code().pdcMain
                                 UI.Click(w, "Close")
                             End Sub)
                   UI.Main.PrintPreviewToolStripMenuItem.PerformClick()
                   Assert.True(shown)
               End Sub)
        Dim pages As String() = UI.Printed(Sub() UI.Main.PrintToolStripMenuItem.PerformClick())
        Assert.Equal(2, pages.Length)
        Assert.Equal(wide & String.Concat(Enumerable.Repeat(" printed line", 40)), String.Join(" ", pages))
    End Sub

    ' View > Zoom In / Zoom Out / Reset Zoom, WordWrap, Show Status Bar and Auto-Hide Menu Bar.
    <Fact>
    Public Sub ViewMenuZoomsWrapsAndTogglesBars()
        UI.Fresh(0)
        UI.Run(Sub()
                   Dim size As Single = Code().ScintillaText.Font.Size
                   UI.Main.ZoomInToolStripMenuItem.PerformClick()
                   UI.Main.ZoomInToolStripMenuItem.PerformClick()
                   Assert.Equal("200", Code().lblZoomLevel.Text)
                   Assert.Equal(size + 2, Code().ScintillaText.Font.Size)
                   UI.Main.ZoomOutToolStripMenuItem.PerformClick()
                   Assert.Equal("100", Code().lblZoomLevel.Text)
                   Assert.Equal(size + 1, Code().ScintillaText.Font.Size)
                   UI.Main.ResetZoomToolStripMenuItem.PerformClick()
                   Assert.Equal("0", Code().lblZoomLevel.Text)
                   Assert.Equal(size, Code().ScintillaText.Font.Size)
                   ' Zoom Out stops at a 1 point font.
                   For i As Integer = 1 To 12
                       UI.Main.ZoomOutToolStripMenuItem.PerformClick()
                   Next
                   Assert.Equal(1, Code().ScintillaText.Font.Size)
                   UI.Main.ResetZoomToolStripMenuItem.PerformClick()
                   Assert.True(Code().ScintillaText.WordWrap)
                   UI.Main.WordWrapToolStripMenuItem.PerformClick()
                   Assert.False(Code().ScintillaText.WordWrap)
                   UI.Main.WordWrapToolStripMenuItem.PerformClick()
                   Assert.True(Code().ScintillaText.WordWrap)
                   UI.Main.ShowStatusBarToolStripMenuItem.PerformClick()
                   UI.Main.AutoHideMenuBarToolStripMenuItem.PerformClick()
                   Assert.False(App.Settings.ShowStatusBar)
                   Assert.True(App.Settings.AutoHideTop)
                   Assert.False(Code().btnShowHideStatusBar.Checked)
                   Assert.False(Code().tstStatus.Visible)
                   Assert.True(Code().btnMenuBar.Checked)
                   ' A new tab takes both from the settings.
                   UI.Main.CodeEditorToolStripMenuItem.PerformClick()
                   Assert.False(Code().tstStatus.Visible)
                   Assert.True(Code().btnMenuBar.Checked)
               End Sub)
    End Sub

    ' Typing marks the tab modified (saving clears it); the toolbar toggles the status and menu bars.
    <Fact>
    Public Sub TypingMarksTabAndToolbarTogglesBars()
        UI.Fresh(0)
        UI.Run(Sub()
                   Code().ScintillaText.SelectedText = "x"
                   Assert.Equal(1, Tab().ImageIndex)
                   ' Typed back to the saved text is unmodified again.
                   Code().ScintillaText.Text = ""
                   Assert.Equal(0, Tab().ImageIndex)
                   Code().btnShowHideStatusBar.PerformClick()
                   Assert.False(App.Settings.ShowStatusBar)
                   Assert.False(Code().tstStatus.Visible)
                   Assert.False(UI.Main.ShowStatusBarToolStripMenuItem.Checked)
                   Code().btnMenuBar.PerformClick()
                   Assert.True(App.Settings.AutoHideTop)
                   Assert.True(UI.Main.AutoHideMenuBarToolStripMenuItem.Checked)
                   ' The toolbar hides while the pointer is over the text.
                   Pointer(Code().ScintillaText, "OnMouseEnter")
                   Assert.False(Code().tstMain.Visible)
                   Pointer(Code().ScintillaText, "OnMouseLeave")
                   Assert.True(Code().tstMain.Visible)
               End Sub)
    End Sub

    Private Shared Sub Pointer(Target As Control, Handler As String)
        GetType(Control).GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
    End Sub

    ' The lexer manager from the code tab's toolbar lists data\lang, imports an .xml lexer, deletes one.
    <Fact>
    Public Sub LexerManagerListsImportsAndDeletes()
        ' The manager looks beside the running program: here the test runner's folder.
        Dim data As String = Path.Combine(Application.StartupPath, "data")
        Dim lang As String = Path.Combine(data, "lang")
        Dim made As Boolean = Not Directory.Exists(data)
        Dim old As String = Path.Combine(lang, "melmenix-test-old.xml")
        Dim deep As String = Path.Combine(lang, "melmenix-test-sub", "deep.xml")
        Dim import As String = Write("melmenix-test-new.xml", "<Lexer/>")
        Directory.CreateDirectory(Path.GetDirectoryName(deep))
        File.WriteAllText(old, "<Lexer/>")
        File.WriteAllText(deep, "<Lexer/>")
        Dim listed As String() = {}, imported As String() = {}, left As String() = {}, count As String = "", added As String = "", kept As Boolean
        Try
            UI.Fresh(0)
            UI.Run(Sub()
                       UI.Answer(Sub(w)
                                     Dim m As SyntaxManager = DirectCast(w, SyntaxManager)
                                     listed = m.lstSyntax.Items.Cast(Of String).ToArray()
                                     count = m.lblStyleNum.Text
                                     UI.PickFile(import)
                                     UI.Press("OK")
                                     UI.Press(m.btnCreateStyle)
                                     imported = m.lstSyntax.Items.Cast(Of String).ToArray()
                                     added = m.lblStyleNum.Text
                                     ' A lexer of the same name is refused, the old one kept.
                                     File.WriteAllText(import, "<Other/>")
                                     UI.PickFile(import)
                                     UI.Press("OK")
                                     UI.Press(m.btnCreateStyle)
                                     m.lstSyntax.SelectedItem = "melmenix-test-old.xml"
                                     UI.Press("No")
                                     UI.Press(m.btnDelete)
                                     kept = File.Exists(old)
                                     UI.Press("Yes")
                                     UI.Press("OK")
                                     UI.Press(m.btnDelete)
                                     ' A lexer in a subfolder is deleted there.
                                     m.lstSyntax.SelectedItem = m.lstSyntax.Items.Cast(Of String).First(Function(i) i.EndsWith("deep.xml"))
                                     UI.Press("Yes")
                                     UI.Press("OK")
                                     UI.Press(m.btnDelete)
                                     left = m.lstSyntax.Items.Cast(Of String).ToArray()
                                     m.Close()
                                 End Sub)
                       Code().btnSyntaxManager.PerformClick()
                   End Sub)
            Assert.Contains("melmenix-test-old.xml", listed)
            Assert.Equal(listed.Length.ToString(), count)
            Assert.Contains("melmenix-test-new.xml", imported)
            Assert.Equal((listed.Length + 1).ToString(), added)
            Assert.Equal("<Lexer/>", File.ReadAllText(Path.Combine(lang, "melmenix-test-new.xml")))
            Assert.True(kept)
            Assert.DoesNotContain("melmenix-test-old.xml", left)
            Assert.False(File.Exists(old) OrElse File.Exists(deep))
        Finally
            File.Delete(old)
            Directory.Delete(Path.GetDirectoryName(deep), True)
            File.Delete(Path.Combine(lang, "melmenix-test-new.xml"))
            If made Then Directory.Delete(data, True)
        End Try
    End Sub
End Class
