Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic.ApplicationServices

Public Class StartTests
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Starts as the framework does: a new main window, the program's Startup handler
    ''' with Args, then the window shown. Settings are kept as they are.</summary>
    Friend Shared Sub Start(ParamArray Args As String())
        UI.Main.Dispose()
        App.Forms.OpenFile = Nothing
        Common.CancelClose = False
        GetType(WindowsFormsApplicationBase).GetMethod("OnStartup", Hidden).Invoke(New App.MyApplication(), {New StartupEventArgs(New ReadOnlyCollection(Of String)(Args))})
        UI.Main.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>A launch while the program runs, as the running instance receives it.</summary>
    Private Shared Sub NextInstance(ParamArray Args As String())
        GetType(WindowsFormsApplicationBase).GetMethod("OnStartupNextInstance", Hidden).Invoke(New App.MyApplication(), {New StartupNextInstanceEventArgs(New ReadOnlyCollection(Of String)(Args), True)})
        Application.DoEvents()
    End Sub

    Friend Shared Function TempDir() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "melmenix-start-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>The text of a MessageBox window.</summary>
    Friend Shared Function Said(w As Form) As String
        Return CStr(w.GetType().GetField("msgbox_text", Hidden).GetValue(w))
    End Function

    Private Shared Function Doc(Of T As Control)() As T
        Return DirectCast(UI.Main.tbcMain.SelectedTab.Controls(0), T)
    End Function

    Private Shared ReadOnly Program As String = Path.Combine(Path.GetDirectoryName(GetType(MainForm).Assembly.Location), "MelmeNix.exe")

    ''' <summary>Runs the built program under Mono on this display; its own user name keys its
    ''' single-instance pipe, so no other running copy takes the launch.</summary>
    Private Shared Function Launch(ParamArray Args As String()) As Process
        Dim info As New ProcessStartInfo("mono", """" & Program & """ " & String.Join(" ", Args)) With {.UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("MELMENIX_APPCAST") = "/nonexistent/appcast.xml"
        info.EnvironmentVariables("USER") = "melmenix" & Guid.NewGuid().ToString("N")
        Return Process.Start(info)
    End Function

    ''' <summary>The ids of the windows on this display titled Title (trailing spaces may follow).</summary>
    Private Shared Function Windows(Title As String) As String()
        Dim info As New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using x As Process = Process.Start(info)
            Return Regex.Matches(x.StandardOutput.ReadToEnd(), "(0x[0-9a-f]+) """ & Title & " *""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
        End Using
    End Function

    ''' <summary>Launches the program with Args; True once a new window titled Title shows (30 s at most).</summary>
    Private Shared Function Shows(Title As String, ParamArray Args As String()) As Boolean
        Dim before As String() = Windows(Title)
        Using p As Process = Launch(Args)
            Try
                For i As Integer = 1 To 150
                    If Windows(Title).Except(before).Any() Then Return True
                    Threading.Thread.Sleep(200)
                Next
                Return False
            Finally
                If Not p.HasExited Then p.Kill()
                p.WaitForExit()
            End Try
        End Using
    End Function

    ' The built program starts under Mono and shows its main window.
    <Fact>
    Public Sub ProgramShowsItsWindow()
        Assert.True(Shows("MelmeNix - unnamed 1"), "No main window")
    End Sub

    ' A start opens one tab of the default editor with the saved tab look and window bounds; closing stores the bounds.
    <Fact>
    Public Sub StartRestoresTheLastRun()
        UI.Run(Sub()
                   App.Settings.Reset()
                   With App.Settings
                       .DefEdit = 1 : .tbcMain_TabTheme = 2 : .tbcMain_HorizonalGrad = True
                       .tbcMain_TabColor1 = Color.Khaki : .tbcMain_TabColor2 = Color.Teal : .tbcMain_TabTextColor = Color.Navy
                       .LastWindowPos = New Point(40, 30) : .LastWindowSize = New Size(700, 500)
                   End With
                   Start()
                   With UI.Main.tbcMain
                       Assert.Equal(1, .TabCount)
                       Assert.IsType(Of RTE_Adv)(.SelectedTab.Controls(0))
                       Assert.Equal("MelmeNix - unnamed 1", UI.Main.Text.TrimEnd())
                       Assert.Equal(KRBTabControl.KRBTabControl.TabStyle.VS2010, .TabStyles)
                       Assert.Equal(Drawing2D.LinearGradientMode.Horizontal, .TabGradient.GradientStyle)
                       Assert.Equal({Color.Khaki, Color.Teal, Color.Navy, Color.Navy}, {.TabGradient.ColorStart, .TabGradient.ColorEnd, .TabGradient.TabPageSelectedTextColor, .TabPageCloseIconColor})
                   End With
                   Assert.Equal(New Rectangle(40, 30, 700, 500), UI.Main.Bounds)
                   UI.Main.Bounds = New Rectangle(60, 50, 800, 550)
                   UI.Main.Close()
                   App.Settings.Reload()
                   Assert.Equal(New Rectangle(60, 50, 800, 550), New Rectangle(App.Settings.LastWindowPos, App.Settings.LastWindowSize))
                   Assert.Equal(FormWindowState.Normal, App.Settings.LastWindowState)
               End Sub)
    End Sub

    ' On a first start every setting has its default; the close's Save keeps them, so the next start has the same tab colours.
    <Fact>
    Public Sub DefaultsSurviveARestart()
        ' No user.config, as on a first start: Mono keeps the runner's under <company>/<exe>_*/.
        Dim exe As String = Path.GetFileName(Assembly.GetEntryAssembly().Location)
        For Each d In Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)).GetDirectories().SelectMany(Function(c) c.GetDirectories(exe & "_*"))
            File.Delete(Path.Combine(d.FullName, "user.config"))
        Next
        UI.Run(Sub()
                   App.Settings.Reload()
                   Start()
                   UI.Main.Close()
                   App.Settings.Reload()
                   Start()
                   With UI.Main.tbcMain
                       Assert.Equal({Color.White, Color.Gainsboro, Color.Black, Color.Black}, {.TabGradient.ColorStart, .TabGradient.ColorEnd, .TabGradient.TabPageSelectedTextColor, .TabPageCloseIconColor})
                   End With
               End Sub)
    End Sub

    ' A file on the command line: the Open File dialog asks which editor and the file opens in it; "don't show again" opens straight away.
    <Fact>
    Public Sub StartWithAFile()
        Dim dir As String = TempDir()
        Try
            Dim rtf As String = Path.Combine(dir, "letter.rtf"), txt As String = Path.Combine(dir, "list.txt")
            File.WriteAllText(rtf, "{\rtf1 Dear reader}")
            File.WriteAllText(txt, "milk, eggs")
            UI.Run(Sub()
                       App.Settings.Reset()
                       UI.Answer(Sub(w)
                                     Assert.Equal("MelmeNix - Open File 'letter.rtf'", w.Text)
                                     Assert.True(DirectCast(w, OpenFile).radRTE.Checked)
                                     UI.Press(DirectCast(w, OpenFile).chkSetDefault)
                                     UI.Click(w, "Load File")
                                 End Sub)
                       Start(rtf)
                       Assert.Equal(1, UI.Main.tbcMain.TabCount)
                       Assert.Equal("letter.rtf", UI.Main.tbcMain.SelectedTab.Text.Trim())
                       Assert.Equal("Dear reader", Doc(Of RTE_Adv).txcMain.Text)
                       ' The choice is kept for rich-text files; the one for plain files stays.
                       Assert.Equal({0, 1}, {App.Settings.DefEdit_open_cde, App.Settings.DefEdit_open_rte})

                       Start(txt)
                       Assert.Equal(1, UI.Main.tbcMain.TabCount)
                       Assert.Equal("milk, eggs", Doc(Of CodeEditor).ScintillaText.Text)
                       Assert.Equal("MelmeNix - list.txt", UI.Main.Text)
                   End Sub)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' The editor picked in the Open File dialog takes the file; Cancel opens nothing.
    <Fact>
    Public Sub OpenFileDialogChoiceAndCancel()
        Dim dir As String = TempDir()
        Try
            Dim rtf As String = Path.Combine(dir, "memo.rtf")
            File.WriteAllText(rtf, "{\rtf1 Memo}")
            UI.Run(Sub()
                       App.Settings.Reset()
                       UI.Answer(Sub(w)
                                     UI.Press(DirectCast(w, OpenFile).radCodeEditor)
                                     UI.Click(w, "Load File")
                                 End Sub)
                       Start(rtf)
                       Assert.Equal("{\rtf1 Memo}", Doc(Of CodeEditor).ScintillaText.Text)
                       Assert.Equal("memo.rtf", UI.Main.tbcMain.SelectedTab.Text.Trim())
                       ' Next time the dialog shows its recommendation, and that is what opens.
                       UI.Press("Load File")
                       Start(rtf)
                       Assert.Equal("Memo", Doc(Of RTE_Adv).txcMain.Text)
                       UI.Press("Cancel")
                       Start(rtf)
                       Assert.Equal(1, UI.Main.tbcMain.TabCount)
                       Assert.Equal("unnamed 1", UI.Main.tbcMain.SelectedTab.Text.Trim())
                   End Sub)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' /clean_postupdate deletes the updater extractor beside the program and reports the update.
    <Fact>
    Public Sub CleanAfterUpdate()
        Dim extractor As String = Path.Combine(Path.GetDirectoryName(Program), "MelmeNix1030.exe")
        File.WriteAllText(extractor, "")
        Try
            Assert.True(Shows("Update Sucessful", "/clean_postupdate"), "No update message")
            Assert.False(File.Exists(extractor))
        Finally
            File.Delete(extractor)
        End Try
    End Sub

    ' A second launch hands its file to the running window in a new tab; without a file it says the program runs.
    <Fact>
    Public Sub SecondLaunch()
        Dim dir As String = TempDir()
        Try
            Dim txt As String = Path.Combine(dir, "todo.txt")
            File.WriteAllText(txt, "call Bob")
            UI.Fresh(0)
            UI.Run(Sub()
                       UI.Press("Load File")
                       NextInstance(txt)
                       Assert.Equal(2, UI.Main.tbcMain.TabCount)
                       Assert.Equal("todo.txt", UI.Main.tbcMain.SelectedTab.Text.Trim())
                       Assert.Equal("call Bob", Doc(Of CodeEditor).ScintillaText.Text)
                       Dim message As String = Nothing
                       UI.Answer(Sub(w)
                                     message = w.Text & ": " & Said(w)
                                     UI.Click(w, "OK")
                                 End Sub)
                       NextInstance()
                       Assert.Equal("MelmeNix: MelmeNix is already running.", message)
                       Assert.Equal(2, UI.Main.tbcMain.TabCount)
                   End Sub)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' With "don't show again" a second launch opens its file at once, a .rtf in a rich-text tab.
    <Fact>
    Public Sub SecondLaunchWithoutDialog()
        Dim dir As String = TempDir()
        Try
            Dim rtf As String = Path.Combine(dir, "notes.rtf")
            File.WriteAllText(rtf, "{\rtf1 Notes}")
            UI.Fresh(0)
            UI.Run(Sub()
                       App.Settings.DefEdit_override = True
                       NextInstance(rtf)
                       Assert.Equal(2, UI.Main.tbcMain.TabCount)
                       Assert.Equal("notes.rtf", UI.Main.tbcMain.SelectedTab.Text.Trim())
                       Assert.Equal("Notes", Doc(Of RTE_Adv).txcMain.Text)
                   End Sub)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
