' Provides an interactive chart editor: button, checkbox and combo handlers edit the series,
' points, colours, 3D view, titles and chart type of one chart control, and the form can save the
' chart as XML, reload it, export it as a PNG or insert it into the current rich-text tab. The
' combo boxes only mirror the chart, so after a structural change the code rebuilds them through
' AddItems, which refills the series list and then calls GetPoints, GetChartType and GetStyles.
' Point handlers find the series and point by the combos' selected indexes, so GetPoints has to
' run whenever the point count or the series selection changes. Every area and legend lookup uses
' the names "ChartArea1" and "Default".
Imports System.Windows.Forms.DataVisualization.Charting 'Import chart functionality, data for a chart could be from anywhere, even datatables!
Imports System.Xml

''' <summary>
''' All data and styling live in chtMain; cmbSeriesList, cmbPointsX and cmbPointRemove hold copies
''' kept in the same order, so combo item i is expected to match chtMain.Series(i) or Points(i).
''' </summary>
Public Class ChartForm

#Region "Charting Functions"

#Region "Add, remove or create new data/series on the chart"

    Private Sub btnAddSeries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSeries.Click 'Add a new series to the chart.
        ' The 64-series cap is checked before prompting, so the user is never asked for a name
        ' that could not be added.
        If chtMain.Series.Count < 64 Then
            ' The suggested name counts the existing series plus one, e.g. with 2 series the box
            ' is prefilled with "Series3".
            Dim Ans As String = CInputBox.GetInput("Enter the name of the new series.", "Series" + (chtMain.Series.Count + 1).ToString, "New Series", MessageBoxIcon.None, "OK", "Cancel", 0)
            ' Only a returned string other than "cx.False" goes ahead; the same check guards every
            ' prompt in this form.
            If Ans <> "cx.False" Then
                ' Series names are unique within a chart, so a name that already exists is refused
                ' with a message.
                Try
                    chtMain.Series.Add(Ans)
                Catch ex As ArgumentException
                    CMsgBox.Show("Couldn't add the series! " & ex.Message, "New Series", "OK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "No", "Cancel")
                    Exit Sub
                End Try
                ' The combo gets the name only after the chart accepted it, keeping both lists in
                ' step; selecting the new item raises SelectedIndexChanged, which refills the
                ' point lists, empty for a new series.
                cmbSeriesList.Items.Add(Ans)
                cmbSeriesList.SelectedItem = Ans
            End If
        Else
            CMsgBox.Show("You have reached the maximum allowed series count of the chart. Remove a series before you try to add a new one.", "Series Limit Reached", "OK", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation, "No", "Cancel")
        End If
    End Sub

    Private Sub btnAddData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddData.Click 'Add a new point to the chart.
        If (cmbSeriesList.SelectedItem = Nothing) = False Then
            Dim Ans As String = CInputBox.GetInput("Enter your data into the box below. Only numbers may be entered into the chart.", "", "Add Data", MessageBoxIcon.None, "OK", "Cancel", 2)
            If Ans <> "cx.False" Then
                ' The point goes to the series at the combo's selected index, relying on the combo
                ' order matching the chart's; GetPoints then relists the points and selects the
                ' last one, the point just added.
                chtMain.Series(cmbSeriesList.SelectedIndex).Points.AddY(Ans)
                GetPoints()

            End If
        End If
    End Sub

    Private Sub btnClearData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearData.Click 'Clear all data from the selected series.
        If CMsgBox.Show("Are you sure you want to remove the data from this series? All data on it will be lost forever!", "Delete Data", "OK", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, "No", "Cancel") = Windows.Forms.DialogResult.Yes Then
            ' Here the series is found by its name, the selected item's text, rather than by
            ' position.
            Dim Ser As Series = chtMain.Series(cmbSeriesList.SelectedItem)
            Ser.Points.Clear()
            ' With the points gone, GetPoints leaves both point lists empty and unselected, so the
            ' point handlers' SelectedIndex < 0 guards stop them.
            GetPoints()
        End If
    End Sub

    Private Sub btnRemoveSeries_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveSeries.Click 'Completely remove a series from the chart.
        If CMsgBox.Show("Are you sure you want to remove this series? All data on it will be deleted as well, and lost forever!", "Delete Series", "OK", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, "No", "Cancel") = Windows.Forms.DialogResult.Yes Then
            Dim Ser As Series = chtMain.Series(cmbSeriesList.SelectedItem)
            chtMain.Series.Remove(Ser)
            cmbSeriesList.Items.Remove(cmbSeriesList.SelectedItem)
            ' When no series remain this is -1, which clears the selection; AddItems then rebuilds
            ' the list anyway and selects the first series if there is one.
            cmbSeriesList.SelectedIndex = cmbSeriesList.Items.Count - 1
            AddItems()
        End If
    End Sub

    Private Sub btnRenameSeries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenameSeries.Click
        Dim Ans As String = CInputBox.GetInput("Enter your new series name.", CStr(cmbSeriesList.SelectedItem), "Rename Series", MessageBoxIcon.None, "OK", "Cancel", 0)
        If Ans <> "cx.False" Then
            ' The combo holds copies of the names, so it is rebuilt after a rename to show the new
            ' one.
            ' A name another series has, or no series selected, is refused with a message.
            Try
                chtMain.Series(cmbSeriesList.SelectedIndex).Name = Ans
            Catch ex As ArgumentException
                CMsgBox.Show("Couldn't rename the series! " & ex.Message, "Rename Series", "OK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "No", "Cancel")
            End Try
            ' AddItems runs even after a refused name, and it resets the selection to the first
            ' series rather than the renamed one.
            AddItems()
        End If
    End Sub

    Private Sub AddItems() 'Updates all lists with the current state of the chart.
        ' Rebuilds the series list in the chart's own order, so combo index i names
        ' chtMain.Series(i); a selection must exist before GetPoints reads it.
        cmbSeriesList.Items.Clear()

        For Each Ser As Series In chtMain.Series
            cmbSeriesList.Items.Add(Ser.Name)
        Next

        Try
            ' Selecting index 0 throws when the chart has no series; the Catch leaves the list
            ' empty, and GetPoints below then clears the point lists through its own Catch.
            cmbSeriesList.SelectedIndex = 0
        Catch ex As Exception
            cmbSeriesList.Items.Clear()
        End Try

        GetPoints()

        GetChartType()

        GetStyles()

    End Sub

    ''' <summary>
    ''' Writes each series' type to the chart type combo in turn, so the last series' type is the
    ''' one left selected. When that changes the selection, cmbChartTypes_SelectedIndexChanged runs
    ''' ChartSelection, which applies that one type to every series.
    ''' </summary>
    Private Sub GetChartType()
        For Each ser As Series In chtMain.Series
            cmbChartTypes.SelectedItem = (ser.ChartType).ToString
        Next

        ' GetPoints runs again here after AddItems' call, leaving the point lists rebuilt with the
        ' last point selected.
        GetPoints()
    End Sub

    Private Sub GetStyles()
        ' Reads back the 3D settings of "ChartArea1"; when a box changes state its CheckedChanged
        ' handler writes the value back, and a ticked chkInvertWall also resets the perspective
        ' label to "0" and its buttons.
        chk3DEnabled.Checked = chtMain.ChartAreas("ChartArea1").Area3DStyle.Enable3D
        lbl3DRotation.Text = chtMain.ChartAreas("ChartArea1").Area3DStyle.Rotation.ToString
        lblTilt.Text = chtMain.ChartAreas("ChartArea1").Area3DStyle.Inclination.ToString
        chkInvertWall.Checked = chtMain.ChartAreas("ChartArea1").Area3DStyle.IsRightAngleAxes

        ' The border boxes are ticked for a solid border and cleared for any other.
        If chtMain.ChartAreas("ChartArea1").BorderDashStyle = ChartDashStyle.Solid Then
            ' When the box changes state, chkShowBorder_CheckedChanged writes Solid or NotSet back
            ' to the area, so a non-solid dash style read here can end up as NotSet.
            chkShowBorder.Checked = True
        Else
            chkShowBorder.Checked = False
        End If

        ' The legend border follows the same rule, and chkLegendBorder_CheckedChanged writes Solid
        ' or NotSet back to the "Default" legend.
        If chtMain.Legends("Default").BorderDashStyle = ChartDashStyle.Solid Then
            chkLegendBorder.Checked = True
        Else
            chkLegendBorder.Checked = False
        End If
    End Sub

    Private Sub btnAddtoPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddtoPoint.Click
        ' Nothing happens unless a point is selected, as after its series' data is cleared.
        If cmbPointRemove.SelectedIndex < 0 Then Exit Sub
        Dim Ans As String = CInputBox.GetInput("Enter your data into the box below. Only numbers may be entered into the chart.", "", "Add Data", MessageBoxIcon.None, "OK", "Cancel", 2)
        If Ans <> "cx.False" Then
            ' The point is replaced in place: removing and then inserting at the same index keeps
            ' its position and the count, so the lists need no refresh. E.g. values 5, 7, 9 with
            ' point "2" selected and input 4 become 5, 4, 9.
            Dim index As Integer = cmbPointRemove.SelectedIndex
            chtMain.Series(cmbSeriesList.SelectedIndex).Points.RemoveAt(index)
            ' The inserted point is new, so colour, value-label and axis-label settings of the old
            ' point are not carried over.
            chtMain.Series(cmbSeriesList.SelectedIndex).Points.InsertY(index, Ans)
        End If
    End Sub

    Private Sub btnDeleteAtPoint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteAtPoint.Click
        If cmbPointRemove.SelectedIndex < 0 Then Exit Sub
        If CMsgBox.Show("Are you sure you want to remove the data from this point? All data in it will be lost forever!", "Delete Data", "OK", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, "No", "Cancel") = Windows.Forms.DialogResult.Yes Then
            ' GetPoints renumbers afterwards: deleting "2" of three points lists "1","2" and
            ' selects "2", which is the former third point.
            chtMain.Series(cmbSeriesList.SelectedIndex).Points.RemoveAt(cmbPointRemove.SelectedIndex)
            GetPoints()
        End If
    End Sub

    ''' <summary>
    ''' A copy of the selected point is appended at the end of the series.
    ''' </summary>
    Private Sub btnDuplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDuplicate.Click
        If cmbPointRemove.SelectedIndex < 0 Then Exit Sub
        Dim p As DataVisualization.Charting.DataPoint = chtMain.Series(cmbSeriesList.SelectedIndex).Points(cmbPointRemove.SelectedIndex)
        ' A clone is added instead of p itself, so the series gets a second DataPoint object
        ' rather than the same one listed twice; GetPoints then selects the copy as the last
        ' point.
        chtMain.Series(cmbSeriesList.SelectedIndex).Points.Add(p.Clone())
        GetPoints()
    End Sub

#End Region

#Region "Change the colour/style of the chart"
    Private Sub cmbPalette_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPalette.SelectedIndexChanged
        ' Matches the combo's display text against fixed names; text that matches none of them
        ' leaves the palette as it was. Series or points given their own colour through the colour
        ' buttons keep it, as an explicit Color overrides the palette.
        Select Case cmbPalette.SelectedItem
            Case "Berry"
                chtMain.Palette = ChartColorPalette.Berry
            Case "Bright"
                chtMain.Palette = ChartColorPalette.Bright
            Case "Bright Pastel"
                chtMain.Palette = ChartColorPalette.BrightPastel
            Case "Chocolate"
                chtMain.Palette = ChartColorPalette.Chocolate
            Case "Earth Tones"
                chtMain.Palette = ChartColorPalette.EarthTones
            Case "Excel"
                chtMain.Palette = ChartColorPalette.Excel
            Case "Fire"
                chtMain.Palette = ChartColorPalette.Fire
            Case "Gray-scale"
                chtMain.Palette = ChartColorPalette.Grayscale
            Case "Light"
                chtMain.Palette = ChartColorPalette.Light
            Case "Pastel"
                chtMain.Palette = ChartColorPalette.Pastel
            Case "Sea Green"
                chtMain.Palette = ChartColorPalette.SeaGreen
            Case "Semi-Transparent"
                chtMain.Palette = ChartColorPalette.SemiTransparent
        End Select
    End Sub

    Private Sub btnSetSeriesColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSeriesColour.Click
        ' The colour handlers seed the dialog with a current colour, so cancelling leaves the
        ' chart untouched.
        Dim clrDlg As New ColorDialog
        ' The series is taken by the combo's selected index, like the data and point handlers.
        clrDlg.Color = chtMain.Series(cmbSeriesList.SelectedIndex).Color
        If clrDlg.ShowDialog = DialogResult.OK Then
            chtMain.Series(cmbSeriesList.SelectedIndex).Color = clrDlg.Color
        End If
    End Sub

    Private Sub btnSetPointColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPointColour.Click
        ' Without a selected point, as after clearing the series, nothing happens.
        If cmbPointRemove.SelectedIndex < 0 Then Exit Sub
        Dim clrDlg As New ColorDialog
        clrDlg.Color = chtMain.Series(cmbSeriesList.SelectedIndex).Points(cmbPointRemove.SelectedIndex).Color
        If clrDlg.ShowDialog = DialogResult.OK Then
            chtMain.Series(cmbSeriesList.SelectedIndex).Points(cmbPointRemove.SelectedIndex).Color = clrDlg.Color
        End If
    End Sub

    Private Sub btnSetBackgroundColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetBackgroundColour.Click
        Dim clrDlg As New ColorDialog
        clrDlg.Color = chtMain.ChartAreas("ChartArea1").BackColor
        If clrDlg.ShowDialog = DialogResult.OK Then
            chtMain.ChartAreas("ChartArea1").BackColor = clrDlg.Color
        End If
    End Sub
    Private Sub chkShowBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowBorder.CheckedChanged
        ' A cleared box sets NotSet rather than another dash style, which GetStyles reads back as
        ' unticked.
        If chkShowBorder.Checked = True Then
            chtMain.ChartAreas("ChartArea1").BorderDashStyle = ChartDashStyle.Solid
        Else
            chtMain.ChartAreas("ChartArea1").BorderDashStyle = ChartDashStyle.NotSet
        End If
    End Sub

    Private Sub btnAreaBorderColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAreaBorderColour.Click
        Dim clrDlg As New ColorDialog
        clrDlg.Color = chtMain.ChartAreas("ChartArea1").BorderColor
        If clrDlg.ShowDialog = DialogResult.OK Then
            chtMain.ChartAreas("ChartArea1").BorderColor = clrDlg.Color
        End If
    End Sub


    ''' <summary>
    ''' Sets the line colour around the whole chart control, as opposed to the plot-area border set
    ''' in btnAreaBorderColour_Click.
    ''' </summary>
    Private Sub btnOutsideBorderColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim clrDlg As New ColorDialog
        clrDlg.Color = chtMain.BorderlineColor
        If clrDlg.ShowDialog = DialogResult.OK Then
            chtMain.BorderlineColor = clrDlg.Color
        End If
    End Sub

    Private Sub chkLegendBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLegendBorder.CheckedChanged
        If chkLegendBorder.Checked = True Then
            ' Only the "Default" legend is changed, while the legend colour handlers below change
            ' every legend.
            chtMain.Legends("Default").BorderDashStyle = ChartDashStyle.Solid
        Else
            chtMain.Legends("Default").BorderDashStyle = ChartDashStyle.NotSet
        End If
    End Sub

    Private Sub btnOuterBGColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOuterBGColour.Click
        Dim clrDlg As New ColorDialog
        ' This is the background of the whole control; btnSetBackgroundColour_Click sets the plot
        ' area's.
        clrDlg.Color = chtMain.BackColor
        If clrDlg.ShowDialog = DialogResult.OK Then
            chtMain.BackColor = clrDlg.Color
        End If
    End Sub

    Private Sub btnChartTextColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChartTextColour.Click
        Dim clrDlg As New ColorDialog
        ' The dialog starts from the Y axis line colour, but OK applies the colour to the labels,
        ' major grid lines and axis lines of both axes, six properties in all.
        clrDlg.Color = chtMain.ChartAreas("ChartArea1").AxisY.LineColor
        If clrDlg.ShowDialog = DialogResult.OK Then
            chtMain.ChartAreas("ChartArea1").AxisX.LabelStyle.ForeColor = clrDlg.Color
            chtMain.ChartAreas("ChartArea1").AxisX.MajorGrid.LineColor = clrDlg.Color
            chtMain.ChartAreas("ChartArea1").AxisX.LineColor = clrDlg.Color
            chtMain.ChartAreas("ChartArea1").AxisY.LabelStyle.ForeColor = clrDlg.Color
            chtMain.ChartAreas("ChartArea1").AxisY.MajorGrid.LineColor = clrDlg.Color
            chtMain.ChartAreas("ChartArea1").AxisY.LineColor = clrDlg.Color
        End If
    End Sub

    Private Sub btnLegendBorderColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLegendBorderColour.Click
        Dim clrDlg As New ColorDialog
        ' Seeded from the "Default" legend, yet applied to every legend in the chart.
        clrDlg.Color = chtMain.Legends("Default").BorderColor
        If clrDlg.ShowDialog = DialogResult.OK Then
            For Each leg As Legend In chtMain.Legends
                leg.BorderColor = clrDlg.Color
            Next
        End If
    End Sub

    Private Sub btnLegendBGColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLegendBGColour.Click
        Dim clrDlg As New ColorDialog
        ' As with the border, the first colour shown is the "Default" legend's and the result goes
        ' to every legend.
        clrDlg.Color = chtMain.Legends("Default").BackColor
        If clrDlg.ShowDialog = DialogResult.OK Then
            For Each leg As Legend In chtMain.Legends
                leg.BackColor = clrDlg.Color
            Next
        End If
    End Sub

    Private Sub btnOutsideBG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dlgImport As New OpenFileDialog
        ' Each filter pattern is separated by a semicolon, and the part after the bar is what the
        ' dialog matches.
        dlgImport.Filter = "Image files (*.jpg; *.jpeg; *.bmp; *.gif; *.png; *.tga)|*.jpg; *.jpeg; *.bmp; *.gif;  *.png; *.tga"
        If dlgImport.ShowDialog = DialogResult.OK Then
            ' BackImage holds the chosen file's path rather than image data.
            chtMain.BackImage = dlgImport.FileName
        End If
    End Sub

    Private Sub btnChartBG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dlgImport As New OpenFileDialog
        dlgImport.Filter = "Image files (*.jpg; *.jpeg; *.bmp; *.gif; *.png; *.tga)|*.jpg; *.jpeg; *.bmp; *.gif;  *.png; *.tga"
        If dlgImport.ShowDialog = DialogResult.OK Then
            ' Same as the outer background, but for the plot area of "ChartArea1".
            chtMain.ChartAreas("ChartArea1").BackImage = dlgImport.FileName
        End If
    End Sub

    Private Sub btnDecreaseRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecreaseRotation.Click
        Try
            ' Steps the rotation down by 10 degrees; the setter throws for a value outside -180 to
            ' 180, and the Catch then disables this button with the value and label left at the
            ' last valid angle. From 30, 21 clicks reach -180 and the next one fails.
            chtMain.ChartAreas("ChartArea1").Area3DStyle.Rotation = chtMain.ChartAreas("ChartArea1").Area3DStyle.Rotation - 10
            lbl3DRotation.Text = CStr(chtMain.ChartAreas("ChartArea1").Area3DStyle.Rotation)
            ' A successful step re-enables the opposite button, which may have been disabled at
            ' its own limit.
            btnIncreaseRotation.Enabled = True
        Catch ex As Exception
            btnDecreaseRotation.Enabled = False
        End Try
    End Sub

    Private Sub btnIncreaseRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncreaseRotation.Click
        Try
            ' From 30, 15 clicks reach 180; the 16th would give 190, which the setter refuses, so
            ' this button is disabled instead.
            chtMain.ChartAreas("ChartArea1").Area3DStyle.Rotation = chtMain.ChartAreas("ChartArea1").Area3DStyle.Rotation + 10
            lbl3DRotation.Text = CStr(chtMain.ChartAreas("ChartArea1").Area3DStyle.Rotation)
            btnDecreaseRotation.Enabled = True
        Catch ex As Exception
            btnIncreaseRotation.Enabled = False
        End Try
    End Sub
    
    Private Sub chk3DEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk3DEnabled.CheckedChanged
        chtMain.ChartAreas("ChartArea1").Area3DStyle.Enable3D = chk3DEnabled.Checked
    End Sub

    Private Sub btnDecreaseTilt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecreaseTilt.Click
        Try
            ' Inclination is limited to -90 to 90; from 30, 12 clicks reach -90 and the next one
            ' throws into the Catch, which disables this button.
            chtMain.ChartAreas("ChartArea1").Area3DStyle.Inclination = chtMain.ChartAreas("ChartArea1").Area3DStyle.Inclination - 10
            lblTilt.Text = CStr(chtMain.ChartAreas("ChartArea1").Area3DStyle.Inclination)
            btnIncreaseTilt.Enabled = True
        Catch ex As Exception
            btnDecreaseTilt.Enabled = False
        End Try
    End Sub

    Private Sub btnIncreaseTilt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncreaseTilt.Click
        Try
            ' From 30, 6 clicks reach 90, and the 7th throws, disabling this button until a
            ' decrease succeeds.
            chtMain.ChartAreas("ChartArea1").Area3DStyle.Inclination = chtMain.ChartAreas("ChartArea1").Area3DStyle.Inclination + 10
            lblTilt.Text = CStr(chtMain.ChartAreas("ChartArea1").Area3DStyle.Inclination)
            btnDecreaseTilt.Enabled = True
        Catch ex As Exception
            btnIncreaseTilt.Enabled = False
        End Try
    End Sub

    Private Sub chkInvertWall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInvertWall.CheckedChanged
        ' Only the label and buttons are reset when ticked; the Perspective property itself is not
        ' written here, and unticking leaves label and buttons as they were.
        chtMain.ChartAreas("ChartArea1").Area3DStyle.IsRightAngleAxes = chkInvertWall.Checked
        If chkInvertWall.Checked = True Then
            lblPerspective.Text = "0"
            btnIncreasePerspective.Enabled = True
            btnDecreasePerspective.Enabled = False
        End If
    End Sub

    Private Sub chkGroupData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGroupData.CheckedChanged
        chtMain.ChartAreas("ChartArea1").Area3DStyle.IsClustered = chkGroupData.Checked
    End Sub

    Private Sub btnIncreasePerspective_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncreasePerspective.Click
        Try
            ' Perspective is limited to 0 to 100; from 0, ten clicks reach 100 and the eleventh
            ' throws, disabling this button.
            chtMain.ChartAreas("ChartArea1").Area3DStyle.Perspective = chtMain.ChartAreas("ChartArea1").Area3DStyle.Perspective + 10
            lblPerspective.Text = CStr(chtMain.ChartAreas("ChartArea1").Area3DStyle.Perspective)
            btnDecreasePerspective.Enabled = True
        Catch ex As Exception
            btnIncreasePerspective.Enabled = False
        End Try
    End Sub

    Private Sub btnDecreasePerspective_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecreasePerspective.Click
        Try
            ' From 0 the first decrease throws, which matches chkInvertWall_CheckedChanged
            ' disabling this button when it sets the label to "0".
            chtMain.ChartAreas("ChartArea1").Area3DStyle.Perspective = chtMain.ChartAreas("ChartArea1").Area3DStyle.Perspective - 10
            lblPerspective.Text = CStr(chtMain.ChartAreas("ChartArea1").Area3DStyle.Perspective)
            btnIncreasePerspective.Enabled = True
        Catch ex As Exception
            btnDecreasePerspective.Enabled = False
        End Try
    End Sub

    Private Sub chkRealisticLighting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRealisticLighting.CheckedChanged
        ' Only the Checked state gives realistic light; Unchecked or Indeterminate gives None.
        If chkRealisticLighting.CheckState = CheckState.Checked Then
            chtMain.ChartAreas("ChartArea1").Area3DStyle.LightStyle = LightStyle.Realistic
        Else
            chtMain.ChartAreas("ChartArea1").Area3DStyle.LightStyle = LightStyle.None
        End If
    End Sub

    Private Sub btnLegendColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLegendColour.Click
        Dim clrDlg As New ColorDialog
        ' The text colour is seeded from the "Default" legend and applied to every legend.
        clrDlg.Color = chtMain.Legends("Default").ForeColor
        If clrDlg.ShowDialog = DialogResult.OK Then
            For Each leg As Legend In chtMain.Legends
                leg.ForeColor = clrDlg.Color
            Next
        End If
    End Sub

    Private Sub btnWider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each call widens the control by 30 pixels with no upper limit here; a wider control also
        ' gives a wider exported image.
        chtMain.Width += 30
    End Sub
#End Region

#Region "Change the data and labels for the chart"
    Private Sub btnTitleX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTitleX.Click
        ' The prompt is prefilled with the current title; accepting an empty answer leaves the
        ' axis with an empty title.
        Dim Ans As String = CInputBox.GetInput("Enter your new title name for the X Axis.", chtMain.ChartAreas("ChartArea1").AxisX.Title, "Rename Series", MessageBoxIcon.None, "OK", "Cancel", 0)
        If Ans <> "cx.False" Then
            chtMain.ChartAreas("ChartArea1").AxisX.Title = Ans
        End If
    End Sub

    Private Sub btnTitleY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTitleY.Click
        Dim Ans As String = CInputBox.GetInput("Enter your new title name for the Y Axis.", chtMain.ChartAreas("ChartArea1").AxisY.Title, "Rename Series", MessageBoxIcon.None, "OK", "Cancel", 0)
        If Ans <> "cx.False" Then
            chtMain.ChartAreas("ChartArea1").AxisY.Title = Ans
        End If
    End Sub

    Private Sub btnSetX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetX.Click
        ' The If operator evaluates only the chosen branch, so with no point picked the prefill is
        ' empty and Points(-1) is never read.
        Dim Ans As String = CInputBox.GetInput("Enter your new point name.", If(cmbPointsX.SelectedIndex < 0, "", chtMain.Series(cmbSeriesList.SelectedIndex).Points(cmbPointsX.SelectedIndex).AxisLabel), "Name points", MessageBoxIcon.None, "OK", "Cancel", 0)
        If Ans <> "cx.False" Then
            ' Any failure of the lookup, such as no point or no series selected, is turned into
            ' the out-of-range message.
            Try
                chtMain.Series(cmbSeriesList.SelectedIndex).Points(cmbPointsX.SelectedIndex).AxisLabel = Ans
            Catch ex As Exception
                CMsgBox.Show("The point was out of range!", "Out of range", "OK", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation, "No", "Cancel")
            End Try
        End If
    End Sub

    Private Sub btnSetLegend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetLegend.Click
        Dim Ans As String = CInputBox.GetInput("Enter your new name for the series legend", chtMain.ChartAreas("ChartArea1").AxisY.Title, "Rename Legend", MessageBoxIcon.None, "OK", "Cancel", 0)
        If Ans <> "cx.False" Then
            ' The answer becomes the title of the "Default" legend only.
            chtMain.Legends("Default").Title = Ans
        End If
    End Sub

    Private Sub cmbSeriesList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeriesList.SelectedIndexChanged
        ' Picking another series relists its points, so the point handlers work on the new series.
        GetPoints()
    End Sub

    Private Sub chkShowCount_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowCount.CheckedChanged
        ' The value label is set per point, for the point selected in cmbPointsX only.
        If cmbPointsX.SelectedIndex < 0 Then Exit Sub
        chtMain.Series(cmbSeriesList.SelectedIndex).Points(cmbPointsX.SelectedIndex).IsValueShownAsLabel = chkShowCount.Checked
    End Sub

    Private Sub cmbPointsX_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPointsX.SelectedIndexChanged
        ' Syncing the box raises chkShowCount_CheckChanged when its state changes, which writes
        ' the same value back to the point.
        chkShowCount.Checked = chtMain.Series(cmbSeriesList.SelectedIndex).Points(cmbPointsX.SelectedIndex).IsValueShownAsLabel
    End Sub

#End Region

#End Region

#Region "Updating/changing based on user input"

    ''' <summary>
    ''' Both point lists show 1-based numbers while their SelectedIndex is the 0-based point index.
    ''' For example, three points list as "1","2","3", and picking "1" means Points(0). With no
    ''' series selected, the lists are cleared, then the lookup throws into the empty Catch.
    ''' </summary>
    Private Sub GetPoints() 'Fill the labels and values in Point to make it easy for the user to work with.
        Try
            ' Both lists are cleared first, so a failed series lookup below leaves them empty.
            cmbPointsX.Items.Clear()
            cmbPointRemove.Items.Clear()
            Dim Count As Integer = chtMain.Series(cmbSeriesList.SelectedIndex).Points.Count
            Dim I As Integer
            While I < Count
                cmbPointsX.Items.Add(I + 1)
                cmbPointRemove.Items.Add(I + 1)
                I += 1
            End While
            ' Selecting the last item gives -1 when there are no points, leaving nothing selected;
            ' this raises cmbPointsX_SelectedIndexChanged, and any exception from it is swallowed
            ' by the Catch.
            cmbPointsX.SelectedIndex = cmbPointsX.Items.Count - 1
            cmbPointRemove.SelectedIndex = cmbPointRemove.Items.Count - 1
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmbChartTypes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChartTypes.SelectedIndexChanged
        ' The combo's display text is passed on unchanged; ChartSelection matches it word for
        ' word.
        ChartSelection(CStr(cmbChartTypes.SelectedItem))
    End Sub

    Public Sub ChartSelection(ByVal Type As String) 'Applies the chosen chart type to every series.
        ' Type must match a Case label exactly, e.g. "Stacked Bar Percentage" gives StackedBar100;
        ' any other text changes nothing. Afterwards all series share one type, while a series
        ' added later keeps the library's default type until the combo changes again.
        Select Case Type
            Case "Area"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Area
                Next
            Case "Bar"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Bar
                Next
            Case "Bubble"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Bubble
                Next
            Case "Candlestick"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Candlestick
                Next
            Case "Column"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Column
                Next
            Case "Doughnut"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Doughnut
                Next
            Case "FastLine"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.FastLine
                Next
            Case "FastPoint"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.FastPoint
                Next
            Case "Funnel"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Funnel
                Next
            Case "Line"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Line
                Next
            Case "Pie"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Pie
                Next
            Case "Point"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Point
                Next
            Case "Polar"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Polar
                Next
            Case "Pyramid"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Pyramid
                Next
            Case "Radar"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Radar
                Next
            Case "Range"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Range
                Next
            Case "Range Bar"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.RangeBar
                Next
            Case "Range Column"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.RangeColumn
                Next
            Case "Spline"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Spline
                Next
            Case "Spline Area"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.SplineArea
                Next
            Case "Spline Range"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.SplineRange
                Next
            Case "Stacked Area"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.StackedArea
                Next
            Case "Stacked Area Percentage"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.StackedArea100
                Next
            Case "Stacked Bar"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.StackedBar
                Next
            Case "Stacked Bar Percentage"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.StackedBar100
                Next
            Case "Stacked Column"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.StackedColumn
                Next
            Case "Stacked Column Percentage"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.StackedColumn100
                Next
            Case "StepLine"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.StepLine
                Next
            Case "Stock"
                For Each ser As Series In chtMain.Series
                    ser.ChartType = SeriesChartType.Stock
                Next
        End Select
    End Sub

#End Region

#Region "Loading, Saving to programs"
    Private Sub SaveAsChartFilecxchtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsChartFilecxchtToolStripMenuItem.Click
        ' Writes the chart's state as UTF-8 XML through the chart's own serializer; .cxcht is only
        ' the extension offered, and btnLoadChart_Click reads the same format back.
        Dim saveCht As New SaveFileDialog
        saveCht.Filter = "Chart Files (*.cxcht)|*.cxcht"
        If saveCht.ShowDialog = DialogResult.OK Then
            Dim writer As XmlTextWriter
            writer = New XmlTextWriter(saveCht.FileName, System.Text.Encoding.UTF8)
            chtMain.Serializer.Save(writer)
            ' Closing the writer flushes the XML and releases the file.
            writer.Close()
        End If
    End Sub

    Private Sub btnLoadChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadChart.Click
        Dim loadCht As New OpenFileDialog
        loadCht.Filter = "Chart Files (*.cxcht)|*.cxcht"
        If loadCht.ShowDialog = DialogResult.OK Then
            Dim reader As XmlTextReader
            reader = New XmlTextReader(loadCht.FileName)
            ' With no resolver, external references such as DTDs or entities in the file are not
            ' fetched.
            reader.XmlResolver = Nothing
            ' Serializer.Load replaces the chart's contents. Every handler looks up the area as
            ' "ChartArea1" and the legend as "Default", so a loaded file must keep those names.
            ' A file that is no chart is refused with a message, and closed either way.
            Try
                chtMain.Serializer.Load(reader)
            Catch ex As Exception
                CMsgBox.Show("Couldn't load this chart! " & ex.Message, "Load Chart", "OK", MessageBoxButtons.OK, MessageBoxIcon.Error, "No", "Cancel")
            Finally
                reader.Close()
            End Try
        End If
        ' AddItems runs whether or not a file was chosen or loaded, resyncing every control with
        ' whatever the chart now holds.
        AddItems()
    End Sub

    Private Sub ExportToImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToImageToolStripMenuItem.Click
        Dim saveImg As New SaveFileDialog
        saveImg.Filter = "PNG image(*.png)|*.png"
        If saveImg.ShowDialog = DialogResult.OK Then
            ' SaveImage draws the chart at the control's current size.
            chtMain.SaveImage(saveImg.FileName, ChartImageFormat.Png)
        End If
    End Sub

    Private Sub ExportToRTEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToRTEToolStripMenuItem.Click
        CMsgBox.Show("Once you export this chart to the RTE, you can't change it from within it, to change it, you should save this chart first!", "Export to RTE", "OK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "No", "Cancel")
        Dim RTE As RTE_Adv
        ' The warning is shown first, but the chart is inserted only when the type returned is 1.
        Dim Type As Short = Common.GetDocType()
        If Type = 1 Then
            ' The chart is written to a fixed file name in the startup folder, replacing any
            ' earlier export there.
            chtMain.SaveImage(System.Windows.Forms.Application.StartupPath + "\chart.png", System.Drawing.Imaging.ImageFormat.Png)
            ' The target is the first control on MainForm's selected tab, taken as the rich-text
            ' editor.
            RTE = MainForm.tbcMain.SelectedTab.Controls(0)
            Dim img As New TXTextControl.Image
            ' SaveAsData has the document keep the picture's data rather than the file path, which
            ' lets the temporary file be deleted once it has been added.
            img.SaveMode = TXTextControl.ImageSaveMode.SaveAsData
            img.FileName = System.Windows.Forms.Application.StartupPath + "\chart.png"
            RTE.txcMain.Images.Add(img, -1)
            IO.File.Delete(img.FileName)
        End If
    End Sub
#End Region

#Region "Help Menu"
    Private Sub RenamingPointsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenamingPointsToolStripMenuItem.Click
        ' The help items only show fixed messages and change nothing on the chart.
        CMsgBox.Show("To rename a point, goto ""Labels and Legends"" and under 'Labels', you'll be able to change then name of the point you choose.", "Rename Points", "OK", MessageBoxButtons.OK, MessageBoxIcon.Information, "No", "Cancel")
    End Sub

    Private Sub WhyDidMySeriesNameChangeToPointToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhyDidMySeriesNameChangeToPointToolStripMenuItem.Click
        CMsgBox.Show("The chart type you chose uses the names of data points instead of the series name as a legend. Refer to ""Renaming Points"" to learn how to change the point names.", "Wrong name in series legend", "OK", MessageBoxButtons.OK, MessageBoxIcon.Information, "No", "Cancel")
    End Sub

    Private Sub HowDoIExportToTheRichTextEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HowDoIExportToTheRichTextEditorToolStripMenuItem.Click
        CMsgBox.Show("Click ""Export to RTE"". Please note the image size produced depends on the size of the preview window, adjust it if the size is incorrect.", "Charts in RTE", "OK", MessageBoxButtons.OK, MessageBoxIcon.Information, "No", "Cancel")
    End Sub

    Private Sub CanIUseTheChartsInAnotherProgramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CanIUseTheChartsInAnotherProgramToolStripMenuItem.Click
        CMsgBox.Show("YES! The charts generated from this creator can be exported as a regular PNG image, which you can use it outside MelmeNix. Just because it was produced in this creator doesn't mean it won't work elsewhere.", "Using charts in another program", "OK", MessageBoxButtons.OK, MessageBoxIcon.Information, "No", "Cancel")
    End Sub
#End Region

#Region "Forms and Loading Events"

    Private Sub ChartForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Syncs the series list, point lists, chart type and style controls with the chart as
        ' built at design time before the user touches anything.
        AddItems()
    End Sub
#End Region

End Class
