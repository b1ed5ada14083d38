' Handles both launch paths of a single-instance app: the first start and each later launch, whose
' arguments arrive in the running copy. Both paths take the first command-line argument as a file
' name and store it in FileName_In. They set RTE from its extension before either showing the
' OpenFile dialog or loading the file directly. The first start also handles an update-cleanup
' switch.
Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
Partial Class MyApplication

    ''' <summary>
    ''' Runs in the already-open instance. e.CommandLine holds the later launch's arguments, not
    ''' this process's own.
    ''' </summary>
    Private Sub MyApplication_StartupNextInstance(sender As Object, e As StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        If e.CommandLine.Count > 0 Then 'One command line item. (A filename) Everything after it is being ignored
            Console.WriteLine("File found in command-line. Sending request to handler.")

            FileName_In = e.CommandLine(0).ToString
            ' The file name's end is matched, so "notes.ertf" opens in the rich-text editor and
            ' "rtfnotes.txt" does not.
            If (System.IO.Path.GetFileName(FileName_In).EndsWith("dild")) Or (System.IO.Path.GetFileName(FileName_In).EndsWith("rtf")) Then
                RTE = True
            Else
                RTE = False
            End If
            If My.Settings.DefEdit_override = False Then
                ' IsNewInstance is set only on this path; the first-start handler shows the dialog
                ' without touching it.
                My.Forms.OpenFile.IsNewInstance = True
                My.Forms.OpenFile.ShowDialog()
            Else
                ' With the override on, the dialog is skipped and RTE picks the mode. For example,
                ' "a.txt" gives FileLoad(0, ...) and "a.rtf" gives FileLoad(1, ...).
                If RTE = False Then
                    FileLoad(0, FileName_In)
                Else
                    FileLoad(1, FileName_In)
                End If
            End If
        Else
            ' No arguments means a plain relaunch, so the user is told and the existing main
            ' window is raised.
            MessageBox.Show("MelmeNix is already running.", "MelmeNix", MessageBoxButtons.OK, MessageBoxIcon.Information)
            My.Forms.MainForm.BringToFront()
        End If
    End Sub
    Private Sub MyApplication_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup
        ' Runs before any argument is read, so it also applies on the cleanup path that exits
        ' early.
        RunStartupOptions(My.Settings.DefEdit)

        If e.CommandLine.Count > 0 Then 'One command line item. (A filename) Everything after it is being ignored
            ' An exact match on this switch ends startup here, so it is never treated as a file
            ' name.
            If e.CommandLine(0).ToString = "/clean_postupdate" Then
                Try
                    IO.File.Delete(My.Application.Info.DirectoryPath & "\MelmeNix1030.exe")
                Catch ex As Exception
                    ' A failed delete only warns, and the success message below still appears.
                    MessageBox.Show("Can't delete the updater extractor!", "Update Cleanup failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
                MessageBox.Show("MelmeNix has sucessfully updated!", "Update Sucessful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Console.WriteLine("File found in command-line. Sending request to handler.")

            FileName_In = e.CommandLine(0).ToString
            If (System.IO.Path.GetFileName(FileName_In).EndsWith("dild")) Or (System.IO.Path.GetFileName(FileName_In).EndsWith("rtf")) Then
                RTE = True
            Else
                RTE = False
            End If
            If My.Settings.DefEdit_override = False Then
                My.Forms.OpenFile.ShowDialog()
            Else
                If RTE = False Then
                    ' Same 0/1 mode as the next-instance handler, but the first start loads
                    ' through FileStartupMan instead of FileLoad.
                    FileStartupMan(0, FileName_In)
                Else
                    FileStartupMan(1, FileName_In)
                End If
            End If
        End If
    End Sub
End Class
End Namespace
