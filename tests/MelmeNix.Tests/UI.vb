Imports System.Threading
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests' window work runs on one thread with its own message loop, as the program's main
''' thread does; My.Forms keeps its default forms per thread, so every test meets the same
''' MainForm. Modal windows the program opens are answered in order from a timer on that thread.
''' </summary>
Friend Module UI
    Private Host As Control
    Private WithEvents Poll As Windows.Forms.Timer
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Answered As New HashSet(Of Form)
    Private Unanswered As String
    Private Failed As Exception
    Private Waited As Integer

    Public ReadOnly Property Main As MainForm
        Get
            Return App.Forms.MainForm
        End Get
    End Property

    ''' <summary>Runs Work on the window thread; fails on its exception, on a window nobody
    ''' answered and on an answer no window took.</summary>
    Public Sub Run(Work As Action)
        If Host Is Nothing Then Start()
        Dim failure As Exception = Nothing
        Host.Invoke(Sub()
                        Try
                            Work()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        Dim left As Integer = Answers.Count, shut As String = Unanswered
        If failure Is Nothing Then failure = Failed
        Answers.Clear()
        Unanswered = Nothing
        Failed = Nothing
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
        Assert.True(shut Is Nothing, "No answer for the window """ & shut & """")
        Assert.True(left = 0, left & " window(s) expected and never opened")
    End Sub

    ''' <summary>A new main window with one tab of the default editor and the default settings.</summary>
    Public Sub Fresh(Optional Editor As Short = 0)
        Run(Sub()
                ' Disposed rather than closed, so no tab left modified asks to be saved.
                Main.Dispose()
                App.Settings.Reset()
                App.Settings.DefEdit = Editor
                Common.CancelClose = False
                Common.RunStartupOptions(Editor)
                Main.Show()
                Application.DoEvents()
            End Sub)
    End Sub

    ''' <summary>Runs Work, which prints once to the PDF printer, and gives each page's words (from
    ''' pdftotext) joined by spaces; First is where the first word starts, in points from the page's
    ''' top left, and Lowest the lowest bottom of a word. No page may be turned on its side. The PDF is deleted.</summary>
    Public Function Printed(Work As Action, Optional ByRef First As PointF = Nothing, Optional ByRef Lowest As Single = 0) As String()
        Dim spool As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(spool)
        ' By time, not name: a new job may take the number, and so the name, of a PDF left from before.
        Dim since As Date = Date.UtcNow.AddSeconds(-1)
        Run(Work)
        Dim made As String = Nothing, pdf As String = ""
        Dim watch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do While Not pdf.Contains("%%EOF") AndAlso watch.Elapsed.TotalSeconds < 60
            Thread.Sleep(200)
            made = Directory.GetFiles(spool).FirstOrDefault(Function(f) File.GetLastWriteTimeUtc(f) >= since)
            If made IsNot Nothing Then pdf = File.ReadAllText(made)
        Loop
        Assert.True(made IsNot Nothing, "No PDF in " & spool)
        Assert.DoesNotContain("/Rotate 90", pdf)
        Dim text As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-bbox """ & made & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim html As String = text.StandardOutput.ReadToEnd()
        File.Delete(made)
        Dim at As Match = Regex.Match(html, "<word xMin=""([\d.]+)"" yMin=""([\d.]+)""")
        First = New PointF(CSng(Val(at.Groups(1).Value)), CSng(Val(at.Groups(2).Value)))
        Lowest = Regex.Matches(html, "yMax=""([\d.]+)""").Cast(Of Match).Max(Function(m) CSng(Val(m.Groups(1).Value)))
        Return html.Split({"<page "}, StringSplitOptions.None).Skip(1).Select(Function(p) String.Join(" ", Regex.Matches(p, ">([^<]*)</word>").Cast(Of Match).Select(Function(w) w.Groups(1).Value))).ToArray()
    End Function

    Private Sub Start()
        Dim ready As New ManualResetEvent(False)
        Dim loopThread As New Thread(Sub()
                                         Host = New Control()
                                         Host.CreateControl()
                                         Poll = New Windows.Forms.Timer With {.Interval = 100}
                                         Poll.Start()
                                         ready.Set()
                                         Application.Run()
                                     End Sub)
        ' Windows left at the end are disposed on their own thread: Mono's finalizers fail on them.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Host.Invoke(Sub()
                                                                          For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                                                              f.Dispose()
                                                                          Next
                                                                      End Sub)
        loopThread.SetApartmentState(ApartmentState.STA)
        loopThread.IsBackground = True
        loopThread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Answers the next modal window that opens with Handler.</summary>
    Public Sub Answer(Handler As Action(Of Form))
        Answers.Enqueue(Handler)
    End Sub

    ''' <summary>Answers the next modal window with a click on its button Caption.</summary>
    Public Sub Press(Caption As String)
        Answer(Sub(w) Click(w, Caption))
    End Sub

    ''' <summary>Answers the next file dialog with the file Path.</summary>
    Public Sub PickFile(Path As String)
        Answer(Sub(w)
                   Find(Of ComboBox)(w).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Path
                   Press(DirectCast(w.AcceptButton, Button))
               End Sub)
    End Sub

    Public Sub Click(Window As Control, Caption As String)
        Press(Find(Of Button)(Window).First(Function(b) b.Visible AndAlso b.Text.Replace("&", "") = Caption))
    End Sub

    ''' <summary>Clicks Target as the mouse does; Mono's PerformClick passes over a window without focus.</summary>
    Public Sub Press(Target As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
    End Sub

    Public Function Find(Of T As Control)(Root As Control) As IEnumerable(Of T)
        Dim found As New List(Of T)
        For Each c As Control In Root.Controls
            If TypeOf c Is T Then found.Add(DirectCast(c, T))
            found.AddRange(Find(Of T)(c))
        Next
        Return found
    End Function

    Private Sub Poll_Tick(sender As Object, e As EventArgs) Handles Poll.Tick
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not Answered.Contains(f))
        If top Is Nothing Then
            Waited = 0
        ElseIf Answers.Count > 0 Then
            ' A dialog the program shows again (a default instance) is answered again once hidden.
            Answered.Add(top)
            Dim release As EventHandler = Nothing
            release = Sub()
                          If top.Visible Then Return
                          Answered.Remove(top)
                          RemoveHandler top.VisibleChanged, release
                      End Sub
            AddHandler top.VisibleChanged, release
            Dim handler As Action(Of Form) = Answers.Dequeue()
            ' A window its answer left open is answered again, or closed as unanswered.
            ' A failing answer closes its window and fails the test.
            Host.BeginInvoke(Sub()
                                 Try
                                     handler(top)
                                 Catch ex As Exception
                                     Failed = ex
                                     top.DialogResult = DialogResult.Cancel
                                 End Try
                                 If top.DialogResult = DialogResult.None Then Answered.Remove(top)
                             End Sub)
        Else
            ' A window nobody expected is closed after five seconds, so the test fails rather than hangs.
            Waited += 1
            If Waited > 50 Then
                Unanswered = top.Text
                top.DialogResult = DialogResult.Cancel
            End If
        End If
    End Sub
End Module
