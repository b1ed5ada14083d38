''' <summary>
''' Edits one named text style in a dialog, using the text control txcMain as both the preview and
''' the source of the values that get saved. When the caller sets editing, Load runs StartEditing.
''' It parses the seven-line style text held in TextStyles.txtCodeInput and applies it to all the
''' preview text. GetDocStyle instead copies formatting from the selection in the active document
''' tab. ConstructMainFile writes the same seven-line layout to StyleDir as DocName plus ".cxstl",
''' and asks for a name when DocName is empty. Colours are kept in the ForeColor of lblForeColour
''' and lblBackColour, which the loaders update and the saver reads, and closing the form by any
''' path refreshes the TextStyles list.
''' </summary>
Public Class TextStyle_EditDialog
    ''' <summary>
    ''' The caller sets this before the form loads; when True, Load loads the style from
    ''' TextStyles.txtCodeInput into the preview.
    ''' </summary>
    Public editing As Boolean = False
    ''' <summary>
    ''' Style name and file name stem. Empty means a new style that must be named when saved; a set
    ''' name makes each save overwrite that file without asking.
    ''' </summary>
    Public DocName As String
    ''' <summary>
    ''' The active document's text control. GetDocStyle sets it only when Common.GetDocType returns
    ''' 1; otherwise it keeps the value from an earlier call, or Nothing.
    ''' </summary>
    Private txcDoc As TXTextControl.TextControl

    Private Sub DeleteAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllToolStripMenuItem.Click
        txcMain.Text = "Your text here"
    End Sub

    Private Sub pbForeColour_Click(sender As Object, e As EventArgs)

        Dim foreColorDialog As ColorDialog = New ColorDialog

        If foreColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txcMain.ForeColor = foreColorDialog.Color
        End If
    End Sub

    Private Function StartEditing() As Boolean
        TextStyles.Edited = True
        Console.WriteLine("[EDITOR]: Reverse-Loader called! Selecting all text in preview box.")
        ' Selecting everything makes each Selection property below apply to the whole preview
        ' text.
        txcMain.SelectAll()
        Dim stage As Short
        'Reverse Loader time!

        Dim srcTb As New TextBox

        srcTb.Text = TextStyles.txtCodeInput.Text
        Try
            stage = 0
            Console.WriteLine("[REV-LOAD]: Getting Underline...")
            Dim valsUnderline As String = srcTb.Lines(1), iUnderline As TXTextControl.FontUnderlineStyle
            ' "SingleWordsOnly" contains "Single", so it is tested first, or it would load as
            ' Single; the whole line is searched, so "Bold, Single" yields Single.
            If valsUnderline.Contains("Doubled") Then
                iUnderline = TXTextControl.FontUnderlineStyle.Doubled
            ElseIf valsUnderline.Contains("SingleWordsOnly") Then
                iUnderline = TXTextControl.FontUnderlineStyle.SingleWordsOnly
            ElseIf valsUnderline.Contains("Single") Then
                iUnderline = TXTextControl.FontUnderlineStyle.Single
            Else
                iUnderline = TXTextControl.FontUnderlineStyle.None
            End If

            stage = 1
            Dim valFont As String, valSize As String, iFontSize As Integer
            Console.WriteLine("[REV-LOAD]: Getting Font size and face...")
            valFont = srcTb.Lines(2)
            ' The face is everything before the first comma, so "Arial, 12" gives "Arial"; with no
            ' comma, IndexOf returns -1 and Substring throws, which ends in the Catch.
            valFont = valFont.Substring(0, valFont.IndexOf(","))
            valSize = srcTb.Lines(2)
            ' Takes the text after the first comma and then drops any further commas, so "Arial,
            ' 12" gives " 12".
            valSize = valSize.Substring(valSize.IndexOf(",") + 1)
            valSize = valSize.Replace(",", "")
            iFontSize = Convert.ToInt32(valSize)
            stage = 2
            Console.WriteLine("[REV-LOAD]: Applying stage 1 and 2...")
            txcMain.Selection.FontName = valFont
            ' FontSize is in twentieths of a point, so a stored 12 becomes 240; this undoes the
            ' division by 20 in ConstructMainFile.
            txcMain.Selection.FontSize = CType(CType(valSize, Double) * 20, Integer)
            txcMain.Selection.Underline = iUnderline

            stage = 3
            Console.WriteLine("[REV-LOAD]: Getting Bold and other style config...")
            ' Only flags that are present get set to True, and absent flags are left as the
            ' preview already had them. The nesting amounts to three separate Contains checks on
            ' text such as "Bold, Italic, Strikeout".
            If srcTb.Lines(1).Contains("Bold") Then

                txcMain.Selection.Bold = True

                If srcTb.Lines(1).Contains("Italic") Then
                    txcMain.Selection.Italic = True
                    If srcTb.Lines(1).Contains("Strikeout") Then txcMain.Selection.Strikeout = True
                ElseIf srcTb.Lines(1).Contains("Strikeout") Then
                    txcMain.Selection.Strikeout = True
                End If
            ElseIf srcTb.Lines(1).Contains("Italic") Then
                txcMain.Selection.Italic = True
                If srcTb.Lines(1).Contains("Strikeout") Then txcMain.Selection.Strikeout = True
            ElseIf srcTb.Lines(1).Contains("Strikeout") Then
                txcMain.Selection.Strikeout = True
            End If

            stage = 4
            Dim valAlign As String
            Console.WriteLine("[REV-LOAD]: Getting text alignment...")
            ' The alignment values set here match the ones the radio button handlers apply.
            valAlign = srcTb.Lines(5)

            ' Alignment is matched by substring against the HorizontalAlignment name that
            ' ConstructMainFile saves, and the matching radio button is checked so the controls
            ' agree; no match leaves both unchanged.
            If valAlign.Contains("Left") Then
                txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Left
                radLeft.Checked = True
            ElseIf valAlign.Contains("Center") Then
                txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center
                radCenter.Checked = True
            ElseIf valAlign.Contains("Right") Then
                txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Right
                radRight.Checked = True
            ElseIf valAlign.Contains("Justify") Then
                txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Justify
                radJustify.Checked = True
            End If

            stage = 5
            Console.WriteLine("[REV-LOAD]: Getting text and background colours...")
            Dim foreCol As String, backCol As String
            ' Colours are stored as ColorConverter strings, such as a named colour like "Red" or a
            ' component list like "255, 128, 0", and are parsed back with the same converter type.
            foreCol = srcTb.Lines(3)
            backCol = srcTb.Lines(4)
            Dim colc As New ColorConverter, colc2 As New ColorConverter
            txcMain.Selection.ForeColor = colc.ConvertFromString(foreCol)
            txcMain.Selection.TextBackColor = colc2.ConvertFromString(backCol)

            ' The labels' ForeColor holds the colours that ConstructMainFile saves, so they are
            ' set here as well as on the text.
            lblBackColour.ForeColor = colc2.ConvertFromString(backCol)
            lblForeColour.ForeColor = colc.ConvertFromString(foreCol)

            stage = 6
            Console.WriteLine("[REV-LOAD]: Getting bullet config...")
            ' The list type is matched by substring against the ListType name; anything else,
            ' including "None", clears the list format.
            Dim rawBul As String = srcTb.Lines(6)
            If rawBul.Contains("Bulleted") Then
                txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Bulleted
            ElseIf rawBul.Contains("Numbered") Then
                txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Numbered
            ElseIf rawBul.Contains("Structured") Then
                txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Structured
            Else
                txcMain.Selection.ListFormat.Type = TXTextControl.ListType.None
            End If
        Catch ex As Exception
            Console.WriteLine("[REV-LOAD]: Failed to apply the style. " + ex.Message + ex.StackTrace)
            ' Load then leaves the title and status unchanged.
            Return False
        End Try
        Return True
    End Function

    Private Sub btnFormatFont_Click(sender As Object, e As EventArgs) Handles btnFormatFont.Click
        ' The font dialog acts on the selection, so all text is selected first. Afterwards the
        ' chosen colours are copied to the labels, which are what gets saved.
        txcMain.SelectAll()
        txcMain.FontDialog()
        lblForeColour.ForeColor = txcMain.Selection.ForeColor
        lblBackColour.ForeColor = txcMain.Selection.TextBackColor
    End Sub

    ''' <summary>
    ''' Turns the preview's formatting into seven lines: name; FontStyle flags and underline; "font,
    ''' points"; fore colour; back colour; alignment; list type. StartEditing reads these back by
    ''' line index, so their order must not change.
    ''' </summary>
    Private Sub ConstructMainFile()
        'Read the selection, and get its text!
        Dim gTextAlign As TXTextControl.HorizontalAlignment,
            gFontPt As Integer
        Dim currFont As String = txcMain.Selection.FontName

        'Get the forecolour
        Dim convFore As ColorConverter = New ColorConverter,
            convBack As ColorConverter = New ColorConverter
        ' Colours come from the labels, not from txcMain, so only changes that reach the labels
        ' are saved.
        Dim gFore As String = convFore.ConvertToString(lblForeColour.ForeColor)
        Dim gBack As String = convBack.ConvertToString(lblBackColour.ForeColor)

        Dim gUnderline As TXTextControl.FontUnderlineStyle,
            gStyle As System.Drawing.FontStyle,
            gPFrm As String = txcMain.ParagraphFormat.ToString,
            gPts As Integer,
            gType As TXTextControl.ListType

        gPts = txcMain.Selection.FontSize
        gUnderline = txcMain.Selection.Underline
        gType = txcMain.Selection.ListFormat.Type

        ' Builds a combined FontStyle. Adding each distinct flag once is the same as Or-ing them,
        ' so Bold plus Italic turns into the text "Bold, Italic".
        If txcMain.Selection.Bold Then
            gStyle = FontStyle.Bold
            If txcMain.Selection.Italic Then
                gStyle += FontStyle.Italic
                If txcMain.Selection.Strikeout Then
                    gStyle += FontStyle.Strikeout
                End If
            ElseIf txcMain.Selection.Strikeout Then
                gStyle += FontStyle.Strikeout
            End If
        ElseIf txcMain.Selection.Italic Then
            gStyle = FontStyle.Italic
            If txcMain.Selection.Strikeout Then
                gStyle += FontStyle.Strikeout
            End If
        ElseIf txcMain.Selection.Strikeout Then
            gStyle = FontStyle.Strikeout
        Else
            gStyle = FontStyle.Regular
        End If

        gFontPt = gPts
        ' Converts twentieths of a point to whole points with rounding to even: 240 gives 12, and
        ' 250 gives 12.5, which rounds to 12.
        Dim realPt As Integer = CType(gFontPt / 20, Integer)
        gTextAlign = txcMain.ParagraphFormat.Alignment

        If DocName = "" Then
            ' Only a new, unnamed style asks for a name; an existing DocName is reused, so editing
            ' saves over the same file.
            DocName = CInputBox.GetInput("Enter the name for the style", , "New Style", vbInformation, "OK", "Cancel", 0)
            ' Cancel or an empty name saves nothing, and asks again on the next save.
            If DocName = "cx.False" Or DocName = "" Then
                DocName = ""
                Exit Sub
            End If
        End If
        ' Example output, one item per line: name, "Bold, Italic, Single", "Arial, 12", "Red",
        ' "White", "Center", "Bulleted".
        Dim txt As String = DocName + Environment.NewLine +
                    gStyle.ToString + ", " + gUnderline.ToString() + Environment.NewLine +
                    currFont + ", " + realPt.ToString + Environment.NewLine + gFore + Environment.NewLine +
                    gBack + Environment.NewLine +
                    gTextAlign.ToString() + Environment.NewLine +
                    gType.ToString
        ' DocName goes straight into the path, so characters not allowed in file names make
        ' WriteAllText throw, which the message box below reports.
        Dim outLoc As String = TextStyles.StyleDir + "\" + DocName + ".cxstl"
        If Not DocName = Nothing Then
            Try
                ' WriteAllText creates the file, or replaces an existing one with the same name.
                IO.File.WriteAllText(outLoc, txt)
                CMsgBox.Show("Successfully saved style """ + DocName + """!", "Saved Style", "OK", MessageBoxButtons.OK, MessageBoxIcon.Information, "No", "Cancel")
            Catch ex As Exception
                CMsgBox.Show("Failed to save style """ + DocName + """. " + ex.Message, "Sav", 0, 16, vbOKOnly, "No", "Cancel")
            End Try
        Else
            Try
                IO.File.WriteAllText(outLoc, txt)
                CMsgBox.Show("Successfully updated style """ + DocName + """!", "Saved Style", "OK", MessageBoxButtons.OK, MessageBoxIcon.Information, "No", "Cancel")
            Catch ex As Exception
                CMsgBox.Show("Failed to save style """ + DocName + """. " + ex.Message, "Sav", 0, 16, vbOKOnly, "No", "Cancel")
            End Try
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ConstructMainFile()
    End Sub

    Private Sub radLeft_Click(sender As Object, e As EventArgs) Handles radLeft.Click
        ' The radio handlers set alignment on the control's ParagraphFormat, the same property
        ' ConstructMainFile reads when saving.
        If radLeft.Checked Then txcMain.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Left
    End Sub

    Private Sub radCenter_Click(sender As Object, e As EventArgs) Handles radCenter.Click
        If radCenter.Checked Then txcMain.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center
    End Sub

    Private Sub radRight_Click(sender As Object, e As EventArgs) Handles radRight.Click
        If radRight.Checked Then txcMain.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Right
    End Sub

    Private Sub radJustify_Click(sender As Object, e As EventArgs) Handles radJustify.Click
        If radJustify.Checked Then txcMain.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Justify
    End Sub

    Private Sub btnBullets_Click(sender As Object, e As EventArgs) Handles btnBullets.Click
        ' List settings chosen here are read back from Selection.ListFormat.Type when saving.
        txcMain.ListFormatDialog()
    End Sub

    ''' <summary>
    ''' ConstructMainFile runs before Close, so the file is written before FormClosing refreshes the
    ''' style list. A new style that was given no name keeps the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ConstructMainFile()
        If DocName <> "" Then Me.Close()
    End Sub

    Private Sub TextStyle_EditDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including Cancel, so the style list is refreshed whether or not
        ' anything was saved.
        TextStyles.UpdateList()
    End Sub

    Private Sub TextStyle_EditDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' If StartEditing fails, it only logs the error, and the title and status are left
        ' unchanged.
        If editing Then
            If StartEditing() Then
                lblStatus.Text = "Editing style """ + DocName + """."
                Me.Text = "Editing style """ + DocName + """"
                Console.WriteLine("[REV-LOAD]: Successfully reverse-loaded the file """ + DocName + """.")
            End If
        Else
            Me.Text = "New Style"
            lblStatus.Text = "Done."
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnParagraph_Click(sender As Object, e As EventArgs)
        txcMain.ParagraphFormatDialog()
    End Sub

    Private Sub btnGetFromDocument_Click(sender As Object, e As EventArgs) Handles btnGetFromDocument.Click
        If GetDocStyle() = False Then
            CMsgBox.Show("Unable to get the style of the document's selection!", "Get From Document", "OK", MessageBoxButtons.OK, MessageBoxIcon.Error, "No", "Cancel")
        End If
    End Sub

    Private Function GetDocStyle() As Boolean
        Console.WriteLine("[EDITOR]: Getting selected document style...")
        ' Selected so that the copied formatting covers all preview text.
        txcMain.SelectAll()


        ' Only document type 1 is handled, as an RTE_Adv in the first control of the selected tab.
        ' For other types txcDoc keeps any earlier value, and if that is Nothing the first read
        ' below throws and the method returns False.
        Select Case Common.GetDocType()
            Case 1
                txcDoc = DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv).txcMain
            Case Else
                Exit Select
        End Select
        'Fun Stuffs here. Reverse-load the style (Like in TextStyles.vb's Reverse-Loader
        Dim stage As Short
        'Reverse Loader time!
        Try
            stage = 0
            Console.WriteLine("[REV-LOAD]: Getting Underline...")
            Dim iUnderline As TXTextControl.FontUnderlineStyle = txcDoc.Selection.Underline
            stage = 1
            Dim valFont As String, iFontSize As Integer
            Console.WriteLine("[REV-LOAD]: Getting Font size and face...")
            valFont = txcDoc.Selection.FontName
            ' The size comes from the document editor's font-size combo box rather than from
            ' txcDoc; it is read as whole points and multiplied by 20 into twentieths of a point.
            iFontSize = CType(DirectCast(MainForm.tbcMain.SelectedTab.Controls(0), RTE_Adv).cmbFontSize.SelectedItem, Integer)
            stage = 2
            Console.WriteLine("[REV-LOAD]: Applying stage 1 and 2...")
            txcMain.Selection.FontName = valFont
            txcMain.Selection.FontSize = iFontSize * 20
            txcMain.Selection.Underline = iUnderline

            stage = 3
            Console.WriteLine("[REV-LOAD]: Getting Bold and other style config...")
            ' Unlike StartEditing, these copy both True and False, so the preview matches the
            ' document selection exactly.
            txcMain.Selection.Bold = txcDoc.Selection.Bold
            txcMain.Selection.Italic = txcDoc.Selection.Italic
            txcMain.Selection.Strikeout = txcDoc.Selection.Strikeout

            stage = 4
            Console.WriteLine("[REV-LOAD]: Getting text alignment...")
            txcMain.Selection.ParagraphFormat.Alignment = txcDoc.Selection.ParagraphFormat.Alignment

            stage = 5
            Console.WriteLine("[REV-LOAD]: Getting text and background colours...")
            txcMain.Selection.ForeColor = txcDoc.Selection.ForeColor
            txcMain.Selection.TextBackColor = txcDoc.Selection.TextBackColor
            ' The labels are updated too, since ConstructMainFile saves the colours from them.
            lblBackColour.ForeColor = txcDoc.Selection.TextBackColor
            lblForeColour.ForeColor = txcDoc.Selection.ForeColor

            stage = 6
            Console.WriteLine("[REV-LOAD]: Getting bullet config...")
            txcMain.Selection.ListFormat.Type = txcDoc.Selection.ListFormat.Type

        Catch ex As Exception
            Console.WriteLine("[REV-LOAD]: Failed to apply the style. " + ex.Message + ex.StackTrace)
            Return False
        End Try
        Console.WriteLine("[REV-LOAD]: Got the style OK!")
        Return True
    End Function
End Class
