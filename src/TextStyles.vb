Imports System.IO
Imports TXTextControl

Public Class TextStyles
    '===============================================================
    'Variables that need to be accessed anywhere to handle file I/O
    '===============================================================
    Private txcMain As TextControl
    ''' <summary>
    ''' Set by GetCurrentDir during Load. Every file operation here depends on it.
    ''' </summary>
    Public StyleDir As String

    'For debug purposes, can be removed if you want to hide how many
    'hours I spent trying to figure out the bug(s)
    Dim times_ran As Integer

    'Need to know when we can actually do something
    Dim errors As Boolean

    'Can override settings here
    Public txtCodeInput As New TextBox
    ''' <summary>
    ''' When True, the edit dialog is disposed and rebuilt before it opens again.
    ''' </summary>
    Public Edited As Boolean

    ''' <summary>
    ''' GetCurrentDir runs first so the list fills even when no text control is found.
    ''' </summary>
    Private Sub TextStyles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Run loaded script
        GetCurrentDir()

        'Get the text control
        'See if we can access RicheText.txcMain
        Dim docType As Short = Common.GetDocType()

        'Make sure we have a RTB
        'This shouldn't happen but if we open a Safe Doc the user gets all kinds of whacky "files"
        If docType = 1 Then
            'Cast the current control to our global txc var
            txcMain = CType(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv).txcMain
        End If
    End Sub

    Sub GetCurrentDir()
        'Reverted to old style for this dialog to maintain backwards compatibility
        StyleDir = Application.StartupPath & "\Styles"


        'Now, if the Styles directory doesn't exist in the root dir of ClexiOS then create it
        If Not Directory.Exists(StyleDir) Then
            Try
                Directory.CreateDirectory(StyleDir)
            Catch ex As Exception
                CMsgBox.Show("The styles directory couldn't be made! " & ex.Message & Environment.NewLine & "You need to have a styles directory to use Text Styles", "Rich Text Styles", "OK", MessageBoxButtons.OK, MessageBoxIcon.Error, "No", "Cancel")
                Close()
                ' There is no folder to list.
                Exit Sub
            End Try
        End If

        UpdateList()
    End Sub

    Sub UpdateList()
        'The best way I know how to clear the list
        lstStyles.Items.Clear()

        'Loop through each style and throw it into the list
        Dim currentStyle As IO.FileInfo()
        ' Every path is built as StyleDir, a backslash and the listed file name.
        Dim DirInfo As New DirectoryInfo(StyleDir)

        'UPDATE 5/15/2019: Yes, the astrisk is intentional, SEARCH ALL FILES, not just directory!
        currentStyle = DirInfo.GetFiles("*.cxstl*", SearchOption.AllDirectories)

        'Add each file, by its path below StyleDir, so a style in a subfolder is found again
        For Each currFile As IO.FileInfo In currentStyle
            lstStyles.Items.Add(currFile.FullName.Substring(DirInfo.FullName.Length + 1))
        Next

        'Update the amount
        lblStyleNum.Text = CStr(lstStyles.Items.Count)
    End Sub

    Private Sub btnCreateStyle_Click(sender As Object, e As EventArgs) Handles btnCreateStyle.Click
        ' editing False with an empty DocName tells the edit dialog to make a new style. Both are
        ' set before Show so the dialog sees them when it loads.
        TextStyle_EditDialog.editing = False
        TextStyle_EditDialog.DocName = ""
        TextStyle_EditDialog.Show()
    End Sub

    Private Sub lstStyles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstStyles.SelectedIndexChanged
        If lstStyles.SelectedItems.Count > 0 Then
            ' The style text is cached in txtCodeInput. A failed read is ignored and the previous
            ' text stays.
            loadfile()

            'Has to be selected for it to be enabled
            btnOK.Enabled = True
            btnEdit.Enabled = True
            btnRename.Enabled = True
            btnDelete.Enabled = True
        Else
            'Disable options that shouldn't be active when nothing is selected
            btnOK.Enabled = False
            btnEdit.Enabled = False
            btnRename.Enabled = False
            btnDelete.Enabled = False
        End If
    End Sub

    Public Sub loadfile()
        Try
            Dim objReader As String = File.ReadAllText(StyleDir & "\" + lstStyles.SelectedItem)
            txtCodeInput.Text = objReader
        Catch ex As Exception

        End Try
    End Sub

    Private Function ApplyStyle() As Boolean
        'I know, weird way to do it but it helps better debug problems
        Dim stage As Short
        ' A style file is read by line index: 0 name, 1 font style and underline, 2
        ' "FontName,Size", 3 fore colour, 4 back colour, 5 alignment, 6 list type. A file with
        ' fewer than seven lines throws, and the stage shows how far parsing got.
        Try
            stage = 0
            'This one will get the underline status of text
            'We only support one type at a time
            Console.WriteLine("Getting Underline...")
            Dim usingUL As TXTextControl.FontUnderlineStyle

            If txtCodeInput.Lines(1).Contains(", Doubled") Then
                'UNDERLINE_T_DOUBLE
                usingUL = TXTextControl.FontUnderlineStyle.Doubled

            ElseIf txtCodeInput.Lines(1).Contains(", SingleWordsOnly") Then
                'UNDERLINE_T_WORDS
                usingUL = TXTextControl.FontUnderlineStyle.SingleWordsOnly

            ElseIf txtCodeInput.Lines(1).Contains(", Single") Then
                'UNDERLINE_T_SINGLE
                usingUL = TXTextControl.FontUnderlineStyle.Single

            Else
                'UNDERLINE_T_NONE
                usingUL = TXTextControl.FontUnderlineStyle.None
            End If

            '2
            stage = 1
            'This one will get font info and size
            Dim strFName As String
            Dim strFSize As String
            Dim fontS As Integer

            Console.WriteLine("Getting Font size and face...")

            strFName = txtCodeInput.Lines(2)
            ' The name is everything before the first comma and the size everything after it, so
            ' "Arial,12" gives "Arial" and "12".
            strFName = strFName.Substring(0, strFName.IndexOf(","))
            strFSize = txtCodeInput.Lines(2)
            strFSize = strFSize.Substring(strFSize.IndexOf(",") + 1)
            strFSize = strFSize.Replace(",", "")
            ' Convert.ToInt32 throws on a size like "10.5", so a bad size fails at stage 1 before
            ' anything touches the selection.
            fontS = Convert.ToInt32(strFSize)

            '3
            stage = 2
            'Now, apply those settings
            Console.WriteLine("Applying stage 1 and 2...")
            ' If the load did not find a doc type 1, txcMain is Nothing and this throws, which is
            ' reported as stage 2.
            txcMain.Selection.FontName = strFName
            ' TX Text Control sizes are in twips, 20 per point, so a size of 12 becomes 240.
            txcMain.Selection.FontSize = strFSize * 20
            txcMain.Selection.Underline = usingUL

            '4
            stage = 3
            'This one gets the bold or not status
            Console.WriteLine("Getting Bold and other style config...")

            If txtCodeInput.Lines(1).Contains("Bold") Then
                'Bold is on
                txcMain.Selection.Bold = True

                If txtCodeInput.Lines(1).Contains("Italic") Then
                    'Italic is on, too!
                    txcMain.Selection.Italic = True

                    If txtCodeInput.Lines(1).Contains("Strikeout") Then
                        'Stike is on, too!
                        txcMain.Selection.Strikeout = True
                    End If

                ElseIf txtCodeInput.Lines(1).Contains("Strikeout") Then
                    'Stike is on, too!
                    txcMain.Selection.Strikeout = True
                End If

            ElseIf txtCodeInput.Lines(1).Contains("Italic") Then
                'Italic is on
                txcMain.Selection.Italic = True

                If txtCodeInput.Lines(1).Contains("Strikeout") Then
                    'Stike is on, too!
                    txcMain.Selection.Strikeout = True
                End If

            ElseIf txtCodeInput.Lines(1).Contains("Strikeout") Then
                'Strike
                txcMain.Selection.Strikeout = True
            End If

            '5
            stage = 4
            'What about text alignment
            Console.WriteLine("Getting text alignment...")
            Dim strAlignment As String
            strAlignment = txtCodeInput.Lines(5)

            ' If no keyword matches, the paragraph keeps its current alignment.
            If strAlignment.Contains("Left") Then
                txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Left

            ElseIf strAlignment.Contains("Center") Then
                txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center

            ElseIf strAlignment.Contains("Right") Then
                txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Right

            ElseIf strAlignment.Contains("Justify") Then
                txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Justify

            End If

            '6
            stage = 5
            'Now the colours
            Console.WriteLine("Getting text and background colours...")
            Dim hexForeColor, hexBackColor As String
            hexForeColor = txtCodeInput.Lines(3)
            hexBackColor = txtCodeInput.Lines(4)

            Dim converter As New System.Drawing.ColorConverter
            Dim converter2 As New System.Drawing.ColorConverter

            ' ConvertFromString takes a colour name or a "#RRGGBB" value. Anything else throws and
            ' is reported as stage 5.
            txcMain.Selection.ForeColor = converter.ConvertFromString(hexForeColor)
            txcMain.Selection.TextBackColor = converter2.ConvertFromString(hexBackColor)

            '7
            stage = 6
            'And bullets!
            Console.WriteLine("Getting bullet config...")
            Dim strBullets As String
            strBullets = txtCodeInput.Lines(6)

            ' Unlike alignment, an unmatched line always sets the list type to None.
            If strBullets.Contains("Bulleted") Then
                txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Bulleted
            ElseIf strBullets.Contains("Numbered") Then
                txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Numbered
            ElseIf strBullets.Contains("Structured") Then
                txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Structured
            Else
                txcMain.Selection.ListFormat.Type = TXTextControl.ListType.None
            End If

        Catch ex As Exception
            Console.WriteLine("Failed to apply the style. " & ex.Message & ex.StackTrace)
            ' Stages are counted from 0, so the number shown is one less than the numbered step
            ' comments. Settings applied before the failing stage stay on the selection.
            CMsgBox.Show("Unable to apply this style!" & Environment.NewLine & "Additional Info: Parser failed at step " & stage.ToString() & ". " & ex.Message,
                         "Can't apply this style", "OK", MessageBoxButtons.OK, MessageBoxIcon.Error, "No", "Cancel")
            Return False
        End Try

        Console.WriteLine("Style, " & txtCodeInput.Lines(0) & " applied OK!")
        Return True

    End Function

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        If lstStyles.SelectedIndex < 0 Then
            'Out of bounds exception that we wont need! This will catch it before it happens!
            Exit Sub
        End If

        ' Disposing the default instance makes the next reference create a fresh edit dialog.
        If Edited = True Then TextStyle_EditDialog.Dispose() 'Recreate the window if recalled.
        TextStyle_EditDialog.editing = True
        ' DocName is the style's name; the save adds the extension again, as Rename does.
        TextStyle_EditDialog.DocName = CStr(lstStyles.SelectedItem).Replace(".cxstl", "")
        TextStyle_EditDialog.Show()
    End Sub

    ''' <summary>
    ''' UpdateList leaves nothing selected, so the selection-only buttons must be disabled to match.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        UpdateList()

        'Disable options that shouldn't be active when nothing is selected
        btnOK.Enabled = False
        btnEdit.Enabled = False
        btnRename.Enabled = False
        btnDelete.Enabled = False
    End Sub

    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click
        If lstStyles.SelectedIndex < 0 Then
            'Out of bounds exception that we wont need! This will catch it before it happens!
            Exit Sub
        End If

        'Get the current style name and rename
        Dim strNewName As String
        Dim strOldName As String = lstStyles.SelectedItem.ToString
        ' The extension is stripped for editing and appended again when the file is renamed.
        strOldName = strOldName.Replace(".cxstl", "")
        strNewName = CInputBox.GetInput("Enter the new name of this style.", strOldName, "Rename Style", MessageBoxIcon.Information, "OK", "Cancel", 0)

        'After all that, actually start the rename logic!
        If strNewName = "cx.False" Then Exit Sub

        ' A result of "cx.False" from the input box has already ended the rename with no change.
        Try
            ' RenameFile takes a bare file name, so the style stays in StyleDir. It throws if that
            ' name is already taken.
            My.Computer.FileSystem.RenameFile(StyleDir & "\" + lstStyles.SelectedItem, strNewName & ".cxstl")
            ' These messages read SelectedItem before UpdateList rebuilds the list and clears the
            ' selection.
            MessageBox.Show("Renamed " + lstStyles.SelectedItem, "Rich Text Styles", MessageBoxButtons.OK, MessageBoxIcon.Information)
            'Regenerate the style list if we are successful
            UpdateList()
        Catch ex As Exception
            MessageBox.Show("Couldn't rename " + lstStyles.SelectedItem + "! " + ex.Message, "Rich Text Styles", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If lstStyles.SelectedIndex < 0 Then
            'Out of bounds exception that we wont need! This will catch it before it happens!
            Exit Sub
        End If

        'Build the message
        Dim dResult As MsgBoxResult = MessageBox.Show("Are you sure you want to delete " + lstStyles.SelectedItem + "? This style will be lost forever!", "Rich Text Styles", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

        If dResult = MsgBoxResult.Yes Then
            'Try to delete
            Try
                ' File.Delete does not throw for a file that is already gone, so "Deleted" is
                ' still shown.
                File.Delete(StyleDir & "\" + lstStyles.SelectedItem)
                MessageBox.Show("Deleted " + lstStyles.SelectedItem, "Rich Text Styles", MessageBoxButtons.OK, MessageBoxIcon.Information)
                'Regenerate the style list if we are successful
                UpdateList()
            Catch ex As Exception
                MessageBox.Show("Couldn't delete " + lstStyles.SelectedItem + "! " + ex.Message, "Rich Text Styles", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        'Lastly apply said style!
        Try
            ' The file is read again here, so changes saved since it was selected are applied. A
            ' read failure leaves the dialog open and says why.
            Dim objReader As String = File.ReadAllText(StyleDir & "\" + lstStyles.SelectedItem)
            txtCodeInput.Text = objReader
            ' The dialog closes only on success. On failure ApplyStyle has already shown the
            ' error.
            If ApplyStyle() = True Then Close()
        Catch ex As Exception
            MessageBox.Show("Couldn't read " + lstStyles.SelectedItem + "! " + ex.Message, "Rich Text Styles", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
