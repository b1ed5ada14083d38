' Wires the menus, toolbar buttons and mouse events of a rich-text editor user control to the TX
' Text Control instance txcMain. DropDownOpening handlers run before a menu shows and enable or
' check its items from the caret's current table, list format or view settings. The matching Click
' handlers then act on txcMain.Tables.GetItem() or txcMain.Selection. Several of those handlers
' rely on the popup having disabled them when the caret is outside a table. In the other
' direction, GetTextInfo reads the selection's formatting back into the toolbar after mouse clicks
' and alignment changes, then calls SetButtons to refresh the undo, redo, cut and copy states.
' View and bar toggles write to My.Settings and mirror the main form's menu items.
Imports TXTextControl

Partial Public Class RTE_Adv
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs each time the Insert submenu opens, so item states match the caret at that moment.
    ''' GetItem yields the table at the input position, or Nothing outside any table. The Table item
    ''' depends only on whether another table can be added. The four row and column items need a
    ''' current table and then follow that table's own Columns.CanAdd and Rows.CanAdd limits.
    ''' </summary>
    Private Sub mnuTable_Insert_Popup(sender As System.Object, e As System.EventArgs) Handles mnuTable_Insert.DropDownOpening

        mnuTable_Insert_Table.Enabled = txcMain.Tables.CanAdd
        Dim currentTable As Table

        currentTable = txcMain.Tables.GetItem()

        If currentTable Is Nothing Then
            mnuTable_Insert_ColumnToTheLeft.Enabled = False
            mnuTable_Insert_ColumnToTheRight.Enabled = False
            mnuTable_Insert_RowAbove.Enabled = False
            mnuTable_Insert_RowBelow.Enabled = False
        Else
            mnuTable_Insert_ColumnToTheLeft.Enabled = currentTable.Columns.CanAdd
            mnuTable_Insert_ColumnToTheRight.Enabled = currentTable.Columns.CanAdd
            mnuTable_Insert_RowAbove.Enabled = currentTable.Rows.CanAdd
            mnuTable_Insert_RowBelow.Enabled = currentTable.Rows.CanAdd
        End If
    End Sub
    Private Sub mnuTable_Insert_Table_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Insert_Table.Click

        ' No size arguments are passed. Whether a table may be added here was already checked by
        ' the Insert popup.
        txcMain.Tables.Add()
    End Sub
    ''' <summary>
    ''' Also handles the context menu's tsmColumnLeft, which no popup here disables. The Try is what
    ''' keeps a click outside a table inert: GetItem yields Nothing, the member access throws, and
    ''' the empty Catch discards it, leaving the document unchanged. Any failure from Add itself is
    ''' dropped the same way.
    ''' </summary>
    Private Sub mnuTable_Insert_ColumnToTheLeft_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Insert_ColumnToTheLeft.Click, tsmColumnLeft.Click

        Try

            txcMain.Tables.GetItem().Columns.Add(TableAddPosition.ToTheLeft)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Mirror of the left-column handler, adding on the right of the current column. It is shared
    ''' with tsmColumnRight, and its errors are discarded identically.
    ''' </summary>
    Private Sub mnuTable_Insert_ColumnToTheRight_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Insert_ColumnToTheRight.Click, tsmColumnRight.Click

        Try

            txcMain.Tables.GetItem().Columns.Add(TableAddPosition.ToTheRight)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub mnuTable_Insert_RowAbove_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Insert_RowAbove.Click, tsmRowUp.Click
        Try


            ' The count of 1 adds a single row per click. Outside a table the call throws and the
            ' empty Catch swallows it.
            txcMain.Tables.GetItem().Rows.Add(TableAddPosition.Above, 1)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub mnuTable_Insert_RowBelow_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Insert_RowBelow.Click, tsmRowDown.Click
        Try


            ' Same as RowAbove but on the lower side, again one row per click.
            txcMain.Tables.GetItem().Rows.Add(TableAddPosition.Below, 1)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Handles both the Delete submenu and the context menu's remove submenu. The whole-table and
    ''' column items follow Columns.CanRemove, the rows item follows Rows.CanRemove, and the cells
    ''' item follows Cells.CanRemove.
    ''' </summary>
    Private Sub mnuTable_Delete_Popup(sender As System.Object, e As System.EventArgs) Handles mnuTable_Delete.DropDownOpening, RemoveFromTableToolStripMenuItem.DropDownOpening

        Dim currentTable As Table


        currentTable = txcMain.Tables.GetItem()

        ' The context menu's row and column items share the handlers, so they follow too.
        If currentTable Is Nothing Then
            mnuTable_Delete_Table.Enabled = False
            mnuTable_Delete_Column.Enabled = False
            mnuTable_Delete_Rows.Enabled = False
            ' Only the Cells parent is disabled here, not its entire-row and entire-column
            ' sub-items. With the parent off, those sub-items cannot be reached outside a table.
            mnuTable_Delete_Cells.Enabled = False
            tsmColumn.Enabled = False
            tsmRow.Enabled = False
        Else

            mnuTable_Delete_Table.Enabled = currentTable.Columns.CanRemove
            mnuTable_Delete_Column.Enabled = currentTable.Columns.CanRemove
            mnuTable_Delete_Rows.Enabled = currentTable.Rows.CanRemove
            mnuTable_Delete_Cells.Enabled = currentTable.Cells.CanRemove
            ' These Cells sub-items remove a whole column or row, so they follow the column and
            ' row limits rather than the cell one.
            mnuTable_Delete_Cells_entireColumn.Enabled = currentTable.Columns.CanRemove
            mnuTable_Delete_Cells_entireRow.Enabled = currentTable.Rows.CanRemove
            tsmColumn.Enabled = currentTable.Columns.CanRemove
            tsmRow.Enabled = currentTable.Rows.CanRemove
        End If
    End Sub
    Private Sub mnuTable_Delete_Table_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Delete_Table.Click, tsmWholeTable.Click

        ' Tables.Remove with no argument acts on the table at the caret. The context menu's
        ' whole-table item shares this handler.
        txcMain.Tables.Remove()

    End Sub
    ''' <summary>
    ''' Precondition: the caret must be in a table, because GetItem would otherwise give Nothing and
    ''' the chained call would throw. Delete_Popup enforces this by disabling both this item and
    ''' tsmColumn.
    ''' </summary>
    Private Sub mnuTable_Delete_Column_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Delete_Column.Click, tsmColumn.Click

        txcMain.Tables.GetItem().Columns.Remove()
    End Sub
    ''' <summary>
    ''' Same precondition as column removal, enforced in Delete_Popup for both mnuTable_Delete_Rows
    ''' and tsmRow.
    ''' </summary>
    Private Sub mnuTable_Delete_Rows_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Delete_Rows.Click, tsmRow.Click

        txcMain.Tables.GetItem().Rows.Remove()
    End Sub
    ''' <summary>
    ''' Reachable only through the Cells entry, which Delete_Popup enables only when a table is
    ''' current and its cells can be removed.
    ''' </summary>
    Private Sub mnuTable_Delete_Cells_shiftLeft_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Delete_Cells_shiftLeft.Click

        txcMain.Tables.GetItem().Cells.Remove()
    End Sub
    ''' <summary>
    ''' Same row removal as the Rows item, offered again under the Cells submenu.
    ''' </summary>
    Private Sub mnuTable_Delete_Cells_entireRow_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Delete_Cells_entireRow.Click

        txcMain.Tables.GetItem().Rows.Remove()
    End Sub
    Private Sub mnuTable_Delete_Cells_entireColumn_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Delete_Cells_entireColumn.Click

        txcMain.Tables.GetItem().Columns.Remove()
    End Sub
    ''' <summary>
    ''' No check precedes these two calls, so they need the caret to be inside a table.
    ''' </summary>
    Private Sub mnuTable_Merge_Cells_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Merge_Cells.Click

        txcMain.Tables.GetItem().MergeCells()
    End Sub
    Private Sub mnuTable_Split_Cells_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Split_Cells.Click

        txcMain.Tables.GetItem().SplitCells()
    End Sub
    ''' <summary>
    ''' Enables both split directions exactly when the caret is in a table. Unlike insert and
    ''' delete, no CanAdd or CanRemove limit is consulted.
    ''' </summary>
    Private Sub mnuTable_Split_DropDownOpening(sender As System.Object, e As System.EventArgs) Handles mnuTable_Split.DropDownOpening

        Dim currentTable As Table

        currentTable = txcMain.Tables.GetItem()

        If currentTable Is Nothing Then
            mnuTable_Split_Above.Enabled = False
            mnuTable_Split_Below.Enabled = False
        Else
            mnuTable_Split_Above.Enabled = True
            mnuTable_Split_Below.Enabled = True
        End If
    End Sub
    Private Sub mnuTable_Split_Above_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Split_Above.Click

        ' Relies on the Split popup, which enables this only while a table is current. The
        ' position argument is the only difference from the Below handler.
        txcMain.Tables.GetItem().Split(TableAddPosition.Above)
    End Sub
    Private Sub mnuTable_Split_Below_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Split_Below.Click

        txcMain.Tables.GetItem().Split(TableAddPosition.Below)
    End Sub
    ''' <summary>
    ''' The row, cell and column lookups run only when a table exists. Outside a table all four
    ''' locals stay Nothing and every Select item is disabled. Inside a table, each item is enabled
    ''' only when its own GetItem finds an element at the caret.
    ''' </summary>
    Private Sub mnuTable_Select_Popup(sender As System.Object, e As System.EventArgs) Handles mnuTable_Select.DropDownOpening

        Dim t As Table = Nothing
        Dim r As TableRow = Nothing
        Dim c As TableCell = Nothing
        Dim cl As TableColumn = Nothing

        t = txcMain.Tables.GetItem()

        If Not t Is Nothing Then
            r = t.Rows.GetItem()
            c = t.Cells.GetItem()
            cl = t.Columns.GetItem()
        End If

        mnuTable_Select_Table.Enabled = Not (t Is Nothing)
        mnuTable_Select_Row.Enabled = Not (r Is Nothing)
        mnuTable_Select_Cell.Enabled = Not (c Is Nothing)
        mnuTable_Select_Column.Enabled = Not (cl Is Nothing)
    End Sub
    Private Sub mnuTable_Select_Table_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Select_Table.Click

        ' The chained GetItem calls in these four handlers rely on the Select popup having found
        ' each element before enabling its item.
        txcMain.Tables.GetItem().Select()
    End Sub
    Private Sub mnuTable_Select_Row_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Select_Row.Click

        txcMain.Tables.GetItem().Rows.GetItem().Select()
    End Sub
    Private Sub mnuTable_Select_Column_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Select_Column.Click

        txcMain.Tables.GetItem().Columns.GetItem().Select()
    End Sub
    Private Sub mnuTable_Select_Cell_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Select_Cell.Click

        txcMain.Tables.GetItem().Cells.GetItem().Select()
    End Sub
    Private Sub mnuTable_GridLines_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_GridLines.Click

        ' GridLines belongs to the Tables collection, so the toggle changes how every table is
        ' drawn, not just the current one.
        txcMain.Tables.GridLines = Not (txcMain.Tables.GridLines)
    End Sub
    Private Sub mnuTable_Properties_Click(sender As System.Object, e As System.EventArgs) Handles mnuTable_Properties.Click

        ' Opens the control's built-in table dialog for the current table.
        ' FormatTableToolStripMenuItem calls the same dialog.
        txcMain.TableFormatDialog()
    End Sub
    Private Sub mnuFormat_Paragraph_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_Paragraph.Click

        txcMain.ParagraphFormatDialog()
    End Sub
    Private Sub mnuFormat_Tabs_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_Tabs.Click

        txcMain.TabDialog()
    End Sub
    Private Sub btnBullets_DropDownOpening(sender As System.Object, e As System.EventArgs) Handles btnBullets.DropDownOpening

        ' Both level items require the selection to be in a list. Increase stays enabled while the
        ' level is below 10, so 10 is the highest reachable level; decrease stays enabled above 1,
        ' so 1 is the lowest. Example: at level 10, increase is off and decrease is on; at level 1
        ' the reverse.
        mnuFormat_List_IncreaseLevel.Enabled = (txcMain.Selection.ListFormat.Type <> TXTextControl.ListType.NotSpecified) AndAlso (txcMain.Selection.ListFormat.Level < 10)
        mnuFormat_List_DecreaseLevel.Enabled = (txcMain.Selection.ListFormat.Type <> TXTextControl.ListType.NotSpecified) AndAlso (txcMain.Selection.ListFormat.Level > 1)
    End Sub
    Private Sub mnuFormat_List_IncreaseLevel_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_List_IncreaseLevel.Click

        ' Level and indent change together so the list depth and the visual indent stay in step.
        ' The upper bound is enforced only by the enable rule in btnBullets_DropDownOpening.
        txcMain.Selection.ListFormat.Level += 1
        txcMain.Selection.IncreaseIndent()

        ' Reopens the bullets drop-down after the click closed it. This raises DropDownOpening
        ' again, so the level bounds are re-evaluated for the new level.
        btnBullets.ShowDropDown()


    End Sub
    Private Sub mnuFormat_List_DecreaseLevel_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_List_DecreaseLevel.Click

        ' The guard matches the enable rule (Level > 1), so level 1 is never decremented. The
        ' drop-down is reopened either way.
        If txcMain.Selection.ListFormat.Level >= 2 Then

            txcMain.Selection.ListFormat.Level -= 1
            txcMain.Selection.DecreaseIndent()
        End If
        btnBullets.ShowDropDown()

    End Sub
    Private Sub mnuFormat_List_ArabicNumbers_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_List_ArabicNumbers.Click

        ' The item's Checked state as the click is handled picks the branch. Checked applies a
        ' numbered list with Arabic numerals and no format character. Unchecked removes list
        ' formatting and resets the number format.
        If mnuFormat_List_ArabicNumbers.Checked Then
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Numbers

            txcMain.Selection.ListFormat.FormatCharacter = TXTextControl.ListFormatCharacter.None
            txcMain.Selection.ListFormat.NumberFormat = TXTextControl.NumberFormat.Arabic
        Else
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.NotSpecified
            txcMain.Selection.ListFormat.NumberFormat = TXTextControl.NumberFormat.None
        End If
        btnBullets.ShowDropDown()

    End Sub
    Private Sub mnuFormat_List_CapitalLetters_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_List_CapitalLetters.Click

        ' Same pattern as Arabic numbers, with upper-case letters as the number format.
        If mnuFormat_List_CapitalLetters.Checked Then
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Numbers
            txcMain.Selection.ListFormat.NumberFormat = TXTextControl.NumberFormat.UpperCaseLetter
            txcMain.Selection.ListFormat.FormatCharacter = TXTextControl.ListFormatCharacter.None
        Else
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.NotSpecified
            txcMain.Selection.ListFormat.NumberFormat = TXTextControl.NumberFormat.None
        End If
        btnBullets.ShowDropDown()

    End Sub
    Private Sub mnuFormat_List_Letters_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_List_Letters.Click

        ' Same pattern, with lower-case letters.
        If mnuFormat_List_Letters.Checked Then
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Numbers
            txcMain.Selection.ListFormat.NumberFormat = TXTextControl.NumberFormat.LowerCaseLetter
            txcMain.Selection.ListFormat.FormatCharacter = TXTextControl.ListFormatCharacter.None
        Else
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.NotSpecified
            txcMain.Selection.ListFormat.NumberFormat = TXTextControl.NumberFormat.None
        End If
        btnBullets.ShowDropDown()

    End Sub
    Private Sub mnuFormat_List_RomanNumbers_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_List_RomanNumbers.Click

        ' Same pattern, with upper-case Roman numerals.
        If mnuFormat_List_RomanNumbers.Checked Then
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Numbers
            txcMain.Selection.ListFormat.NumberFormat = TXTextControl.NumberFormat.UpperCaseRoman
            txcMain.Selection.ListFormat.FormatCharacter = TXTextControl.ListFormatCharacter.None
        Else
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.NotSpecified
            txcMain.Selection.ListFormat.NumberFormat = TXTextControl.NumberFormat.None
        End If
        btnBullets.ShowDropDown()

    End Sub
    Private Sub mnuFormat_List_SmallRomanNumbers_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_List_SmallRomanNumbers.Click

        ' Same pattern, with lower-case Roman numerals.
        If mnuFormat_List_SmallRomanNumbers.Checked Then
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Numbers
            txcMain.Selection.ListFormat.NumberFormat = TXTextControl.NumberFormat.LowerCaseRoman
            txcMain.Selection.ListFormat.FormatCharacter = TXTextControl.ListFormatCharacter.None
        Else
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.NotSpecified
            txcMain.Selection.ListFormat.NumberFormat = TXTextControl.NumberFormat.None
        End If
        btnBullets.ShowDropDown()

    End Sub
    Private Sub mnuFormat_List_Bullets_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_List_Bullets.Click

        ' The bullet branch sets no NumberFormat, since only the list type distinguishes bullets.
        ' The unchecked branch resets exactly as the numbered items do.
        If mnuFormat_List_Bullets.Checked Then
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.Bullet
            txcMain.Selection.ListFormat.FormatCharacter = TXTextControl.ListFormatCharacter.None
        Else
            txcMain.Selection.ListFormat.Type = TXTextControl.ListType.NotSpecified
            txcMain.Selection.ListFormat.NumberFormat = TXTextControl.NumberFormat.None
        End If
        btnBullets.ShowDropDown()

    End Sub
    Private Sub mnuFormat_Character_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_Character.Click

        txcMain.FontDialog()

    End Sub
    Private Sub mnuFormat_List_Attributes_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_List_Attributes.Click

        txcMain.ListFormatDialog()
    End Sub
    Private Sub mnuView_Popup(sender As System.Object, e As System.EventArgs) Handles btnView.DropDownOpening

        ' Checks are recomputed from the control each time the menu opens, so changes made
        ' elsewhere show up. Draft and page layout are both derived from ViewMode, so any other
        ' mode leaves both unchecked.
        mnuView_Draft.Checked = (txcMain.ViewMode = TXTextControl.ViewMode.NormalView)
        mnuView_PageLayout.Checked = (txcMain.ViewMode = TXTextControl.ViewMode.PageView)
        mnuView_HorizontalRuler.Checked = rlrHorizontal.Visible
        mnuView_TextFrameMarkerLines.Checked = txcMain.TextFrameMarkerLines
        mnuView_DocumentTargetMarkers.Checked = txcMain.DocumentTargetMarkers
        VerticalRulerToolStripMenuItem.Checked = rlrVertical.Visible
    End Sub
    Private Sub mnuView_Normal_Click(sender As System.Object, e As System.EventArgs) Handles mnuView_Draft.Click

        ' The Draft item maps to NormalView. The View popup's checks follow from this on the next
        ' open.
        txcMain.ViewMode = TXTextControl.ViewMode.NormalView

    End Sub
    Private Sub mnuView_PageLayout_Click(sender As System.Object, e As System.EventArgs) Handles mnuView_PageLayout.Click

        txcMain.ViewMode = TXTextControl.ViewMode.PageView
    End Sub
    Private Sub VerticalRulerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerticalRulerToolStripMenuItem.Click

        ' The vertical and horizontal ruler toggles just flip visibility; the View popup reads it
        ' back when next opened.
        rlrVertical.Visible = Not (rlrVertical.Visible)
    End Sub
    Private Sub mnuView_HorizontalRuler_Click(sender As System.Object, e As System.EventArgs) Handles mnuView_HorizontalRuler.Click

        rlrHorizontal.Visible = Not (rlrHorizontal.Visible)
    End Sub
    Private Sub mnuView_TextFrameMarkerLines_Click(sender As System.Object, e As System.EventArgs) Handles mnuView_TextFrameMarkerLines.Click

        txcMain.TextFrameMarkerLines = Not (txcMain.TextFrameMarkerLines)
    End Sub
    Private Sub mnuView_DocumentTargetMarkers_Click(sender As System.Object, e As System.EventArgs) Handles mnuView_DocumentTargetMarkers.Click

        txcMain.DocumentTargetMarkers = Not (txcMain.DocumentTargetMarkers)
    End Sub
    Private Sub NewTextStyleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewTextStyleToolStripMenuItem.Click

        ' Show opens TextStyles modelessly, while the FormatTextStyle item below uses ShowDialog
        ' and blocks until it closes.
        TextStyles.Show()
    End Sub
    Private Sub NewTabToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewTabToolStripMenuItem.Click

        ' The only difference from the CurrentTab item is the Boolean passed to
        ' Common.OpenDocument: False here, True there.
        Common.OpenDocument(False)
    End Sub
    Private Sub CurrentTabToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CurrentTabToolStripMenuItem.Click

        Common.OpenDocument(True)
    End Sub
    Private Sub FormatTextStyleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FormatTextStyleToolStripMenuItem.Click

        TextStyles.ShowDialog()
    End Sub
    ''' <summary>
    ''' One handler serves both MouseDown and MouseUp. The toolbar therefore reflects the formatting
    ''' at the caret after a click and again when a drag selection ends.
    ''' </summary>
    Private Sub txcMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txcMain.MouseDown, txcMain.MouseUp

        GetTextInfo()
    End Sub
    ''' <summary>
    ''' Copies the selection's formatting into the toolbar and menu check states, then refreshes the
    ''' edit buttons through SetButtons. It is called after mouse events and after each alignment
    ''' button.
    ''' </summary>
    Private Sub GetTextInfo()

        btnBold.Checked = txcMain.Selection.Bold
        btnItalic.Checked = txcMain.Selection.Italic
        If txcMain.Selection.Underline = FontUnderlineStyle.Single Then
            SingleToolStripMenuItem.Checked = True
        ElseIf txcMain.Selection.Underline = FontUnderlineStyle.SingleWordsOnly Then
            SingleWordsOnlyToolStripMenuItem.Checked = True
        End If

        ' Maps the selection's list type, and for numbered lists its number format, to the
        ' matching list menu item.
        If txcMain.Selection.ListFormat.Type = ListType.Bullet Then
            mnuFormat_List_Bullets.Checked = True
        ElseIf txcMain.Selection.ListFormat.Type = ListType.Numbers Then
            If txcMain.Selection.ListFormat.NumberFormat = NumberFormat.Arabic Then
                mnuFormat_List_ArabicNumbers.Checked = True
            ElseIf txcMain.Selection.ListFormat.NumberFormat = NumberFormat.UpperCaseRoman Then
                mnuFormat_List_RomanNumbers.Checked = True
            ElseIf txcMain.Selection.ListFormat.NumberFormat = NumberFormat.LowerCaseRoman Then
                mnuFormat_List_SmallRomanNumbers.Checked = True
            ElseIf txcMain.Selection.ListFormat.NumberFormat = NumberFormat.UpperCaseLetter Then
                mnuFormat_List_CapitalLetters.Checked = True

            ElseIf txcMain.Selection.ListFormat.NumberFormat = NumberFormat.LowerCaseLetter Then
                mnuFormat_List_Letters.Checked = True

            End If
        End If

        ' Each of the four known alignments leaves exactly one alignment button checked. Any other
        ' value falls to the final Else and leaves all four unchecked.
        If txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Left Then
            btnLeftAlign.Checked = True
            btnCenterAlign.Checked = False
            btnRightAlign.Checked = False
            btnJustifyAlign.Checked = False

        ElseIf txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center Then
            btnLeftAlign.Checked = False
            btnCenterAlign.Checked = True
            btnRightAlign.Checked = False
            btnJustifyAlign.Checked = False

        ElseIf txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Right Then
            btnLeftAlign.Checked = False
            btnCenterAlign.Checked = False
            btnRightAlign.Checked = True
            btnJustifyAlign.Checked = False


        ElseIf txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Justify Then
            btnLeftAlign.Checked = False
            btnCenterAlign.Checked = False
            btnRightAlign.Checked = False
            btnJustifyAlign.Checked = True

        Else
            btnLeftAlign.Checked = False
            btnCenterAlign.Checked = False
            btnRightAlign.Checked = False
            btnJustifyAlign.Checked = False
        End If

        Try
            ' Font sizes are held in twips, 20 per point. The size is read from InputFormat while
            ' the font name comes from Selection.
            Dim tw As Integer = txcMain.InputFormat.FontSize
            ' Division yields a Double that is rounded to Integer with banker's rounding. Example:
            ' 240 twips gives 12 pt; 230 gives 11.5, which rounds to 12; 250 gives 12.5, which
            ' also rounds to 12.
            Dim pt As Integer = tw / 20
            cmbFonts.Text = txcMain.Selection.FontName
            cmbFontSize.Text = pt
        Catch v As InvalidOperationException
            ' An InvalidOperationException blanks the size box. Any other exception is ignored and
            ' leaves both boxes as they were.
            cmbFontSize.Text = ""
        Catch ex As Exception

        End Try

        SetButtons()
    End Sub
    Private Sub btnBold_Click(sender As System.Object, e As System.EventArgs) Handles btnBold.Click

        ' Copies the button's Checked state, as it stands when Click is handled, onto the
        ' selection. Italic below works the same way.
        If btnBold.Checked Then
            txcMain.Selection.Bold = True
        Else
            txcMain.Selection.Bold = False
        End If
    End Sub
    Private Sub btnItalic_Click(sender As System.Object, e As System.EventArgs) Handles btnItalic.Click

        If btnItalic.Checked Then
            txcMain.Selection.Italic = True
        Else
            txcMain.Selection.Italic = False
        End If

    End Sub
    Private Sub cmbFonts_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbFonts.SelectedIndexChanged

        txcMain.Selection.FontName = CStr(cmbFonts.SelectedItem)
    End Sub
    Private Sub cmbFontSize_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbFontSize.SelectedIndexChanged

        ' Skipped while Starttup is True. Otherwise points become twips: for example, 12 pt gives
        ' 240. A non-numeric item makes CInt throw, and the empty Catch leaves the size unchanged.
        If Not Starttup Then
            Try

                Dim pt As Integer = CInt(cmbFontSize.SelectedItem)
                Dim tw As Integer = pt * 20
                txcMain.Selection.FontSize = tw

            Catch ex As Exception

            End Try
        End If

    End Sub
    Private Sub SingleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SingleToolStripMenuItem.Click

        ' Single and words-only underline are kept mutually exclusive: checking one clears the
        ' other's check. Unchecking either removes the underline.
        If SingleToolStripMenuItem.Checked Then
            txcMain.Selection.Underline = FontUnderlineStyle.Single
            SingleWordsOnlyToolStripMenuItem.Checked = False
        Else
            txcMain.Selection.Underline = FontUnderlineStyle.None
        End If
    End Sub
    Private Sub SingleWordsOnlyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SingleWordsOnlyToolStripMenuItem.Click

        If SingleWordsOnlyToolStripMenuItem.Checked Then
            txcMain.Selection.Underline = FontUnderlineStyle.SingleWordsOnly
            SingleToolStripMenuItem.Checked = False
        Else
            txcMain.Selection.Underline = FontUnderlineStyle.None
        End If
    End Sub
    Private Sub NoneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NoneToolStripMenuItem.Click

        ' None clears both underline checks and the underline itself.
        SingleToolStripMenuItem.Checked = False
        SingleWordsOnlyToolStripMenuItem.Checked = False
        txcMain.Selection.Underline = FontUnderlineStyle.None
    End Sub
    Private Sub btnFontColour_Click(sender As System.Object, e As System.EventArgs) Handles btnFontColour.Click

        Dim colorDlg As New ColorDialog
        ' The dialog starts at the current colour, and the selection changes only when the user
        ' confirms with OK.
        colorDlg.Color = txcMain.Selection.ForeColor
        If colorDlg.ShowDialog = DialogResult.OK Then
            txcMain.Selection.ForeColor = colorDlg.Color
        End If
    End Sub
    Private Sub btnBackColour_Click(sender As System.Object, e As System.EventArgs) Handles btnBackColour.Click

        Dim colorDlg As New ColorDialog
        ' Same flow for the text background colour: seeded from the selection, applied only on OK.
        colorDlg.Color = txcMain.Selection.TextBackColor
        If colorDlg.ShowDialog = DialogResult.OK Then
            txcMain.Selection.TextBackColor = colorDlg.Color

        End If
    End Sub
    Private Sub SetButtons()
        ' Each toolbar button and its menu twin are set together, so they never disagree.
        If txcMain.CanUndo Then
            Undo_stripbutton.Enabled = True
            UndoToolStripMenuItem.Enabled = True
        Else
            Undo_stripbutton.Enabled = False
            UndoToolStripMenuItem.Enabled = False
        End If
        If txcMain.CanRedo Then
            Redo_stripbutton.Enabled = True
            RedoToolStripMenuItem.Enabled = True
        Else
            Redo_stripbutton.Enabled = False
            RedoToolStripMenuItem.Enabled = False
        End If

        ' Cut is gated on CanCopy too, so cut and copy are always enabled or disabled as a pair.
        If txcMain.CanCopy Then
            CutToolStripButton.Enabled = True
            CutToolStripMenuItem.Enabled = True
            CopyToolStripButton.Enabled = True
            CopyToolStripMenuItem.Enabled = True
        Else
            CutToolStripButton.Enabled = False
            CutToolStripMenuItem.Enabled = False
            CopyToolStripButton.Enabled = False
            CopyToolStripMenuItem.Enabled = False
        End If
    End Sub
    Private Sub DeleteTableSelectionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        If Not txcMain.Tables.GetItem() Is Nothing Then
            txcMain.Tables.GetItem().Rows.Remove()

        End If
    End Sub
    Private Sub FormatImageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FormatImageToolStripMenuItem.Click

        ' Opens without checking for an image, unlike mnuFormat_Image below.
        txcMain.ImageAttributesDialog()
    End Sub
    Private Sub FormatTableToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FormatTableToolStripMenuItem.Click

        txcMain.TableFormatDialog()
    End Sub
    Private Sub AppendTextToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles AppendTextToolStripMenuItem1.Click

        ' Delegates to AppendText; the Save, Save As and Close buttons below likewise only
        ' delegate to class methods.
        AppendText()

    End Sub
    Private Sub Save_stripbutton_Click(sender As System.Object, e As System.EventArgs) Handles Save_stripbutton.Click

        SaveChanges()
    End Sub
    Private Sub SaveAs_stripbutton_Click(sender As System.Object, e As System.EventArgs) Handles SaveAs_stripbutton.Click

        SaveAs()
    End Sub
    Private Sub Close_stripbutton_Click(sender As System.Object, e As System.EventArgs) Handles Close_stripbutton.Click

        CloseDocument()
    End Sub
    Private Sub mnuFormat_Image_Click(sender As System.Object, e As System.EventArgs) Handles mnuFormat_Image.Click

        ' The image dialog opens only when an image is current at the caret.
        If Not txcMain.Images.GetItem Is Nothing Then
            txcMain.ImageAttributesDialog()
        End If
    End Sub
    Private Sub btnLeftAlign_Click(sender As System.Object, e As System.EventArgs) Handles btnLeftAlign.Click

        txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Left
        ' Re-reading the formatting after the change leaves the alignment group with exactly one
        ' checked button. The other three alignment handlers do the same.
        GetTextInfo()

    End Sub
    Private Sub btnCenterAlign_Click(sender As System.Object, e As System.EventArgs) Handles btnCenterAlign.Click

        txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center
        GetTextInfo()
    End Sub
    Private Sub btnRightAlign_Click(sender As System.Object, e As System.EventArgs) Handles btnRightAlign.Click

        txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Right
        GetTextInfo()

    End Sub
    Private Sub btnJustifyAlign_Click(sender As System.Object, e As System.EventArgs) Handles btnJustifyAlign.Click

        txcMain.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Justify
        GetTextInfo()

    End Sub
    Private Sub btnShowHideStatusBar_Click(sender As System.Object, e As System.EventArgs) Handles btnShowHideStatusBar.Click

        ' Persists the choice, applies it to the status strip and mirrors the main form's menu
        ' item. The CheckStateChanged handler repeats this so checks set from code are applied
        ' too.
        My.Settings.ShowStatusBar = btnShowHideStatusBar.Checked
        tstStatus.Visible = btnShowHideStatusBar.Checked
        MainForm.ShowStatusBarToolStripMenuItem.Checked = btnShowHideStatusBar.Checked
    End Sub
    Private Sub btnMenuBar_Click(sender As System.Object, e As System.EventArgs) Handles btnMenuBar.Click

        My.Settings.AutoHideTop = btnMenuBar.Checked
        ' Autohide is what txcMain_MouseEnter reads to decide whether the bars are hidden.
        Autohide = btnMenuBar.Checked
        MainForm.AutoHideMenuBarToolStripMenuItem.Checked = btnMenuBar.Checked
    End Sub
    Private Sub btnMenuBar_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles btnMenuBar.CheckStateChanged

        ' Runs on any check change, including ones made from code, so the setting, the Autohide
        ' flag and the main form's item stay in step.
        My.Settings.AutoHideTop = btnMenuBar.Checked
        Autohide = btnMenuBar.Checked
        MainForm.AutoHideMenuBarToolStripMenuItem.Checked = btnMenuBar.Checked
    End Sub
    Private Sub btnShowHideStatusBar_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles btnShowHideStatusBar.CheckStateChanged

        ' Same sync as the status bar click handler, but triggered by any change to the check
        ' state.
        My.Settings.ShowStatusBar = btnShowHideStatusBar.Checked
        tstStatus.Visible = btnShowHideStatusBar.Checked
        MainForm.ShowStatusBarToolStripMenuItem.Checked = btnShowHideStatusBar.Checked
    End Sub
    Private Sub txcMain_MouseLeave(sender As Object, e As System.EventArgs) Handles txcMain.MouseLeave

        ' Leaving the editor always shows both bars. Together with MouseEnter, this means the bars
        ' are hidden only while the pointer is over the editor and Autohide is on.
        tstMain.Visible = True

        bbMain.Visible = True
    End Sub
    Private Sub txcMain_MouseEnter(sender As Object, e As System.EventArgs) Handles txcMain.MouseEnter

        ' On entry the bars are hidden only when Autohide is set; otherwise they are shown.
        If Autohide Then
            tstMain.Visible = False
            bbMain.Visible = False
        Else
            tstMain.Visible = True
            bbMain.Visible = True
        End If
    End Sub
End Class
