' Stand-in for the AutoUpdater.NET library, of which no NuGet package is served. It has only
' AutoUpdater.Start(address, Boolean). When the environment variable MELMENIX_APPCAST is set, its
' file path or URL is read instead of the address given in code, so no outside host is needed.

Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Xml

Namespace AutoUpdaterDotNET

    Public Class AutoUpdater

        ''' <summary>
        ''' Reads the appcast (an item with version and url) off the UI thread and offers a newer
        ''' version for download. When reportAll is True it also says that the program is up to date
        ''' or that the appcast cannot be read.
        ''' </summary>
        <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
        Public Shared Sub Start(address As String, reportAll As Boolean)
            Dim local = Environment.GetEnvironmentVariable("MELMENIX_APPCAST")
            If Not String.IsNullOrEmpty(local) Then address = local
            ' The messages are shown through the caller's (UI) context.
            Dim ui = SynchronizationContext.Current
            ' The running program is the one that asks for the check.
            Dim program = Assembly.GetCallingAssembly()
            ThreadPool.QueueUserWorkItem(Sub() Check(address, reportAll, ui, program))
        End Sub

        Private Shared Sub Check(address As String, reportAll As Boolean, ui As SynchronizationContext, program As Assembly)
            Dim newest As Version, url As String
            Try
                Dim doc As New XmlDocument
                doc.Load(address)
                Dim item = doc.SelectSingleNode("//item")
                newest = New Version(item("version").InnerText.Trim())
                url = item("url").InnerText.Trim()
            Catch ex As Exception
                If reportAll Then Show(ui, "The update information could not be read from " & address & "." & vbCrLf & ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try

            Dim running = program.GetName().Version
            If newest <= running Then
                If reportAll Then Show(ui, "You are running the latest version (" & running.ToString() & ").", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If Show(ui, "Version " & newest.ToString() & " is available; you are running " & running.ToString() & "." & vbCrLf & "Download it now?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return

            ' The file keeps the name from the url and goes into the program's folder.
            Try
                Dim folder = Path.GetDirectoryName(program.Location)
                Dim target = Path.Combine(folder, Path.GetFileName(New Uri(url).LocalPath))
                Using web As New Net.WebClient
                    web.DownloadFile(url, target)
                End Using
                Show(ui, "The update was saved to " & target & ".", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                Show(ui, "The update could not be downloaded from " & url & "." & vbCrLf & ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ' Shows a message box on the UI thread and waits for the answer.
        Private Shared Function Show(ui As SynchronizationContext, text As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Dim answer As DialogResult
            ui.Send(Sub() answer = MessageBox.Show(text, "Updates", buttons, icon), Nothing)
            Return answer
        End Function

    End Class

End Namespace
