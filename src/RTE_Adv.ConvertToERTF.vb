' Converts an RTF or DILD file chosen by the user into an ERTF file. It reads the file as RTF into
' a separate TextControl, writes that control's content out as HTML, and can then delete the
' source. The steps run in a fixed order: confirm, pick source, load, close source, pick target,
' save, ask to delete. A cancel or failure ends the handler before any later step. The same class
' also has a handler that toggles the sign of the horizontal scaling of the main editor's image,
' and one that shows the chart form modally.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.IO
Imports TXTextControl
Imports System.Drawing.Drawing2D




Partial Public Class RTE_Adv
    Inherits System.Windows.Forms.UserControl



#Region " Convert to ERTF "

    ''' <summary>
    ''' Converts one chosen RTF or DILD file to ERTF by loading it into a spare control, saving it as
    ''' HTML, and optionally deleting the source. The open document is left as it is.
    ''' </summary>
    Private Sub ConvertToERTFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertToERTFToolStripMenuItem.Click
        Dim AreYouSure As DialogResult = MessageBox.Show("You can convert any standard Rich-text files (including JunkPad's DILD extension) to MelmeNix's Enhanced Rich-text format." & Environment.NewLine & "However, they can only be opened in either MelmeNix or a webbrowser (NOT IE) in draft view. Continue?", "Convert Files", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
        ' Only Yes goes on; No and Cancel both end the handler without touching any file.
        If AreYouSure = DialogResult.Yes Then
            ' The conversion runs in a spare control, so the editor keeps its document with its
            ' formats, images and tables.
            Dim tx As New TextControl
            Dim OpenDlg As New OpenFileDialog
            With OpenDlg
                .DefaultExt = "dild"
                .Filter = "DILD Files (*.dild)|*.dild|Rich Text Files (*.rtf)|*.rtf"
                ' Cancelling the open dialog skips to the end, where the spare control is still
                ' disposed.
                If OpenDlg.ShowDialog() = DialogResult.OK Then
                    Dim FS As New FileStream(OpenDlg.FileName, FileMode.OpenOrCreate)

                    Try
                        ' The stream is always parsed as RTF, so a DILD file is read as RTF
                        ' whatever its extension.
                        tx.Load(FS, StreamType.RichTextFormat)
                    Catch ex As Exception

                        MessageBox.Show("Can't open this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' Nothing was read, so nothing is converted.
                        FS.Close()
                        tx.Dispose()
                        Exit Sub
                    End Try

                    ' The source stream is closed before the save dialog appears, so this handle
                    ' does not block deleting the source later.
                    FS.Flush()
                    FS.Close()
                    FS.Dispose()

                    Dim SaveDlg As New SaveFileDialog
                    With SaveDlg
                        .DefaultExt = "ertf"
                        .Filter = "ERTF File (*.ertf)|*.ertf"
                        If SaveDlg.ShowDialog() = DialogResult.OK Then
                            ' Declared outside the Try as Nothing so the Catch can tell whether
                            ' the stream was opened before the failure.
                            Dim FS2 As FileStream = Nothing
                            Try
                                ' FileMode.Create overwrites a target file that already exists.
                                FS2 = New FileStream(SaveDlg.FileName, FileMode.Create)
                                ' The ERTF content is exactly the control's HTML output, with no
                                ' further change.
                                tx.Save(FS2, StreamType.HTMLFormat)
                                FS2.Flush()
                                FS2.Close()
                                FS2.Dispose()
                            Catch ex As Exception

                                MessageBox.Show("Can't save this file! " & ex.Message, "MelmeNix Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                If FS2 IsNot Nothing Then
                                    FS2.Flush()
                                    FS2.Close()
                                    FS2.Dispose()
                                End If
                                ' Not converted, so the old file is not offered for deletion.
                                tx.Dispose()
                                Exit Sub
                            End Try

                            ' Reached only after a successful save; SafeFileName gives the source
                            ' name without its folder.
                            Dim DeleteAsk As DialogResult = MessageBox.Show("Sucessfully converted the file " & OpenDlg.SafeFileName & " to the ERTF format! Would you like to delete the old DILD file?", "Converted OK!", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                            If DeleteAsk = DialogResult.Yes Then


                                ' Deletes the source at the chosen path, whatever its extension.
                                File.Delete(OpenDlg.FileName)

                            End If
                        End If
                    End With
                End If

            End With
            ' Releases the spare control.
            tx.Dispose()
        End If

    End Sub


#End Region
#Region " RtL button "

    Private Sub RightToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' When GetItem returns Nothing the click does nothing.
        If txcMain.Images.GetItem() IsNot Nothing Then

            ' Each click negates HorizontalScaling, so 100 becomes -100 and a second click brings
            ' it back to 100.
            txcMain.Images.GetItem().HorizontalScaling *= -1

        End If

    End Sub

#End Region

    Private Sub ChartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChartToolStripMenuItem.Click
        ' ShowDialog blocks until the chart form is closed.
        ChartForm.ShowDialog()
    End Sub


End Class
