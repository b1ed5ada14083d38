Imports System.Reflection

Public Class MainWindowTests
    ''' <summary>
    ''' Directory of the assembly that holds MainForm; CheckForUpdates expects the downloaded setup
    ''' file to land here and deletes it from here afterwards.
    ''' </summary>
    Private Shared ReadOnly Folder As String = Path.GetDirectoryName(GetType(MainForm).Assembly.Location)

    Private Shared Function Code() As CodeEditor
        ' Takes the first control of the selected tab as a CodeEditor; DirectCast throws
        ' InvalidCastException when that tab holds another editor, so callers use it only while a
        ' code tab is selected.
        Return DirectCast(UI.Main.tbcMain.SelectedTab.Controls(0), CodeEditor)
    End Function

    ''' <summary>Clicks the close mark of tab Index as the mouse does.</summary>
    Private Shared Sub CloseMark(Index As Integer)
        Dim r As Rectangle = UI.Main.tbcMain.GetTabRect(Index)
        ' OnMouseUp is protected, so it is found on Control by reflection and invoked on the tab
        ' control, where its override runs as for a real click. The point is 11 pixels left of the
        ' tab's right edge at half its height: a tab rectangle with Right 120, Top 0 and Height 24
        ' gives (109, 12).
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(UI.Main.tbcMain, {New MouseEventArgs(MouseButtons.Left, 1, r.Right - 11, r.Top + r.Height \ 2, 0)})
    End Sub

    ''' <summary>Answers the next colour dialog with base colour N and returns it.</summary>
    Private Shared Sub PickColour(N As Integer, Picked As List(Of Color))
        UI.Answer(Sub(w)
                      ' Colour boxes are matched by type name and the Nth in search order is
                      ' taken; ElementAt throws if the dialog holds N or fewer of them.
                      Dim box As Control = UI.Find(Of Control)(w).Where(Function(c) c.GetType().Name = "SmallColorControl").ElementAt(N)
                      UI.Press(box)
                      ' InternalColor is read by reflection after the press, so Picked records the
                      ' colour the pressed box carries, which callers compare with what the
                      ' program applied.
                      Picked.Add(CType(box.GetType().GetProperty("InternalColor").GetValue(box), Color))
                      UI.Click(w, "OK")
                  End Sub)
    End Sub

    ''' <summary>Lets the window thread work until Done, 10 s at most.</summary>
    Private Shared Sub WaitUntil(Done As Func(Of Boolean))
        ' The deadline is fixed before the loop; on timeout the loop just ends and the caller's
        ' next assertion reports the failure.
        Dim limit As Date = Date.Now.AddSeconds(10)
        Do Until Done() OrElse Date.Now > limit
            ' DoEvents lets queued window messages run, such as a result posted back to the window
            ' thread; the short sleep keeps the loop from spinning.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Answers the next message boxes with Buttons, keeping what they said.</summary>
    Private Shared Sub Reply(Said As List(Of String), ParamArray Buttons As String())
        ' One handler per button, registered in the order given, so the first message box gets
        ' Buttons(0); each handler records the box's text before clicking, which lets callers
        ' count the boxes shown and compare their texts.
        For Each b As String In Buttons
            UI.Answer(Sub(w)
                          Said.Add(StartTests.Said(w))
                          UI.Click(w, b)
                      End Sub)
        Next
    End Sub

    Private Shared Sub Appcast(Cast As String, Version As Version, Url As String)
        ' A one-item RSS feed with the version and url elements the update check reads;
        ' Version.ToString gives the full dotted form that the messages also show.
        File.WriteAllText(Cast, "<rss><channel><item><version>" & Version.ToString() & "</version><url>" & Url & "</url></item></channel></rss>")
    End Sub

    ' A modified tab asks Yes/No/Cancel before its close mark, Close All or Exit closes it; Cancel keeps it and the program.
    <Fact>
    Public Sub ClosingAModifiedTabAsks()
        UI.Fresh(0)
        UI.Run(Sub()
                   Dim tabs As KRBTabControl.KRBTabControl = UI.Main.tbcMain, asked As String = Nothing
                   ' The first tab, unnamed 1, becomes modified; the menu click below opens a
                   ' second tab, so two tabs exist until the end of the test.
                   Code().ScintillaText.Text = "draft"
                   UI.Main.CodeEditorToolStripMenuItem.PerformClick()
                   UI.Answer(Sub(w)
                                 ' asked is set only if this handler ran on a CMsgBox, so the
                                 ' StartsWith check below proves the close mark asked before
                                 ' closing.
                                 asked = DirectCast(w, CMsgBox).lblMessage.Text
                                 UI.Click(w, "Cancel")
                             End Sub)
                   CloseMark(0)
                   Assert.StartsWith("Save changes to unnamed 1?", asked)
                   ' Cancel on the question left both tabs open.
                   Assert.Equal(2, tabs.TabCount)
                   ' Each answer is given before the action it meets: Cancel for Close All, Cancel
                   ' for Exit, then No for the second click on the close mark.
                   UI.Press("Cancel")
                   UI.Main.CloseAllDocumentsToolStripMenuItem.PerformClick()
                   Assert.Equal(2, tabs.TabCount)
                   UI.Press("Cancel")
                   UI.Main.ExitToolStripMenuItem.PerformClick()
                   ' Cancel on Exit keeps the window shown as well as the tab.
                   Assert.True(UI.Main.Visible)
                   Assert.Equal(2, tabs.TabCount)
                   UI.Press("No")
                   ' No closes unnamed 1 without saving and leaves unnamed 2 selected; that tab
                   ' was never modified, so Close All then closes it without a question and the
                   ' title shows the empty state.
                   CloseMark(0)
                   Assert.Equal("unnamed 2", tabs.SelectedTab.Text.Trim())
                   UI.Main.CloseAllDocumentsToolStripMenuItem.PerformClick()
                   Assert.Equal(0, tabs.TabCount)
                   Assert.Equal("MelmeNix - Empty", UI.Main.Text)
               End Sub)
    End Sub

    ' With the caret in an editor, Exit and Close All ask about each modified tab in turn and the window lives on.
    <Fact>
    Public Sub ClosingWithTheCaretInAnEditor()
        ' saved is the Save As target reached through the Yes answer; the folder is removed in
        ' Finally whatever the outcome.
        Dim dir As String = StartTests.TempDir(), saved As String = Path.Combine(dir, "draft.txt")
        UI.Fresh(0)
        Try
            UI.Run(Sub()
                       Dim tabs As KRBTabControl.KRBTabControl = UI.Main.tbcMain, asked As New List(Of String)
                       ' Three answers in order: No and Cancel for the two Exit questions, Yes for
                       ' the one Close All asks; the Split keeps only the text before the question
                       ' mark.
                       For Each b As String In {"No", "Cancel", "Yes"}
                           UI.Answer(Sub(w)
                                         asked.Add(DirectCast(w, CMsgBox).lblMessage.Text.Split("?"c)(0))
                                         UI.Click(w, b)
                                     End Sub)
                       Next
                       ' The file chosen when the Yes answer leads to Save As.
                       UI.PickFile(saved)
                       Code().ScintillaText.Text = "draft"
                       UI.Main.RichTextToolStripMenuItem.PerformClick()
                       Rich.Enter("a few words")
                       ' The caret goes into the rich-text editor before Exit, the case this test
                       ' covers.
                       Rich.Tab().txcMain.Focus()
                       UI.Main.ExitToolStripMenuItem.PerformClick()
                       UI.Main.Refresh()
                       ' Exit asks about the newer tab, unnamed 2, first; No moves on, and Cancel
                       ' on unnamed 1 stops the exit, so only these two questions precede the
                       ' check.
                       Assert.Equal({"Save changes to unnamed 2", "Save changes to unnamed 1"}, asked)
                       Assert.True(UI.Main.Visible)
                       ' Now the caret is in the code editor for Close All, which meets the
                       ' remaining Yes and saves unnamed 1's text to saved.
                       Code().ScintillaText.Focus()
                       UI.Main.CloseAllDocumentsToolStripMenuItem.PerformClick()
                       UI.Main.Refresh()
                       Assert.Equal(0, tabs.TabCount)
                       Assert.Equal("MelmeNix - Empty", UI.Main.Text)
                       ' Only the code editor's text reached the file, which shows the Yes went to
                       ' unnamed 1.
                       Assert.Equal("draft", File.ReadAllText(saved))
                   End Sub)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' Settings change the tab strip at once, OK keeps every choice, and the next start shows them.
    <Fact>
    Public Sub SettingsAreKept()
        UI.Fresh(0)
        UI.Run(Sub()
                   ' picked collects the colours of the pressed boxes in order, for comparison
                   ' with the tab strip and the stored settings.
                   Dim tabs As KRBTabControl.KRBTabControl = UI.Main.tbcMain, picked As New List(Of Color)
                   UI.Answer(Sub(w)
                                 Dim s As ConfigMan_GUI = DirectCast(w, ConfigMan_GUI)
                                 UI.Press(s.radRTE)
                                 s.cmbTheme.SelectedItem = "Office XP"
                                 UI.Press(s.chkHorizontalGradient)
                                 UI.Press(s.chkDrawHeader)
                                 UI.Press(s.chkOpenFileDialg)
                                 UI.Press(s.chkUpdates)
                                 ' Three colour answers for two buttons: as the assertions show,
                                 ' btnChangeColour uses the first two for the gradient start and
                                 ' end, btnTabTextColour the third for the selected tab's text.
                                 PickColour(5, picked)
                                 PickColour(20, picked)
                                 PickColour(33, picked)
                                 UI.Press(s.btnChangeColour)
                                 UI.Press(s.btnTabTextColour)
                                 ' These checks run while the dialog is still open, so they show
                                 ' the tab strip changing before OK.
                                 Assert.Equal(KRBTabControl.KRBTabControl.TabStyle.OfficeXP, tabs.TabStyles)
                                 Assert.Equal(Drawing2D.LinearGradientMode.Horizontal, tabs.TabGradient.GradientStyle)
                                 Assert.Equal(picked, {tabs.TabGradient.ColorStart, tabs.TabGradient.ColorEnd, tabs.TabGradient.TabPageSelectedTextColor})
                                 ' The close icon takes the same colour as the selected tab's
                                 ' text.
                                 Assert.Equal(picked(2), tabs.TabPageCloseIconColor)
                                 Assert.True(tabs.IsDrawHeader)
                                 UI.Click(w, "OK")
                             End Sub)
                   UI.Main.SettingsToolStripMenuItem.PerformClick()
                   ' OK closed the dialog.
                   Assert.False(App.Forms.ConfigMan_GUI.Visible)
                   ' Reload reads the stored values back, so the checks below see what was saved
                   ' rather than what is held in memory.
                   App.Settings.Reload()
                   With App.Settings
                       ' DefEdit 1 follows radRTE and theme 1 follows Office XP; the next line
                       ' shows the gradient and override boxes turned on and chkUpdates turning
                       ' the updater off.
                       Assert.Equal({1, 1}, {CInt(.DefEdit), .tbcMain_TabTheme})
                       Assert.Equal({True, True, False}, {.tbcMain_HorizonalGrad, .DefEdit_override, .UpdaterEnabled})
                       Assert.Equal(picked, {.tbcMain_TabColor1, .tbcMain_TabColor2, .tbcMain_TabTextColor})
                   End With
                   ' Start builds the main window again, so tabs is fetched anew; the old
                   ' reference belongs to the previous window.
                   StartTests.Start()
                   tabs = UI.Main.tbcMain
                   ' The stored default editor makes the first tab a rich-text editor.
                   Assert.IsType(Of RTE_Adv)(tabs.SelectedTab.Controls(0))
                   Assert.Equal(KRBTabControl.KRBTabControl.TabStyle.OfficeXP, tabs.TabStyles)
                   Assert.Equal(Drawing2D.LinearGradientMode.Horizontal, tabs.TabGradient.GradientStyle)
                   Assert.Equal(picked, {tabs.TabGradient.ColorStart, tabs.TabGradient.ColorEnd, tabs.TabPageCloseIconColor})
               End Sub)
    End Sub

    ' Apply keeps the choices and leaves the dialog open; Cancel keeps none made since, and the dialog shows the kept ones.
    <Fact>
    Public Sub SettingsApplyAndCancel()
        UI.Fresh(0)
        UI.Run(Sub()
                   UI.Answer(Sub(w)
                                 Dim s As ConfigMan_GUI = DirectCast(w, ConfigMan_GUI)
                                 UI.Press(s.radRTE)
                                 s.cmbTheme.SelectedItem = "VS 2010"
                                 ' Apply keeps the dialog open, and the reload shows the choices
                                 ' already stored: RTE gives DefEdit 1 and VS 2010 gives theme 2.
                                 UI.Click(w, "Apply")
                                 Assert.True(s.Visible)
                                 App.Settings.Reload()
                                 Assert.Equal({1, 2}, {CInt(App.Settings.DefEdit), App.Settings.tbcMain_TabTheme})
                                 UI.Press(s.radCodeEditor)
                                 s.cmbTheme.SelectedItem = "Default Style"
                                 ' Cancel after further changes must leave the applied values, as
                                 ' the check after the click shows.
                                 UI.Click(w, "Cancel")
                             End Sub)
                   UI.Main.SettingsToolStripMenuItem.PerformClick()
                   Assert.Equal({1, 2}, {CInt(App.Settings.DefEdit), App.Settings.tbcMain_TabTheme})
                   Dim shown As Boolean = False
                   UI.Answer(Sub(w)
                                 Dim s As ConfigMan_GUI = DirectCast(w, ConfigMan_GUI)
                                 ' The dialog is opened a second time to check that it shows the
                                 ' stored choices, not the cancelled ones.
                                 shown = s.radRTE.Checked AndAlso s.cmbTheme.SelectedItem = "VS 2010"
                                 UI.Click(w, "Cancel")
                             End Sub)
                   UI.Main.SettingsToolStripMenuItem.PerformClick()
                   Assert.True(shown)
               End Sub)
    End Sub

    ' Draw Header fills the strip beside the tabs with a hatch; unticked, the strip is plain again.
    <Fact>
    Public Sub DrawHeaderPaintsTheStrip()
        UI.Fresh(0)
        UI.Run(Sub()
                   Dim colours As New List(Of Integer)
                   For Each tick As Boolean In {True, False}
                       ' The dialog keeps its box between shows; the click then sets it to tick.
                       UI.Answer(Sub(w)
                                     ' Setting the box to the opposite value first makes the press
                                     ' leave it at tick, whatever state it kept from the previous
                                     ' show.
                                     DirectCast(w, ConfigMan_GUI).chkDrawHeader.Checked = Not tick
                                     UI.Press(DirectCast(w, ConfigMan_GUI).chkDrawHeader)
                                     UI.Click(w, "OK")
                                 End Sub)
                       UI.Main.SettingsToolStripMenuItem.PerformClick()
                       ' Refresh paints the tab strip before the screen is copied.
                       UI.Main.Refresh()
                       Dim t As Rectangle = UI.Main.tbcMain.GetTabRect(0)
                       Using shot As New Bitmap(60, t.Height - 4), g As Graphics = Graphics.FromImage(shot)
                           ' Copies a strip 60 pixels wide, starting 20 pixels right of the first
                           ' tab and 2 below its top, down to 2 above its bottom.
                           g.CopyFromScreen(UI.Main.tbcMain.PointToScreen(New Point(t.Right + 20, t.Top + 2)), Point.Empty, shot.Size)
                           ' Counts distinct colours by running i over every pixel, with column i
                           ' Mod 60 and row i \ 60; i = 125 reads column 5 of row 2.
                           colours.Add(Enumerable.Range(0, 60 * shot.Height).Select(Function(i) shot.GetPixel(i Mod 60, i \ 60)).Distinct().Count())
                       End Using
                   Next
                   ' A hatch shows two colours, a plain strip one.
                   Assert.Equal({2, 1}, colours)
               End Sub)
    End Sub

    ' About MelmeNix shows the name and version; OK closes it.
    <Fact>
    Public Sub AboutShowsNameAndVersion()
        UI.Fresh(0)
        UI.Run(Sub()
                   Dim shown As String = Nothing
                   UI.Answer(Sub(w)
                                 Dim about As AboutForm = DirectCast(w, AboutForm)
                                 ' Name and version label joined with a space; the expected text
                                 ' shows lblVersion carries the word Version before the number.
                                 shown = about.lblName.Text & " " & about.lblVersion.Text
                                 UI.Click(w, "OK")
                             End Sub)
                   UI.Main.AboutMelmeNixToolStripMenuItem.PerformClick()
                   Assert.Equal("MelmeNix Version " & App.Application.Info.Version.ToString(), shown)
                   ' OK closed the About form.
                   Assert.False(App.Forms.AboutForm.Visible)
               End Sub)
    End Sub

    ' Check for Updates says the program is up to date, offers a newer version and downloads it; the start offers it quietly.
    <Fact>
    Public Sub CheckForUpdates()
        UI.Fresh(0)
        Dim dir As String = StartTests.TempDir(), cast As String = Path.Combine(dir, "appcast.xml")
        Dim running As Version = GetType(MainForm).Assembly.GetName().Version
        Dim newer As New Version(running.Major, running.Minor, running.Build, running.Revision + 1)
        ' Where the download is expected: beside the program, not in the temp folder the feed
        ' points at.
        Dim setup As String = Path.Combine(Folder, "MelmeNixSetup.zip")
        ' The file offered for download; its content is compared after the copy.
        File.WriteAllText(Path.Combine(dir, "MelmeNixSetup.zip"), "new build")
        ' The earlier value is kept for Finally to restore; setting the variable points the
        ' program's feed reads at cast.
        Dim before As String = Environment.GetEnvironmentVariable("MELMENIX_APPCAST")
        Environment.SetEnvironmentVariable("MELMENIX_APPCAST", cast)
        Try
            UI.Run(Sub()
                       Dim said As New List(Of String)
                       ' A feed listing the running version, so nothing is newer.
                       Appcast(cast, running, "file://" & dir & "/MelmeNixSetup.zip")
                       Reply(said, "OK")
                       UI.Main.CheckForUpdatesToolStripMenuItem.PerformClick()
                       ' Messages are pumped until the one answer has been used, since the check's
                       ' message may come after the click returns.
                       WaitUntil(Function() said.Count = 1)
                       Assert.Equal("You are running the latest version (" & running.ToString() & ").", said.Last())

                       Appcast(cast, newer, "file://" & dir & "/MelmeNixSetup.zip")
                       ' Yes accepts the offer and OK dismisses the message about the saved file,
                       ' so said then holds three texts.
                       Reply(said, "Yes", "OK")
                       UI.Main.CheckForUpdatesToolStripMenuItem.PerformClick()
                       WaitUntil(Function() said.Count = 3)
                       Assert.Equal("Version " & newer.ToString() & " is available; you are running " & running.ToString() & "." & vbCrLf & "Download it now?", said(1))
                       Assert.Equal("The update was saved to " & setup & ".", said(2))
                       Assert.Equal("new build", File.ReadAllText(setup))

                       Reply(said, "No")
                       ' Start opens a new main window, whose check at start shows the same offer
                       ' as the manual one; No declines it.
                       StartTests.Start()
                       WaitUntil(Function() said.Count = 4)
                       Assert.Equal(said(1), said(3))
                   End Sub)
        Finally
            Environment.SetEnvironmentVariable("MELMENIX_APPCAST", before)
            ' The downloaded file lies outside dir, so it is deleted separately.
            File.Delete(setup)
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' An unreadable appcast is reported by the manual check; with the auto-updater off the start offers nothing.
    <Fact>
    Public Sub UpdateErrorsAndSwitchedOff()
        UI.Fresh(0)
        Dim dir As String = StartTests.TempDir(), cast As String = Path.Combine(dir, "appcast.xml")
        Dim before As String = Environment.GetEnvironmentVariable("MELMENIX_APPCAST")
        Environment.SetEnvironmentVariable("MELMENIX_APPCAST", cast)
        Try
            UI.Run(Sub()
                       Dim said As New List(Of String)
                       ' cast has not been written yet, so the feed cannot be read and the manual
                       ' check reports it.
                       Reply(said, "OK")
                       UI.Main.CheckForUpdatesToolStripMenuItem.PerformClick()
                       WaitUntil(Function() said.Count = 1)
                       ' StartsWith allows further text after the sentence.
                       Assert.StartsWith("The update information could not be read from " & cast & ".", said(0))

                       ' Version 99.0 is above the running one, so an enabled updater would offer
                       ' it at start.
                       Appcast(cast, New Version(99, 0), "file://" & dir & "/MelmeNixSetup.zip")
                       App.Settings.UpdaterEnabled = False
                       ' Restarts with the updater switched off.
                       StartTests.Start()
                       ' An offer shown meanwhile has no answer and fails the test.
                       Dim quiet As Date = Date.Now.AddSeconds(2)
                       WaitUntil(Function() Date.Now > quiet)
                   End Sub)
        Finally
            Environment.SetEnvironmentVariable("MELMENIX_APPCAST", before)
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
