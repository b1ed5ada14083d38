Imports TXTextControl

''' <summary>What the rich-text tests do as a user does: type, select with the mouse, open menus.</summary>
Friend Module Rich
    ''' <summary>The selected tab's rich-text editor.</summary>
    Public Function Tab() As RTE_Adv
        ' DirectCast throws when the selected tab holds a code editor, so the helpers below need a
        ' rich-text tab selected.
        Return DirectCast(UI.Main.tbcMain.SelectedTab.Controls(0), RTE_Adv)
    End Function

    ''' <summary>Types Text at the input position; the editor counts on key up.</summary>
    Public Sub Enter(Text As String)
        ' SelectedText inserts at the input position and replaces any selection; the key-up is
        ' raised through Raise, since setting the property produces no key event of its own.
        Tab().txcMain.SelectedText = Text
        Raise(Tab().txcMain, "OnKeyUp", New KeyEventArgs(Keys.A))
    End Sub

    ''' <summary>Selects with the mouse, so the toolbar follows the selection.</summary>
    Public Sub Pick(Start As Integer, Length As Integer)
        ' Select comes first so that the mouse-up raised after it reads the new range.
        Tab().txcMain.Select(Start, Length)
        Raise(Tab().txcMain, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ''' <summary>Clicks in the text Y pixels from its top.</summary>
    Public Sub ClickAt(Y As Integer)
        ' Down then up at x 5, as a click makes; ClickAt(200) in SelectsAllAndReadsTheLastLine
        ' lands below the text's lines.
        Raise(Tab().txcMain, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, Y, 0))
        Raise(Tab().txcMain, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, Y, 0))
    End Sub

    ''' <summary>Sends the text a key message (WM_KEYDOWN or WM_CHAR), as the keyboard does.</summary>
    Public Sub Key(Msg As Integer, Code As Integer)
        Dim tc = Tab().txcMain
        ' WndProc is protected on TextControl, so it is invoked by reflection with a message built
        ' for the control's Handle; Code travels as wParam and lParam is zero.
        GetType(TextControl).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tc, {Message.Create(tc.Handle, Msg, New IntPtr(Code), IntPtr.Zero)})
    End Sub

    Private Sub Raise(Target As Control, Name As String, e As EventArgs)
        ' Looks the protected method up on Control by name; these On methods are overridable, so
        ' the control's own override runs. A Name not found makes GetMethod return Nothing and the
        ' Invoke throw NullReferenceException.
        GetType(Control).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {e})
    End Sub

    ''' <summary>Opens the drop-downs along Path, as the mouse does, and gives the last item.</summary>
    Public Function Item(Root As ToolStripDropDownItem, ParamArray Path As String()) As ToolStripMenuItem
        Dim cur As ToolStripDropDownItem = Root
        For Each p In Path
            ' Each level is opened before its items are searched, so items that appear only when a
            ' menu opens are found.
            cur.ShowDropDown()
            ' Mnemonic ampersands are dropped before comparing; First throws if no item has the
            ' text, failing the test at the missing item.
            cur = cur.DropDownItems.OfType(Of ToolStripMenuItem).First(Function(i) i.Text.Replace("&", "") = p)
        Next
        ' With an empty Path, Root itself is returned and must then be a ToolStripMenuItem.
        Return DirectCast(cur, ToolStripMenuItem)
    End Function

    Public Sub Choose(Root As ToolStripDropDownItem, ParamArray Path As String())
        Item(Root, Path).PerformClick()
        ' Item left the whole path open; hiding Root after the click closes it.
        Root.HideDropDown()
    End Sub

    ''' <summary>Runs Work on a fresh rich-text tab with a new folder of the tests' own under
    ''' the temp folder, deleted afterwards.</summary>
    Public Sub InFolder(Work As Action(Of String))
        ' A fixed folder name, so a folder left by an interrupted run is removed before this one
        ' starts.
        Dim d = Path.Combine(Path.GetTempPath(), "melmenix-rte")
        If Directory.Exists(d) Then Directory.Delete(d, True)
        Directory.CreateDirectory(d)
        Try
            UI.Fresh(1)
            ' Work receives the folder path; Finally deletes the folder even when an assertion
            ' inside fails.
            UI.Run(Sub() Work(d))
        Finally
            Directory.Delete(d, True)
        End Try
    End Sub

    ''' <summary>Answers an input window with Text.</summary>
    Public Sub Reply(w As Form, Text As String)
        ' Fills the first TextBox found in the window.
        UI.Find(Of TextBox)(w).First().Text = Text
        UI.Click(w, "OK")
    End Sub

    ''' <summary>Replaces What with With from the toolbar and gives what the program then says.</summary>
    Public Function ReplaceAll(What As String, [With] As String) As String
        Dim said As String = Nothing
        ' Three answers in order: the search text, the replacement, then the closing message,
        ' whose text is kept in said.
        UI.Answer(Sub(w) Reply(w, What))
        UI.Answer(Sub(w) Reply(w, [With]))
        UI.Answer(Sub(w)
                      said = StartTests.Said(w)
                      UI.Click(w, "OK")
                  End Sub)
        ' said stays Nothing if the closing message never came.
        Tab().Replace_stripbutton.PerformClick()
        Return said
    End Function

    ''' <summary>Types "plain bold red end" and makes "bold" bold and "red" light red.</summary>
    Public Sub EnterMixedFormats()
        ' Offsets in "plain bold red end": "bold" runs from 6 to 10 and "red" from 11 to 14.
        Enter("plain bold red end")
        Pick(6, 4)
        Tab().btnBold.PerformClick()
        Pick(11, 3)
        ' The colour answer is set before the click that opens the dialog.
        AnswerColour()
        Tab().btnFontColour.PerformClick()
    End Sub

    ''' <summary>Answers a colour dialog with its light red square.</summary>
    Public Sub AnswerColour()
        UI.Answer(Sub(w)
                      ' The box at index 16 in search order; its colour is the one the tests
                      ' compare with LightRed.
                      UI.Press(UI.Find(Of Control)(w).Where(Function(c) c.GetType().Name = "SmallColorControl")(16))
                      UI.Click(w, "OK")
                  End Sub)
    End Sub
End Module

Public Class RichTextTests
    ''' <summary>
    ''' RGB 255, 128, 128 as an ARGB integer; comparing ToArgb values compares colours by channels,
    ''' since Color equality also tells named colours from unnamed ones.
    ''' </summary>
    Private Shared ReadOnly LightRed As Integer = Color.FromArgb(255, 128, 128).ToArgb()

    ' Character and paragraph format from the toolbar, which follows the selection.
    <Fact>
    Public Sub FormatsCharactersAndParagraphs()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab(), s = t.txcMain.Selection
                   Enter("Hello big world")
                   Pick(0, 9)
                   t.btnBold.PerformClick()
                   t.btnItalic.PerformClick()
                   t.cmbFontSize.SelectedItem = "14"
                   ' The first face in the list that differs from the current one, so the
                   ' assertion shows a real change of font.
                   Dim face = t.cmbFonts.Items.Cast(Of String).First(Function(f) f <> s.FontName)
                   t.cmbFonts.SelectedItem = face
                   AnswerColour()
                   t.btnFontColour.PerformClick()
                   AnswerColour()
                   t.btnBackColour.PerformClick()
                   Assert.True(s.Bold AndAlso s.Italic)
                   ' 280 is 14 × 20: the font size is read in twentieths of a point.
                   Assert.Equal(280, s.FontSize)
                   Assert.Equal(face, s.FontName)
                   Assert.Equal(LightRed, s.ForeColor.ToArgb())
                   Assert.Equal(LightRed, s.TextBackColor.ToArgb())
                   t.SingleToolStripMenuItem.PerformClick()
                   Assert.Equal(FontUnderlineStyle.Single, s.Underline)
                   t.SingleWordsOnlyToolStripMenuItem.PerformClick()
                   Assert.Equal(FontUnderlineStyle.SingleWordsOnly, s.Underline)
                   ' Underline items are exclusive: checking one unchecks the other.
                   Assert.False(t.SingleToolStripMenuItem.Checked)
                   t.NoneToolStripMenuItem.PerformClick()
                   Assert.Equal(FontUnderlineStyle.None, s.Underline)
                   t.btnCenterAlign.PerformClick()
                   Assert.Equal(TXTextControl.HorizontalAlignment.Center, s.ParagraphFormat.Alignment)
                   t.btnRightAlign.PerformClick()
                   Assert.Equal(TXTextControl.HorizontalAlignment.Right, s.ParagraphFormat.Alignment)
                   ' The alignment buttons are exclusive too.
                   Assert.False(t.btnCenterAlign.Checked)
                   ' The character, paragraph and tabs dialogs open on the selection.
                   UI.Press("OK")
                   ' Three OK answers for the character, paragraph and tabs dialogs opened next.
                   UI.Press("OK")
                   UI.Press("OK")
                   Choose(t.btnFormat, "Character...")
                   Choose(t.btnFormat, "Paragraph...")
                   Choose(t.btnFormat, "Tabs...")
                   ' OK on the dialogs left the bold in place.
                   Assert.True(s.Bold)
                   ' "world", 10 to 15, lies outside the formatted "Hello big", so the toolbar
                   ' shows plain text at 10 points.
                   Pick(10, 5)
                   Assert.False(t.btnBold.Checked OrElse t.btnItalic.Checked)
                   Assert.Equal("10", t.cmbFontSize.Text)
                   Pick(0, 5)
                   ' Back inside the formatted text, every button and box reflects it, right
                   ' alignment included.
                   Assert.True(t.btnBold.Checked AndAlso t.btnItalic.Checked AndAlso t.btnRightAlign.Checked)
                   Assert.Equal("14", t.cmbFontSize.Text)
                   Assert.Equal(face, t.cmbFonts.Text)
               End Sub)
    End Sub

    ' Bullets, numbers, letters and roman numbers, level up and down, list properties.
    <Fact>
    Public Sub MakesLists()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab(), tc = t.txcMain
                   ' Two paragraphs; vbLf is the paragraph break in the editor's Text.
                   Enter("one" & vbLf & "two")
                   ' SelectAll so that the list takes in both paragraphs.
                   tc.SelectAll()
                   Choose(t.btnBullets, "1, 2, 3")
                   Assert.Equal(ListType.Numbered, tc.Selection.ListFormat.Type)
                   ' Each item's number and a tab appear in Text before it.
                   Assert.Contains("1." & vbTab & "one" & vbLf, tc.Text)
                   Assert.Contains("2." & vbTab & "two", tc.Text)
                   ' A list starts at the first level, and another kind of list keeps the level.
                   Dim level = tc.Selection.ListFormat.Level
                   Assert.Equal(1, level)
                   Choose(t.btnBullets, "Increase Level")
                   Assert.Equal(level + 1, tc.Selection.ListFormat.Level)
                   Choose(t.btnBullets, "Decrease Level")
                   Assert.Equal(level, tc.Selection.ListFormat.Level)
                   ' Each entry is the menu text and the prefix expected before the second item,
                   ' split at the bar: "B)" for letters, "II." for roman numbers, and the bullet
                   ' character.
                   For Each k In {"A, B, C|B)", "a, b, c|b)", "I, II, III, IV|II.", "i, ii, iii, iv|ii.", "Bullets|•"}
                       Dim p = k.Split("|"c)
                       Choose(t.btnBullets, p(0))
                       Assert.Contains(p(1) & vbTab & "two", tc.Text)
                   Next
                   ' After five kinds of list the level still equals the starting one.
                   Assert.Equal(level, tc.Selection.ListFormat.Level)
                   Assert.Equal(ListType.Bulleted, tc.Selection.ListFormat.Type)
                   ' OK answers the properties dialog opened next.
                   UI.Press("OK")
                   Choose(t.btnBullets, "Properties...")
                   ' A second click on the checked item ends the list.
                   Choose(t.btnBullets, "Bullets")
                   ' Text is back to the two plain lines, with no prefixes.
                   Assert.Equal("one" & vbLf & "two", tc.Text)
               End Sub)
    End Sub

    ' The list level stays between 1 and 10: its menu items turn off at the ends and outside a list.
    <Fact>
    Public Sub ListLevelsStayWithinOneToTen()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab(), f = t.txcMain.Selection.ListFormat
                   Enter("one")
                   ' Outside a list both level items are disabled.
                   Assert.False(Item(t.btnBullets, "Increase Level").Enabled OrElse Item(t.btnBullets, "Decrease Level").Enabled)
                   Choose(t.btnBullets, "1, 2, 3")
                   ' Increase Level is clicked until it turns off, which the next check places at
                   ' 10.
                   While Item(t.btnBullets, "Increase Level").Enabled
                       Choose(t.btnBullets, "Increase Level")
                   End While
                   Assert.Equal(10, f.Level)
                   ' Decrease Level likewise, until level 1.
                   While Item(t.btnBullets, "Decrease Level").Enabled
                       Choose(t.btnBullets, "Decrease Level")
                   End While
                   ' Item left the drop-down open after its last check, so it is closed here.
                   t.btnBullets.HideDropDown()
                   Assert.Equal(1, f.Level)
               End Sub)
    End Sub

    ' Insert a table, add and remove rows and columns, grid lines, delete the table.
    <Fact>
    Public Sub EditsTables()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab(), tc = t.txcMain
                   ' A line counts as a table row when it is longer than two characters and ends
                   ' with a tab followed by its own first character; other lines of Text are left
                   ' out.
                   Dim rows = Function() tc.Text.Split(ChrW(10)).Where(Function(l) l.Length > 2 AndAlso l.EndsWith(vbTab & l(0))).ToList()
                   ' Columns are the tab count of the first row, so a row of three cells shows
                   ' three tabs.
                   Dim columns = Function() rows()(0).Count(Function(c) c = vbTab)
                   Enter("Text" & vbLf)
                   ' No table yet, so row insertion is disabled.
                   Assert.False(Item(t.btnTable, "Insert", "Row Below").Enabled)
                   ' The table inserted from the menu has three rows and three columns.
                   Choose(t.btnTable, "Insert", "Table")
                   Assert.NotNull(tc.Tables.GetItem())
                   Assert.Equal(3, rows().Count)
                   Assert.Equal(3, columns())
                   ' Each insert adds one and each delete removes one: 4 × 4, then back to 3 × 3.
                   Choose(t.btnTable, "Insert", "Row Below")
                   Choose(t.btnTable, "Insert", "Column To The Right")
                   Assert.Equal(4, rows().Count)
                   Assert.Equal(4, columns())
                   Choose(t.btnTable, "Delete", "Rows")
                   Choose(t.btnTable, "Delete", "Column")
                   Assert.Equal(3, rows().Count)
                   Assert.Equal(3, columns())
                   ' With grid lines toggled, the box-drawing character is absent from Text and
                   ' the rows are still found.
                   Choose(t.btnTable, "Grid Lines")
                   Assert.DoesNotContain("│", tc.Text)
                   Assert.Equal(3, rows().Count)
                   Choose(t.btnTable, "Delete", "Table")
                   ' Only "Text" remains, without the line break typed after it.
                   Assert.Equal("Text", tc.Text)
                   Assert.Null(tc.Tables.GetItem())
               End Sub)
    End Sub

    ' Insert an image, its attributes, a new page, delete the image.
    <Fact>
    Public Sub InsertsImagesAndPages()
        InFolder(Sub(dir)
                     Dim png = Path.Combine(dir, "dot.png")
                     ' A 4 × 3 bitmap saved as PNG gives a real image file.
                     Using b As New Bitmap(4, 3)
                         b.Save(png, Imaging.ImageFormat.Png)
                     End Using
                     Dim t = Tab(), tc = t.txcMain
                     Enter("ab")
                     ' The path for the open dialog of the Image item.
                     UI.PickFile(png)
                     Choose(t.btnInsert, "Image")
                     Assert.Single(tc.Images.Cast(Of Object))
                     Assert.Equal(png, tc.Images.Cast(Of TXTextControl.Image).Single().FileName)
                     ' OK for the image attributes dialog opened next.
                     UI.Press("OK")
                     Choose(t.btnFormat, "Image...")
                     ' The input position moves to the end, so the new page follows the image.
                     tc.Select(tc.TextLength, 0)
                     Choose(t.btnInsert, "New page")
                     Assert.Equal(2, tc.Pages)
                     ' The image sits after "ab" at position 2, so this one-character selection
                     ' takes it for deletion.
                     tc.Select(2, 1)
                     t.DeleteToolStripMenuItem.PerformClick()
                     Assert.Empty(tc.Images.Cast(Of Object))
                     ' What remains is the text and the page break, vbFormFeed.
                     Assert.Equal("ab" & vbFormFeed, tc.Text)
                 End Sub)
    End Sub

    ' Cut, copy, paste plain and formatted, undo, redo, select all, case, find and replace.
    <Fact>
    Public Sub EditsText()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab(), tc = t.txcMain
                   Enter("Hello big world")
                   Pick(0, 5)
                   t.btnBold.PerformClick()
                   t.CopyToolStripButton.PerformClick()
                   ' Position 15 is the end of "Hello big world"; the plain paste and the
                   ' formatted paste each add "Hello".
                   tc.Select(15, 0)
                   t.PlainTextToolButton.PerformClick()
                   t.KeepFormattingToolButton.PerformClick()
                   Assert.Equal("Hello big worldHelloHello", tc.Text)
                   ' 15 to 20 is the plain copy, 20 to 25 the formatted one.
                   tc.Select(15, 5)
                   Assert.False(tc.Selection.Bold)
                   tc.Select(20, 5)
                   Assert.True(tc.Selection.Bold)
                   ' " big", 5 to 9, is cut.
                   Pick(5, 4)
                   Assert.True(t.CutToolStripButton.Enabled)
                   t.CutToolStripButton.PerformClick()
                   Assert.Equal("Hello worldHelloHello", tc.Text)
                   t.Undo_stripbutton.PerformClick()
                   Assert.Equal("Hello big worldHelloHello", tc.Text)
                   t.Redo_stripbutton.PerformClick()
                   Assert.Equal("Hello worldHelloHello", tc.Text)
                   t.SelectAllToolStripMenuItem.PerformClick()
                   ' The case changes on the whole text, then lowercase on the first five
                   ' characters.
                   t.UPPERCASEToolStripMenuItem.PerformClick()
                   Assert.Equal("HELLO WORLDHELLOHELLO", tc.Text)
                   tc.Select(0, 5)
                   t.LowercaseToolStripMenuItem.PerformClick()
                   Assert.Equal("hello WORLDHELLOHELLO", tc.Text)
                   tc.Select(0, 0)
                   ' Searching from the start finds "WORLD" at 6.
                   UI.Answer(Sub(w) Reply(w, "WORLD"))
                   t.Find_stripbutton.PerformClick()
                   Assert.Equal(6, tc.SelectionStart)
                   Assert.Equal("WORLD", tc.SelectedText)
                   ' Replacement ignores case: "hello" and both "HELLO" become "bye".
                   ReplaceAll("hello", "bye")
                   Assert.Equal("bye WORLDbyebye", tc.Text)
               End Sub)
    End Sub

    ' Select All takes the whole text with the input position on an empty last line;
    ' after a change of its format, a click there reads the format at the input position.
    <Fact>
    Public Sub SelectsAllAndReadsTheLastLine()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab()
                   ' "plain text" plus the break is 11 characters, so position 11 is the empty
                   ' last line.
                   Enter("plain text" & vbLf)
                   t.SelectAllToolStripMenuItem.PerformClick()
                   Assert.Equal("plain text" & vbLf, t.txcMain.SelectedText)
                   t.btnBold.PerformClick()
                   ' Y 200 lies below the two lines, so the click lands on the last line; the bold
                   ' button then shows the format the change over the whole text gave the input
                   ' position there.
                   ClickAt(200)
                   Assert.Equal(11, t.txcMain.SelectionStart)
                   Assert.True(t.btnBold.Checked)
               End Sub)
    End Sub

    ' The new case takes the format of the selection's first character; the text after keeps its own.
    <Fact>
    Public Sub ChangesCaseKeepingFormats()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab(), s = t.txcMain.Selection
                   EnterMixedFormats()
                   ' An x is typed at 8, inside "bold", and undone, so the case change works on
                   ' text that was edited and restored.
                   t.txcMain.Select(8, 0)
                   Enter("x")
                   t.Undo_stripbutton.PerformClick()
                   ' 6 to 14 covers "bold red".
                   Pick(6, 8)
                   t.UPPERCASEToolStripMenuItem.PerformClick()
                   Assert.Equal("plain BOLD RED end", t.txcMain.Text)
                   t.txcMain.Refresh()
                   ' "RED" now carries bold and not the light red: the format of the selection's
                   ' first character.
                   Pick(11, 3)
                   Assert.True(s.Bold)
                   Assert.NotEqual(LightRed, s.ForeColor.ToArgb())
                   ' " end" after the selection keeps its plain format.
                   Pick(14, 4)
                   Assert.False(s.Bold)
                   Assert.NotEqual(LightRed, s.ForeColor.ToArgb())
               End Sub)
    End Sub

    ' A key over a selection of several formats takes it away whole; the text after keeps its format and paints.
    <Fact>
    Public Sub KeysReplaceMixedSelections()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab(), tc = t.txcMain
                   EnterMixedFormats()
                   ' Each entry is a message number, a code and the text expected after the key
                   ' replaces "bold red"; the second and third expect the selection gone with
                   ' nothing typed in its place.
                   For Each k In {"258|88|plain X end", "258|8|plain  end", "256|46|plain  end"}
                       Dim p = k.Split("|"c)
                       Pick(6, 8)
                       Key(CInt(p(0)), CInt(p(1)))
                       ' Refresh forces a paint of the changed text, which the test covers along
                       ' with the text.
                       tc.Refresh()
                       Assert.Equal(p(2), tc.Text)
                       ' The last three characters, "end", must not take the light red that stood
                       ' before them.
                       Pick(tc.TextLength - 3, 3)
                       Assert.NotEqual(LightRed, tc.Selection.ForeColor.ToArgb())
                       ' Undo restores "plain bold red end" for the next entry.
                       t.Undo_stripbutton.PerformClick()
                   Next
               End Sub)
    End Sub

    ' Find and Replace take a match that begins inside a partial one.
    <Fact>
    Public Sub FindsMatchesInsidePartialOnes()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim tc = Tab().txcMain
                   ' Two spaces stand before "cat": a search for " CAT" that starts at the first
                   ' space fails on the second, and the match must still be found from position 5.
                   Enter("with  cat xaaab yaab")
                   tc.Select(0, 0)
                   UI.Answer(Sub(w) Reply(w, " CAT"))
                   Tab().Find_stripbutton.PerformClick()
                   Assert.Equal(5, tc.SelectionStart)
                   ' In "xaaab" the search meets "aa" followed by a third a; the match starts one
                   ' character later, at "aab". With "yaab" that makes two.
                   Assert.Equal("2 replaced.", ReplaceAll("aab", "Q"))
                   Assert.Equal("with  cat xaQ yQ", tc.Text)
               End Sub)
    End Sub

    ' Undo takes back each change, text and format, one by one; Redo does them again; the menu follows.
    <Fact>
    Public Sub UndoesAndRedoesEachChange()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab(), tc = t.txcMain
                   ' Selects the first five characters and returns whether they are bold; it moves
                   ' the selection as a side effect.
                   Dim bold = Function()
                                  tc.Select(0, 5)
                                  Return tc.Selection.Bold
                              End Function
                   Enter("hello world")
                   Pick(0, 5)
                   t.btnBold.PerformClick()
                   t.CopyToolStripButton.PerformClick()
                   Pick(0, 11)
                   t.UPPERCASEToolStripMenuItem.PerformClick()
                   tc.Select(11, 0)
                   ' Two formatted pastes of the copied "hello" at the end.
                   t.KeepFormattingToolButton.PerformClick()
                   t.KeepFormattingToolButton.PerformClick()
                   Assert.True(t.UndoToolStripMenuItem.Enabled)
                   Assert.False(t.RedoToolStripMenuItem.Enabled)
                   ' Texts expected after each undo, newest first; an entry with a bar also gives
                   ' the bold of the first five characters, since the uppercase and bold steps
                   ' leave texts that differ only in case or format.
                   Dim before = {"HELLO WORLDhello", "HELLO WORLD", "hello world|True", "hello world|False", ""}
                   For Each b In before
                       t.Undo_stripbutton.PerformClick()
                       Assert.Equal(b, tc.Text & If(b.Contains("|"), "|" & bold(), ""))
                   Next
                   Assert.False(t.UndoToolStripMenuItem.Enabled)
                   ' Redo walks the list back from its second-last entry and ends at the full
                   ' "HELLO WORLDhellohello"; Skip(1) drops the empty text, the state before the
                   ' first redo.
                   For Each b In before.Reverse().Skip(1).Concat({"HELLO WORLDhellohello"})
                       Assert.True(t.RedoToolStripMenuItem.Enabled)
                       t.Redo_stripbutton.PerformClick()
                       Assert.Equal(b, tc.Text & If(b.Contains("|"), "|" & bold(), ""))
                   Next
                   Assert.False(t.RedoToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    ' An empty replacement deletes every match and says how many.
    <Fact>
    Public Sub ReplacesWithNothing()
        UI.Fresh(1)
        UI.Run(Sub()
                   Enter("foo bar foo")
                   ' Both "foo" go, leaving the spaces around "bar".
                   Assert.Equal("2 replaced.", ReplaceAll("foo", ""))
                   Assert.Equal(" bar ", Tab().txcMain.Text)
               End Sub)
    End Sub

    ' Draft and page layout, rulers, text frame and target markers.
    <Fact>
    Public Sub ChangesTheView()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab(), tc = t.txcMain
                   Choose(t.btnView, "Draft")
                   Assert.Equal(ViewMode.NormalView, tc.ViewMode)
                   Assert.True(Item(t.btnView, "Draft").Checked)
                   Assert.False(Item(t.btnView, "Page Layout").Checked)
                   Choose(t.btnView, "Page Layout")
                   Assert.Equal(ViewMode.PageView, tc.ViewMode)
                   ' Kept so the check below shows the toggle changed it.
                   Dim marks = tc.TextFrameMarkerLines
                   ' Each item toggles its setting once.
                   For Each k In {"Horizontal Ruler", "Vertical Ruler", "Text Frame Marker Lines", "Target Markers"}
                       Choose(t.btnView, k)
                   Next
                   Assert.False(t.rlrHorizontal.Visible OrElse t.rlrVertical.Visible)
                   Assert.NotEqual(marks, tc.TextFrameMarkerLines)
                   Assert.True(tc.DocumentTargetMarkers)
                   Assert.False(Item(t.btnView, "Vertical Ruler").Checked)
                   ' Item left the menu open.
                   t.btnView.HideDropDown()
               End Sub)
    End Sub

    ' The status bar counts characters, words and pages, shows zoom, INS and the locks.
    <Fact>
    Public Sub StatusBarFollowsTheText()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab()
                   Enter("Hello  big world")
                   ' 16 characters, both spaces included; the double space adds no word, so three.
                   Assert.Equal("16", t.lblLength.Text)
                   Assert.Equal("3", t.lblWords.Text)
                   Assert.True(t.IsModified)
                   ' The tab's image follows the modification; this test expects index 1.
                   Assert.Equal(1, UI.Main.tbcMain.SelectedTab.ImageIndex)
                   Choose(t.btnInsert, "New page")
                   Assert.Equal("2", t.lblPageTotal.Text)
                   t.btnZoomIn.PerformClick()
                   ' Zoom steps are 10: 100 to 110, then two steps down to 90.
                   Assert.Equal("110", t.lblZoomLevel.Text)
                   t.btnZoomOut.PerformClick()
                   t.btnZoomOut.PerformClick()
                   Assert.Equal("90", t.lblZoomLevel.Text)
                   t.btnResetZoom.PerformClick()
                   Assert.Equal("100", t.lblZoomLevel.Text)
                   Assert.Equal("INS", t.lblInsert.Text)
                   ' Caps Lock and Num Lock show as text when the key is locked and as an image
                   ' otherwise, so the expectations read the keyboard's state.
                   Assert.Equal(If(Control.IsKeyLocked(Keys.CapsLock), ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.Image), t.lblCapsLock.DisplayStyle)
                   Assert.Equal(If(Control.IsKeyLocked(Keys.NumLock), ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.Image), t.lblNumlock.DisplayStyle)
               End Sub)
    End Sub

    ' Convert to ERTF saves an .rtf as .ertf and deletes the old file on request; the open
    ' document keeps its formats. A file it can't read or write is kept, and not offered for deletion.
    <Fact>
    Public Sub ConvertsRtfToErtf()
        InFolder(Sub(dir)
                     Dim rtf = Path.Combine(dir, "old.rtf"), ertf = Path.Combine(dir, "new.ertf"), bad = Path.Combine(dir, "bad.rtf")
                     ' A small RTF with one bold word, which the .ertf must hold as
                     ' <b>Converted</b>.
                     File.WriteAllText(rtf, "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\b Converted\b0  text}")
                     File.WriteAllText(bad, "no rich text")
                     ' The open document gets its own bold word so that the checks after the
                     ' conversion show it untouched.
                     Enter("Mine")
                     Pick(0, 4)
                     Tab().btnBold.PerformClick()
                     ' The answers for the conversion come first: a Yes, the source and target
                     ' files, and a second Yes, after which the source is gone.
                     UI.Press("Yes")
                     UI.PickFile(rtf)
                     UI.PickFile(ertf)
                     UI.Press("Yes")
                     Tab().ConvertToERTFToolStripMenuItem.PerformClick()
                     Assert.False(File.Exists(rtf))
                     Assert.Contains("<b>Converted</b>", File.ReadAllText(ertf))
                     Assert.Equal("Mine", Tab().txcMain.Text)
                     Pick(0, 4)
                     Assert.True(Tab().txcMain.Selection.Bold)
                     UI.Press("Yes")
                     UI.PickFile(bad)
                     ' For the unreadable file, one OK follows the Yes and the file pick, and no
                     ' deletion question is answered.
                     UI.Press("OK")
                     Tab().ConvertToERTFToolStripMenuItem.PerformClick()
                     File.WriteAllText(rtf, "{\rtf1 Again}")
                     ' FileShare.Read keeps ertf open for reading, so the program cannot write it.
                     Using held = File.Open(ertf, FileMode.Open, FileAccess.Read, FileShare.Read)
                         UI.Press("Yes")
                         UI.PickFile(rtf)
                         UI.PickFile(ertf)
                         ' Mono asks before replacing the file; then the save fails.
                         UI.Press("OK")
                         UI.Press("OK")
                         Tab().ConvertToERTFToolStripMenuItem.PerformClick()
                     End Using
                     ' Neither failed source was deleted.
                     Assert.True(File.Exists(bad) AndAlso File.Exists(rtf))
                 End Sub)
    End Sub

    ' Open a file in a new tab and in the current one, which asks to save its changes first;
    ' a file that is no rich text is not opened, and the tab keeps its own. A file held open
    ' elsewhere is not saved, and the tab stays modified.
    <Fact>
    Public Sub OpensInNewAndCurrentTab()
        InFolder(Sub(dir)
                     Dim a = Path.Combine(dir, "a.txt"), b = Path.Combine(dir, "b.txt"), bad = Path.Combine(dir, "bad.rtf")
                     File.WriteAllText(a, "First file")
                     File.WriteAllText(b, "Second file")
                     File.WriteAllText(bad, "no rich text")
                     UI.PickFile(a)
                     UI.Main.OpenInNewTabToolStripMenuItem.PerformClick()
                     Assert.Equal(2, UI.Main.tbcMain.TabCount)
                     Assert.Equal("a.txt", UI.Main.tbcMain.SelectedTab.Text.Trim())
                     Assert.Equal("First file", Tab().txcMain.Text)
                     ' The edit makes the tab modified, so opening in it asks to save; No discards
                     ' the edit and leaves a.txt as it was.
                     Enter("Changed ")
                     UI.Press("No")
                     UI.PickFile(b)
                     UI.Main.OpenInCurrentTabToolStripMenuItem.PerformClick()
                     Assert.Equal(2, UI.Main.tbcMain.TabCount)
                     Assert.Equal("b.txt", UI.Main.tbcMain.SelectedTab.Text.Trim())
                     Assert.Equal("Second file", Tab().txcMain.Text)
                     Assert.Equal("First file", File.ReadAllText(a))
                     ' OK answers the message about the file that is no rich text.
                     UI.PickFile(bad)
                     UI.Press("OK")
                     UI.Main.OpenInCurrentTabToolStripMenuItem.PerformClick()
                     Assert.Equal("b.txt", UI.Main.tbcMain.SelectedTab.Text.Trim())
                     ' Save writes to b.txt, the tab's file, leaving bad.rtf with its own text.
                     UI.Main.SaveToolStripMenuItem.PerformClick()
                     Assert.Equal("no rich text", File.ReadAllText(bad))
                     ' b.txt is held open for reading, so the save fails; OK dismisses the error
                     ' and the tab stays modified.
                     Using held = File.Open(b, FileMode.Open, FileAccess.Read, FileShare.Read)
                         Enter("More ")
                         UI.Press("OK")
                         UI.Main.SaveToolStripMenuItem.PerformClick()
                     End Using
                     Assert.True(Tab().IsModified)
                 End Sub)
    End Sub

    ' A change of format alone, with no key pressed after it, asks before the tab closes.
    <Fact>
    Public Sub ClosingAfterAFormatChangeAsks()
        InFolder(Sub(dir)
                     Enter("Plain words")
                     UI.PickFile(Path.Combine(dir, "f.rtf"))
                     ' Save As leaves the tab unmodified, so only the bold change below can make
                     ' it ask.
                     UI.Main.SaveAsToolStripMenuItem.PerformClick()
                     Pick(0, 5)
                     Tab().btnBold.PerformClick()
                     ' Cancel answers the save question the close raises; the tab stays, still
                     ' named f.rtf.
                     UI.Press("Cancel")
                     Tab().Close_stripbutton.PerformClick()
                     Assert.Equal("f.rtf", UI.Main.tbcMain.SelectedTab.Text.Trim())
                 End Sub)
    End Sub

    ' Cancelled opens: the new tab goes again; Cancel on the save question keeps the changed text.
    <Fact>
    Public Sub CancelledOpenKeepsTheTabs()
        UI.Fresh(1)
        UI.Run(Sub()
                   ' Cancel in the open dialog: the tab made for the file is removed, leaving one.
                   UI.Press("Cancel")
                   UI.Main.OpenInNewTabToolStripMenuItem.PerformClick()
                   Assert.Equal(1, UI.Main.tbcMain.TabCount)
                   Enter("Kept")
                   ' Cancel on the save question stops the open.
                   UI.Press("Cancel")
                   UI.Main.OpenInCurrentTabToolStripMenuItem.PerformClick()
                   Assert.Equal("Kept", Tab().txcMain.Text)
                   Assert.True(Tab().IsModified)
                   ' Yes, then Cancel in Save As: nothing was saved, so nothing is opened.
                   UI.Press("Yes")
                   UI.Press("Cancel")
                   UI.Main.OpenInCurrentTabToolStripMenuItem.PerformClick()
                   Assert.Equal("Kept", Tab().txcMain.Text)
               End Sub)
    End Sub

    ' Save As .txt, .rtf and .ertf, each reopened with its text; .rtf and .ertf keep the formatting.
    <Fact>
    Public Sub SavesAsEachFormat()
        InFolder(Sub(dir)
                     Enter("Bold plain")
                     Pick(0, 4)
                     Tab().btnBold.PerformClick()
                     ' Each Save As points the tab at the new file and clears its modified state.
                     For Each ext In {"txt", "rtf", "ertf"}
                         UI.PickFile(Path.Combine(dir, "doc." & ext))
                         UI.Main.SaveAsToolStripMenuItem.PerformClick()
                         Assert.Equal("doc." & ext, UI.Main.tbcMain.SelectedTab.Text.Trim())
                         Assert.False(Tab().IsModified)
                     Next
                     Assert.Equal("Bold plain", File.ReadAllText(Path.Combine(dir, "doc.txt")))
                     ' After the loop the tab's file is doc.ertf, so the typed "Saved " reaches
                     ' only that file.
                     Pick(0, 0)
                     Enter("Saved ")
                     UI.Main.SaveToolStripMenuItem.PerformClick()
                     For Each ext In {"txt", "rtf", "ertf"}
                         UI.PickFile(Path.Combine(dir, "doc." & ext))
                         UI.Main.OpenInNewTabToolStripMenuItem.PerformClick()
                         Dim tc = Tab().txcMain
                         Assert.Equal(If(ext = "ertf", "Saved Bold plain", "Bold plain"), tc.Text)
                         tc.Select(tc.Text.IndexOf("Bold"), 4)
                         ' Bold survives in .rtf and .ertf, not in plain text.
                         Assert.Equal(ext <> "txt", tc.Selection.Bold)
                     Next
                 End Sub)
    End Sub

    ' One-character runs, the text's last character too, and words-only underline
    ' come back from an .rtf file.
    <Fact>
    Public Sub RtfKeepsOneCharacterRuns()
        InFolder(Sub(dir)
                     Dim t = Tab()
                     ' Offsets: X at 1, "Alpha beta gamma" from 4 to 20, Z at 21, the last
                     ' character.
                     Enter("aXb Alpha beta gamma Z")
                     Pick(1, 1)
                     t.btnBold.PerformClick()
                     Pick(4, 16)
                     t.SingleWordsOnlyToolStripMenuItem.PerformClick()
                     Pick(21, 1)
                     t.btnBold.PerformClick()
                     AnswerColour()
                     t.btnFontColour.PerformClick()
                     ' Picking Z again checks that the toolbar reads the run at the text's end.
                     Pick(21, 1)
                     Assert.True(t.btnBold.Checked)
                     UI.PickFile(Path.Combine(dir, "x.rtf"))
                     UI.Main.SaveAsToolStripMenuItem.PerformClick()
                     UI.PickFile(Path.Combine(dir, "x.rtf"))
                     UI.Main.OpenInNewTabToolStripMenuItem.PerformClick()
                     Dim s = Tab().txcMain.Selection
                     ' The runs are checked in the reopened tab; b at 2 shows the bold of X ended
                     ' after one character.
                     Pick(1, 1)
                     Assert.True(s.Bold)
                     Pick(2, 1)
                     Assert.False(s.Bold)
                     Pick(4, 16)
                     Assert.Equal(FontUnderlineStyle.SingleWordsOnly, s.Underline)
                     Pick(21, 1)
                     Assert.True(s.Bold)
                     Assert.Equal(LightRed, s.ForeColor.ToArgb())
                 End Sub)
    End Sub

    ' .ertf keeps each run's format and each paragraph's alignment, as HTML.
    <Fact>
    Public Sub ErtfKeepsFormatting()
        InFolder(Sub(dir)
                     Dim t = Tab(), y = Path.Combine(dir, "y.ertf")
                     ' "Bold" runs from 6 to 10 and "Red" from 15 to 18, in the second paragraph.
                     Enter("Plain Bold end" & vbLf & "Red line")
                     Pick(6, 4)
                     t.btnBold.PerformClick()
                     t.cmbFontSize.SelectedItem = "14"
                     Pick(15, 3)
                     AnswerColour()
                     t.btnFontColour.PerformClick()
                     ' Center applies to the paragraph holding the selection, the second one.
                     t.btnCenterAlign.PerformClick()
                     UI.PickFile(y)
                     UI.Main.SaveAsToolStripMenuItem.PerformClick()
                     Dim html = File.ReadAllText(y)
                     ' The HTML holds the size on a tag around <b>Bold</b>, and the centred
                     ' paragraph a span with colour #FF8080, the hex form of LightRed.
                     Assert.Matches("font-size:14pt[^>]*><b>Bold</b>", html)
                     Assert.Matches("<p style=""text-align:center""><span [^>]*color:#FF8080"">Red</span>", html)
                     UI.PickFile(y)
                     UI.Main.OpenInNewTabToolStripMenuItem.PerformClick()
                     Dim s = Tab().txcMain.Selection
                     Assert.Equal("Plain Bold end" & vbLf & "Red line", Tab().txcMain.Text)
                     Pick(6, 4)
                     Assert.True(s.Bold)
                     ' 280 twentieths of a point is 14 points.
                     Assert.Equal(280, s.FontSize)
                     Pick(15, 3)
                     Assert.Equal(LightRed, s.ForeColor.ToArgb())
                     Assert.Equal(TXTextControl.HorizontalAlignment.Center, s.ParagraphFormat.Alignment)
                     Pick(0, 5)
                     Assert.False(s.Bold)
                 End Sub)
    End Sub

    ' Image scaling is saved and read back; a file that is no image is not inserted.
    <Fact>
    Public Sub ScalesImagesAndRefusesOthers()
        InFolder(Sub(dir)
                     Dim png = Path.Combine(dir, "dot.png"), fake = Path.Combine(dir, "fake.png"), rtf = Path.Combine(dir, "p.rtf")
                     Using b As New Bitmap(4, 3)
                         b.Save(png, Imaging.ImageFormat.Png)
                     End Using
                     ' A .png file that holds text.
                     File.WriteAllText(fake, "not a picture")
                     Dim t = Tab(), tc = t.txcMain
                     UI.PickFile(png)
                     Choose(t.btnInsert, "Image")
                     UI.PickFile(fake)
                     Choose(t.btnInsert, "Image")
                     ' The fake file added no image.
                     Assert.Single(tc.Images.Cast(Of Object))
                     UI.Answer(Sub(w)
                                   ' The attributes dialog edits the image through a PropertyGrid;
                                   ' the scaling is set on its selected object.
                                   Dim img = DirectCast(UI.Find(Of PropertyGrid)(w).First().SelectedObject, TXTextControl.Image)
                                   img.HorizontalScaling = 50
                                   img.VerticalScaling = 200
                                   UI.Click(w, "OK")
                               End Sub)
                     Choose(t.btnFormat, "Image...")
                     UI.PickFile(rtf)
                     UI.Main.SaveAsToolStripMenuItem.PerformClick()
                     ' picwgoal and pichgoal are RTF sizes in twips: at 96 dots per inch the 4 × 3
                     ' bitmap is 60 × 45 twips, and 50 % and 200 % give 30 and 90.
                     Assert.Contains("\picwgoal30\pichgoal90 ", File.ReadAllText(rtf))
                     UI.PickFile(rtf)
                     UI.Main.OpenInNewTabToolStripMenuItem.PerformClick()
                     Dim img2 = Tab().txcMain.Images.Cast(Of TXTextControl.Image).Single()
                     Assert.Equal(50, img2.HorizontalScaling)
                     Assert.Equal(200, img2.VerticalScaling)
                 End Sub)
    End Sub

    ' Save As without an extension adds .ertf.
    <Fact>
    Public Sub SaveAsAddsTheExtension()
        InFolder(Sub(dir)
                     Enter("Text")
                     UI.PickFile(Path.Combine(dir, "out3"))
                     UI.Main.SaveAsToolStripMenuItem.PerformClick()
                     ' "out3" has no extension, so .ertf is appended.
                     Assert.True(File.Exists(Path.Combine(dir, "out3.ertf")))
                 End Sub)
    End Sub

    ' Append to current adds a file's text at the input position, a change to the document.
    <Fact>
    Public Sub AppendsAFile()
        InFolder(Sub(dir)
                     Dim a = Path.Combine(dir, "add.txt"), doc = Path.Combine(dir, "doc.txt")
                     File.WriteAllText(a, "one" & Environment.NewLine & "two")
                     File.WriteAllText(doc, "Start end")
                     UI.PickFile(doc)
                     UI.Main.OpenInCurrentTabToolStripMenuItem.PerformClick()
                     ' The input position after "Start ".
                     Tab().txcMain.Select(6, 0)
                     UI.PickFile(a)
                     UI.Main.AppendTextToolStripMenuItem.PerformClick()
                     ' The appended text's line break comes back as a single vbLf.
                     Assert.Equal("Start one" & vbLf & "twoend", Tab().txcMain.Text)
                     Assert.True(Tab().IsModified)
                     ' The file is closed again: it can be written.
                     File.WriteAllText(a, "")
                 End Sub)
    End Sub

    ' Reload Document asks first; No keeps the changes, Yes reads the file again.
    <Fact>
    Public Sub ReloadsFromDisk()
        InFolder(Sub(dir)
                     Dim a = Path.Combine(dir, "a.rtf")
                     File.WriteAllText(a, "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0 On disk}")
                     UI.PickFile(a)
                     UI.Main.OpenInCurrentTabToolStripMenuItem.PerformClick()
                     Enter("Changed ")
                     ' No on the reload question keeps the typed "Changed "; Yes reads the file
                     ' again and clears the modified state.
                     UI.Press("No")
                     UI.Main.ReloadDocumentToolStripMenuItem.PerformClick()
                     Assert.Equal("Changed On disk", Tab().txcMain.Text)
                     UI.Press("Yes")
                     UI.Main.ReloadDocumentToolStripMenuItem.PerformClick()
                     Assert.Equal("On disk", Tab().txcMain.Text)
                     Assert.False(Tab().IsModified)
                 End Sub)
    End Sub

    ' Print Preview shows the document, Page Setup turns the page, Print starts at the
    ' margins and puts every word on the PDF, a long paragraph over two pages in rows that fit
    ' whole within the margins, and a new page after.
    <Fact>
    Public Sub PrintsPreviewsAndSetsUpPages()
        ' 1000 words, "w1" to "w1000", enough for the paragraph to fill more than one page; first
        ' and lowest receive print positions through ByRef arguments.
        Dim words = String.Join(" ", Enumerable.Range(1, 1000).Select(Function(i) "w" & i)), first As PointF, lowest As Single
        UI.Fresh(1)
        UI.Run(Sub()
                   Enter(words)
                   Choose(Tab().btnInsert, "New page")
                   Enter("Printed")
                   Dim shown As String = Nothing
                   UI.Answer(Sub(w)
                                 ' The preview closes at once after its document name is recorded;
                                 ' the name must match the tab text.
                                 shown = DirectCast(w, PrintPreviewDialog).Document.DocumentName
                                 w.Close()
                             End Sub)
                   UI.Main.PrintPreviewToolStripMenuItem.PerformClick()
                   Assert.Equal(UI.Main.tbcMain.SelectedTab.Text, shown)
                   UI.Answer(Sub(w)
                                 ' The Landscape radio button is found by its text with mnemonics
                                 ' removed.
                                 UI.Find(Of RadioButton)(w).First(Function(r) r.Text.Replace("&", "") = "Landscape").Checked = True
                                 UI.Click(w, "OK")
                             End Sub)
                   UI.Main.PageSetupToolStripMenuItem.PerformClick()
                   Dim section = Tab().txcMain.Selection.SectionFormat
                   Assert.True(section.Landscape)
                   ' Landscape swaps the page size, so its width exceeds its height.
                   Assert.True(section.PageSize.Width > section.PageSize.Height)
               End Sub)
        ' Printing runs outside Run; pages holds one text per printed page, as the join and count
        ' checks need.
        Dim pages = UI.Printed(Sub()
                                   UI.Press("OK")
                                   UI.Main.PrintToolStripMenuItem.PerformClick()
                               End Sub, first, lowest)
        Assert.Equal(words & " Printed", String.Join(" ", pages))
        ' Three pages: the long paragraph over two, and Printed alone on the third after the page
        ' break.
        Assert.Equal({"Printed", 3}, {pages.Last(), pages.Length})
        ' 72 points is an inch, so the first text sits at the margin within a small tolerance.
        Assert.InRange(first.X, 70, 76)
        Assert.InRange(first.Y, 70, 76)
        ' Letter turned is 612 points high; the bottom margin is an inch.
        Assert.InRange(lowest, 500, 540)
    End Sub

    ' Zoom in, out and reset from the View menu with the label following; rich text always wraps.
    <Fact>
    Public Sub ZoomsAndAlwaysWraps()
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim t = Tab(), m = UI.Main
                   m.ZoomInToolStripMenuItem.PerformClick()
                   m.ZoomInToolStripMenuItem.PerformClick()
                   ' Two steps of 10 from 100.
                   Assert.Equal("120", t.lblZoomLevel.Text)
                   m.ZoomOutToolStripMenuItem.PerformClick()
                   Assert.Equal("110", t.lblZoomLevel.Text)
                   m.ResetZoomToolStripMenuItem.PerformClick()
                   Assert.Equal("100", t.lblZoomLevel.Text)
                   Assert.Equal(100, t.txcMain.ZoomFactor)
                   m.ViewToolStripMenuItem.HideDropDown()
                   ' The main menu sets the tab's status-bar button, which keeps the choice.
                   m.ShowStatusBarToolStripMenuItem.PerformClick()
                   ' The setting turned off with the status bar.
                   Assert.False(App.Settings.ShowStatusBar)
                   ' wrap keeps the checked state so that the check after the click can show it
                   ' unchanged.
                   Dim wrap = m.WordWrapToolStripMenuItem.Checked, said As String = Nothing
                   UI.Answer(Sub(w)
                                 said = w.Text
                                 UI.Click(w, "Got it")
                             End Sub)
                   m.WordWrapToolStripMenuItem.PerformClick()
                   ' A message titled Wordwrap answers the click, and word wrap stays as it was
                   ' for rich text.
                   Assert.Equal("Wordwrap", said)
                   Assert.Equal(wrap, m.WordWrapToolStripMenuItem.Checked)
               End Sub)
    End Sub
End Class
