''' <summary>
''' Lets the user pick whether a file opens in the code editor or the richtext processor, then
''' passes that choice to a loader. Load decides from the file name whether the file counts as
''' richtext (RTE), pre-selects the matching option and stores it. Option clicks write 0 (code
''' editor) or 1 (richtext) into DefEdit_open_rte for richtext files, or DefEdit_open_cde otherwise.
''' OK reads that same setting and hands it, with FileName_In, to FileStartupMan or FileLoad.
''' </summary>
Public Class OpenFile
    ''' <summary>
    ''' Set in Load from the file name; True makes the option clicks and OK use DefEdit_open_rte
    ''' instead of DefEdit_open_cde.
    ''' </summary>
    Public RTE As Boolean
    ''' <summary>
    ''' Not set in this class; False sends the choice to FileStartupMan, True to FileLoad.
    ''' </summary>
    Public IsNewInstance As Boolean

    Private Sub chkSetDefault_CheckedChanged(sender As Object, e As EventArgs) Handles chkSetDefault.CheckedChanged
        If chkSetDefault.Checked = True Then
            lblDefault.Show()
            My.Settings.DefEdit_override = True

            ' Stored for the kind of file being opened, as a click on the choice stores it.
            If radCodeEditor.Checked = True Then
                radCodeEditor_Click(sender, e)
            ElseIf radRTE.Checked = True Then
                radRTE_Click(sender, e)
            End If
        Else
            lblDefault.Hide()
            ' Only the override flag is cleared; the DefEdit_open_* value already stored stays.
            My.Settings.DefEdit_override = False
        End If
    End Sub

    Private Sub OpenFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' For a FileName_In of "C:\docs\a.rtf", the title ends with "Open File 'a.rtf'".
        Me.Text = "MelmeNix - Open File '" & IO.Path.GetFileName(FileName_In) & "'"
        ' Matches "dild" or "rtf" at the end of the name, case-sensitively, so "NOTES.RTF" stays on
        ' the code editor.
        If IO.Path.GetFileName(FileName_In).EndsWith("dild") Or IO.Path.GetFileName(FileName_In).EndsWith("rtf") = True Then
            RTE = True
            radRTE.Text = "Richtext Processor (Recommended)"
            radRTE.Checked = True
            ' Checked in code raises no Click, so the choice shown is stored here for Load File.
            My.Settings.DefEdit_open_rte = 1
        Else
            RTE = False
            radCodeEditor.Checked = True
            My.Settings.DefEdit_open_cde = 0
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If IsNewInstance = False Then
            If RTE = False Then
                FileStartupMan(My.Settings.DefEdit_open_cde, FileName_In)
            Else
                FileStartupMan(My.Settings.DefEdit_open_rte, FileName_In)
            End If
        Else
            If RTE = False Then
                FileLoad(My.Settings.DefEdit_open_cde, FileName_In)
            Else
                FileLoad(My.Settings.DefEdit_open_rte, FileName_In)
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' With RTE True, choosing this for a.rtf stores DefEdit_open_rte = 0 and leaves the setting
    ''' for other files unchanged.
    ''' </summary>
    Private Sub radCodeEditor_Click(sender As Object, e As EventArgs) Handles radCodeEditor.Click
        If RTE = False Then
            My.Settings.DefEdit_open_cde = 0
        ElseIf RTE = True Then
            My.Settings.DefEdit_open_rte = 0
        End If
    End Sub

    Private Sub radRTE_Click(sender As Object, e As EventArgs) Handles radRTE.Click
        If RTE = False Then
            My.Settings.DefEdit_open_cde = 1
        ElseIf RTE = True Then
            My.Settings.DefEdit_open_rte = 1
        End If
    End Sub

    ''' <summary>
    ''' Loads nothing, but any option clicked or checkbox change has already altered My.Settings.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
