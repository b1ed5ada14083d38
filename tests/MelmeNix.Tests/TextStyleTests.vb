Imports TXTextControl

Public Class TextStyleTests
    ''' <summary>
    ''' Folder the style windows read, beside the program; tests write their .cxstl files here, and
    ''' SaysWhenTheFolderCannotBeMade briefly puts a plain file at this path instead.
    ''' </summary>
    Private Shared ReadOnly Dir As String = Path.Combine(Application.StartupPath, "Styles")

    ''' <summary>Runs Work on a fresh rich-text tab, then closes the style windows and deletes
    ''' the tests' styles (all named zzRte...).</summary>
    Private Shared Sub Styled(Work As Action)
        ' Fresh sits inside the Try so the cleanup below still runs when setting up the tab fails.
        Try
            UI.Fresh(1)
            UI.Run(Work)
        Finally
            UI.Run(Sub()
                       ' Reverse closes the most recently opened window first, so an edit dialog
                       ' goes before the styles window behind it; ToList copies the list because
                       ' closing a form changes OpenForms while it is being walked.
                       For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is TextStyles OrElse TypeOf x Is TextStyle_EditDialog).Reverse().ToList()
                           f.Close()
                       Next
                   End Sub)
            ' This runs only after the windows are closed. It removes only files starting zzRte,
            ' so other styles in the folder are kept. When Dir is a plain file, Directory.Exists
            ' is false and nothing is deleted.
            If Directory.Exists(Dir) Then Array.ForEach(Directory.GetFiles(Dir, "zzRte*"), AddressOf File.Delete)
        End Try
    End Sub

    ''' <summary>Opens the styles window from the Format menu, with the style Lines saved first.</summary>
    Private Shared Function Open(Optional Lines As String() = Nothing) As TextStyles
        Choose(Tab().btnFormat, "Format Text Style")
        Dim ts = App.Forms.TextStyles
        If Lines IsNot Nothing Then
            ' The file is named after the style's first line, which holds the style name. For
            ' {"zzRteBody", ...} this writes zzRteBody.cxstl.
            File.WriteAllLines(Path.Combine(Dir, Lines(0) & ".cxstl"), Lines)
            ' Refresh makes the window list the file written behind its back, and the selection
            ' lets the next button act on it.
            UI.Press(ts.btnRefresh)
            ts.lstStyles.SelectedItem = Lines(0) & ".cxstl"
        End If
        Return ts
    End Function

    Private Shared Function Listed(ts As TextStyles) As IEnumerable(Of String)
        ' Only the tests' own styles are kept, so styles already in the folder don't upset the
        ' equality checks.
        Return ts.lstStyles.Items.Cast(Of String).Where(Function(n) n.StartsWith("zzRte"))
    End Function

    ' A new style made from the document's selection, named in the input box, is listed;
    ' with no name given nothing is saved and the window stays.
    <Fact>
    Public Sub CreatesAStyleFromTheSelection()
        Styled(Sub()
                   Enter("Hello big world")
                   Pick(0, 5)
                   Tab().btnBold.PerformClick()
                   Tab().txcMain.Selection.Strikeout = True
                   Tab().cmbFontSize.SelectedItem = "14"
                   Tab().btnCenterAlign.PerformClick()
                   Dim ts = Open()
                   UI.Press(ts.btnCreateStyle)
                   Dim ed = App.Forms.TextStyle_EditDialog
                   UI.Press(ed.btnGetFromDocument)
                   ' Queued answers go to modal windows in the order those windows open. Here the
                   ' name box that btnOK opens gets Cancel, so the edit window must stay open.
                   UI.Press("Cancel")
                   UI.Press(ed.btnOK)
                   Assert.True(ed.Visible)
                   Assert.False(File.Exists(Path.Combine(Dir, "cx.False.cxstl")))
                   Dim asked As String = Nothing
                   ' The handler records the box's title and types the name, and the OK queued
                   ' next answers the window that opens after it.
                   UI.Answer(Sub(w)
                                 asked = w.Text
                                 Reply(w, "zzRteHeading")
                             End Sub)
                   UI.Press("OK")
                   UI.Press(ed.btnOK)
                   Assert.Equal("New Style", asked)
                   Assert.Equal({"zzRteHeading.cxstl"}, Listed(ts))
                   ' The count label counts every listed style, not only the zzRte ones, so it is
                   ' compared with Items.Count.
                   Assert.Equal(ts.lstStyles.Items.Count.ToString(), ts.lblStyleNum.Text)
                   Dim saved = File.ReadAllLines(Path.Combine(Dir, "zzRteHeading.cxstl"))
                   Assert.Equal({"zzRteHeading", "Bold, Strikeout, None"}, saved.Take(2))
                   Assert.EndsWith(", 14", saved(2))
                   Assert.Equal("Center", saved(5))
               End Sub)
    End Sub

    ' Modify opens a style in the edit window and saves the change under its own name.
    <Fact>
    Public Sub ModifiesAStyle()
        Styled(Sub()
                   Dim ts = Open({"zzRteBody", "Regular, None", "Arial, 12", "Black", "White", "Left", "None"})
                   UI.Press(ts.btnEdit)
                   Dim ed = App.Forms.TextStyle_EditDialog
                   Assert.True(ed.radLeft.Checked)
                   UI.Press(ed.radRight)
                   UI.Press("OK")
                   UI.Press(ed.btnOK)
                   Assert.Equal({"zzRteBody.cxstl"}, Listed(ts))
                   Dim saved = File.ReadAllLines(Path.Combine(Dir, "zzRteBody.cxstl"))
                   Assert.Equal("zzRteBody", saved(0))
                   Assert.Equal("Right", saved(5))
               End Sub)
    End Sub

    ' Rename, where Cancel keeps the old name; Delete after Yes.
    <Fact>
    Public Sub RenamesAndDeletesAStyle()
        Styled(Sub()
                   Dim ts = Open({"zzRteOld", "Regular, None", "Arial, 12", "Black", "White", "Left", "None"})
                   ' Cancel is queued before Rename is pressed, so the rename box is dismissed and
                   ' the old name must remain.
                   UI.Press("Cancel")
                   UI.Press(ts.btnRename)
                   Assert.Equal({"zzRteOld.cxstl"}, Listed(ts))
                   UI.Answer(Sub(w) Reply(w, "zzRteNew"))
                   UI.Press("OK")
                   UI.Press(ts.btnRename)
                   Assert.Equal({"zzRteNew.cxstl"}, Listed(ts))
                   Assert.True(File.Exists(Path.Combine(Dir, "zzRteNew.cxstl")))
                   ts.lstStyles.SelectedItem = "zzRteNew.cxstl"
                   ' Yes answers the delete question, and OK answers the window that follows it.
                   UI.Press("Yes")
                   UI.Press("OK")
                   UI.Press(ts.btnDelete)
                   Assert.Empty(Listed(ts))
                   Assert.False(File.Exists(Path.Combine(Dir, "zzRteNew.cxstl")))
               End Sub)
    End Sub

    ' Apply sets the style on the selection, strikeout and words-only underline included.
    <Fact>
    Public Sub AppliesAStyleToTheSelection()
        Styled(Sub()
                   ' The first listed face is used, so the font named in the style file exists on
                   ' this machine.
                   Dim face = Tab().cmbFonts.Items(0).ToString()
                   Enter("Hello big world")
                   Pick(6, 9)
                   Dim ts = Open({"zzRteLink", "Bold, Strikeout, SingleWordsOnly", face & ", 12", "Blue", "White", "Right", "None"})
                   UI.Press(ts.btnOK)
                   Assert.False(ts.Visible)
                   Dim s = Tab().txcMain.Selection
                   Assert.True(s.Bold AndAlso s.Strikeout)
                   Assert.Equal(FontUnderlineStyle.SingleWordsOnly, s.Underline)
                   Assert.Equal(face, s.FontName)
                   ' The 12 written in the file reads back as 240, that is 12 × 20, in twentieths
                   ' of a point.
                   Assert.Equal(240, s.FontSize)
                   Assert.Equal(Color.Blue.ToArgb(), s.ForeColor.ToArgb())
                   Assert.Equal(TXTextControl.HorizontalAlignment.Right, s.ParagraphFormat.Alignment)
               End Sub)
    End Sub

    ' The styles window says so when its folder can't be made, and closes.
    <Fact>
    Public Sub SaysWhenTheFolderCannotBeMade()
        ' The real folder is moved aside, and a plain file is put at its path so that creating the
        ' folder fails.
        Dim aside = Dir & ".aside"
        If Directory.Exists(Dir) Then Directory.Move(Dir, aside)
        File.WriteAllText(Dir, "")
        Try
            Styled(Sub()
                       Dim said As String = Nothing
                       UI.Answer(Sub(w)
                                     said = w.Text
                                     UI.Click(w, "OK")
                                 End Sub)
                       ' Choose is called directly rather than through Open, because the window is
                       ' expected to report the failure and close.
                       Choose(Tab().btnFormat, "Format Text Style")
                       Assert.Equal("Rich Text Styles", said)
                       Assert.False(App.Forms.TextStyles.Visible)
                   End Sub)
        Finally
            ' The placeholder file must go first, or moving the folder back onto its path fails.
            File.Delete(Dir)
            If Directory.Exists(aside) Then Directory.Move(aside, Dir)
        End Try
    End Sub
End Class
