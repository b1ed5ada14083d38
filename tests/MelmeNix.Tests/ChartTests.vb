Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>The chart creator, opened as a user opens it: from a rich-text tab's Chart menu item.</summary>
Public Class ChartTests
    Private ReadOnly Seen As New List(Of String)
    Private Shared ReadOnly KeyPress As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

    ' Series added (up to 64), renamed, removed, their data cleared.
    <Fact>
    Public Sub AddsRenamesRemovesAndClearsSeries()
        WithChart(Sub(f, rte)
                      Dim cht = f.chtMain
                      ' The name offered is "Series" and the next count.
                      UI.Press("OK")
                      UI.Press(f.btnAddSeries)
                      Assert.Equal("Series2", f.cmbSeriesList.SelectedItem)
                      Input("Sales")
                      UI.Press(f.btnRenameSeries)
                      Assert.Equal({"Series1", "Sales"}, Names(f))
                      f.cmbSeriesList.SelectedIndex = 1
                      ' A name in use is refused with a message, in adding and in renaming.
                      Input("Series1")
                      Note()
                      UI.Press(f.btnAddSeries)
                      Input("Series1")
                      Note()
                      UI.Press(f.btnRenameSeries)
                      Assert.Equal({"New Series", "Rename Series"}, Seen)
                      Assert.Equal({"Series1", "Sales"}, Names(f))
                      f.cmbSeriesList.SelectedIndex = 1
                      Input("4")
                      UI.Press(f.btnAddData)
                      Input("6")
                      UI.Press(f.btnAddData)
                      UI.Press("OK")
                      UI.Press(f.btnClearData)
                      Assert.Empty(cht.Series("Sales").Points)
                      Assert.Empty(f.cmbPointRemove.Items)
                      ' With no point left, the point buttons do nothing.
                      UI.Press(f.btnDeleteAtPoint)
                      UI.Press(f.btnDuplicate)
                      Seen.Clear()
                      f.cmbSeriesList.SelectedIndex = 0
                      UI.Press("OK")
                      UI.Press(f.btnRemoveSeries)
                      Assert.Equal({"Sales"}, Names(f))
                      ' The 64th series is taken, the 65th refused with a message.
                      While cht.Series.Count < 63
                          cht.Series.Add("S" & cht.Series.Count)
                      End While
                      UI.Press("OK")
                      UI.Press(f.btnAddSeries)
                      Assert.Equal("Series64", cht.Series(63).Name)
                      Note()
                      UI.Press(f.btnAddSeries)
                      Assert.Equal({"Series Limit Reached"}, Seen)
                      Assert.Equal(64, cht.Series.Count)
                  End Sub)
    End Sub

    ' Numbers added (a letter refused), a value changed, points duplicated and deleted, a value shown, a point named.
    <Fact>
    Public Sub EditsPoints()
        WithChart(Sub(f, rte)
                      Dim s = f.chtMain.Series(0)
                      UI.Answer(Sub(w)
                                    Dim box = UI.Find(Of TextBox)(w).First()
                                    box.Text = "x5"
                                    Note()
                                    UI.Click(w, "OK")
                                    box.Text = "5x"
                                    Note()
                                    UI.Click(w, "OK")
                                    box.Text = "5"
                                    UI.Click(w, "OK")
                                End Sub)
                      UI.Press(f.btnAddData)
                      Assert.Equal({"Invalid Character", "Invalid Character"}, Seen)
                      Input("7")
                      UI.Press(f.btnAddData)
                      Input("9")
                      UI.Press(f.btnAddData)
                      Assert.Equal({5.0, 7, 9}, Values(s))
                      ' A duplicate is a copy of the point, at the end and selected; it is changed and deleted by its place.
                      f.cmbPointRemove.SelectedIndex = 0
                      UI.Press(f.btnDuplicate)
                      Assert.NotSame(s.Points(0), s.Points(3))
                      Input("6")
                      UI.Press(f.btnAddtoPoint)
                      Assert.Equal({5.0, 7, 9, 6}, Values(s))
                      f.cmbPointRemove.SelectedIndex = 0
                      UI.Press(f.btnDuplicate)
                      UI.Press("OK")
                      UI.Press(f.btnDeleteAtPoint)
                      Assert.Equal({5.0, 7, 9, 6}, Values(s))
                      Assert.Equal(4, f.cmbPointRemove.Items.Count)
                      f.cmbPointsX.SelectedIndex = 1
                      f.chkShowCount.Checked = True
                      Input("Feb")
                      UI.Press(f.btnSetX)
                      Assert.True(s.Points(1).IsValueShownAsLabel)
                      Assert.Equal("Feb", s.Points(1).AxisLabel)
                      f.cmbPointsX.SelectedIndex = 2
                      Assert.False(f.chkShowCount.Checked)
                      ' A box with filter 1 refuses a digit anywhere, as the number box refuses a letter.
                      UI.Answer(Sub(w)
                                    Dim box = UI.Find(Of TextBox)(w).First()
                                    box.Text = "a1"
                                    Note()
                                    UI.Click(w, "OK")
                                    Reply(w, "ab")
                                End Sub)
                      Assert.Equal("ab", App.Forms.CInputBox.GetInput("Name", "", "", MessageBoxIcon.None, "OK", "Cancel", 1))
                      Assert.Equal(3, Seen.Count)
                  End Sub)
    End Sub

    ' Chart type, palette, colours, borders, the 3D settings, axis and legend titles.
    <Fact>
    Public Sub ChangesTheLook()
        WithChart(Sub(f, rte)
                      Dim cht = f.chtMain, area = cht.ChartAreas("ChartArea1"), legend = cht.Legends("Default")
                      UI.Press("OK")
                      UI.Press(f.btnAddSeries)
                      Input("3")
                      UI.Press(f.btnAddData)
                      f.cmbChartTypes.SelectedItem = "Line"
                      Assert.All(cht.Series, Sub(s) Assert.Equal(SeriesChartType.Line, s.ChartType))
                      f.cmbPalette.SelectedItem = "Fire"
                      Assert.Equal(ChartColorPalette.Fire, cht.Palette)
                      ' Each colour button, with what it colours, gets a colour of its own from the dialog.
                      Dim buttons = {f.btnSetSeriesColour, f.btnSetPointColour, f.btnSetBackgroundColour, f.btnOuterBGColour, f.btnAreaBorderColour,
                                     f.btnChartTextColour, f.btnLegendBGColour, f.btnLegendBorderColour, f.btnLegendColour}
                      Dim coloured As Func(Of Color)() = {Function() cht.Series(1).Color, Function() cht.Series(1).Points(0).Color,
                          Function() area.BackColor, Function() cht.BackColor, Function() area.BorderColor, Function() area.AxisY.LabelStyle.ForeColor,
                          Function() legend.BackColor, Function() legend.BorderColor, Function() legend.ForeColor}
                      For i = 0 To buttons.Length - 1
                          Dim pick = Color.FromArgb(20 * i, 100, 200)
                          PickColour(pick)
                          UI.Press(buttons(i))
                          Assert.Equal(buttons(i).Text & " " & pick.ToArgb(), buttons(i).Text & " " & coloured(i).Invoke().ToArgb())
                      Next
                      f.chkShowBorder.Checked = False
                      f.chkLegendBorder.Checked = True
                      Assert.Equal(ChartDashStyle.NotSet, area.BorderDashStyle)
                      Assert.Equal(ChartDashStyle.Solid, legend.BorderDashStyle)
                      f.chk3DEnabled.Checked = True
                      Assert.True(area.Area3DStyle.Enable3D)
                      Assert.Equal("180 False, -180 True False", Ends(f.btnIncreaseRotation, f.btnDecreaseRotation, f.lbl3DRotation))
                      Assert.Equal("90 False, -90 True False", Ends(f.btnIncreaseTilt, f.btnDecreaseTilt, f.lblTilt))
                      Assert.Equal("100 False, 0 True False", Ends(f.btnIncreasePerspective, f.btnDecreasePerspective, f.lblPerspective))
                      Assert.Equal({-180, -90, 0}, {area.Area3DStyle.Rotation, area.Area3DStyle.Inclination, area.Area3DStyle.Perspective})
                      f.chk3DEnabled.Checked = False
                      Assert.False(area.Area3DStyle.Enable3D)
                      f.chkInvertWall.Checked = False
                      Assert.False(area.Area3DStyle.IsRightAngleAxes)
                      f.chkGroupData.Checked = True
                      Assert.True(area.Area3DStyle.IsClustered)
                      f.chkRealisticLighting.Checked = True
                      f.chkRealisticLighting.Checked = False
                      Assert.Equal(LightStyle.None, area.Area3DStyle.LightStyle)
                      f.chkRealisticLighting.Checked = True
                      Assert.Equal(LightStyle.Realistic, area.Area3DStyle.LightStyle)
                      Input("Month")
                      UI.Press(f.btnTitleX)
                      Input("Sales")
                      UI.Press(f.btnTitleY)
                      Input("Regions")
                      UI.Press(f.btnSetLegend)
                      Assert.Equal({"Month", "Sales", "Regions"}, {area.AxisX.Title, area.AxisY.Title, legend.Title})
                  End Sub)
    End Sub

    ' Saved as .cxcht and loaded back, exported to PNG and to the rich-text editor; the help messages.
    <Fact>
    Public Sub SavesLoadsAndExports()
        Dim dir = Path.Combine(Path.GetTempPath(), "MelmeNixChartTests")
        Directory.CreateDirectory(dir)
        Try
            WithChart(Sub(f, rte)
                          Dim cht = f.chtMain, file = Path.Combine(dir, "sales.cxcht"), png = Path.Combine(dir, "sales.png")
                          Input("12")
                          UI.Press(f.btnAddData)
                          Input("4")
                          UI.Press(f.btnAddData)
                          PickColour(Color.FromArgb(200, 30, 40))
                          UI.Press(f.btnSetPointColour)
                          UI.Press("OK")
                          UI.Press(f.btnAddSeries)
                          Input("8")
                          UI.Press(f.btnAddData)
                          UI.PickFile(file)
                          f.SaveAsChartFilecxchtToolStripMenuItem.PerformClick()
                          UI.Press("OK")
                          UI.Press(f.btnRemoveSeries)
                          UI.PickFile(file)
                          f.btnLoadChart.PerformClick()
                          Assert.Equal({"Series1", "Series2"}, Names(f))
                          Assert.Equal({12.0, 4}, Values(cht.Series(0)))
                          Assert.Equal({8.0}, Values(cht.Series(1)))
                          ' A file that holds no chart is refused, and closed again; the chart stays.
                          Dim notes = Path.Combine(dir, "notes.cxcht")
                          IO.File.WriteAllText(notes, "<notes/>")
                          UI.PickFile(notes)
                          Note()
                          f.btnLoadChart.PerformClick()
                          IO.File.WriteAllText(notes, "")
                          Assert.Equal({"Series1", "Series2"}, Names(f))

                          ' The picture shows the columns: the coloured point's column is there.
                          UI.PickFile(png)
                          f.ExportToImageToolStripMenuItem.PerformClick()
                          Using bmp As New Bitmap(png)
                              Dim red = 0
                              For x = 0 To bmp.Width - 1
                                  For y = 0 To bmp.Height - 1
                                      If bmp.GetPixel(x, y).ToArgb() = Color.FromArgb(200, 30, 40).ToArgb() Then red += 1
                                  Next
                              Next
                              Assert.Equal(cht.Size, bmp.Size)
                              Assert.True(red > 100, red & " pixels of the column's colour")
                          End Using

                          ' The document holds the picture's data after the temporary file is gone.
                          Note()
                          f.ExportToRTEToolStripMenuItem.PerformClick()
                          Assert.Single(rte.txcMain.Images.Cast(Of Object)())
                          Assert.False(IO.File.Exists(Path.Combine(Application.StartupPath, "chart.png")))
                          Using rtf As New MemoryStream
                              rte.txcMain.Save(rtf, TXTextControl.StreamType.RichTextFormat)
                              Assert.Contains("{\pict\pngblip", Text.Encoding.ASCII.GetString(rtf.ToArray()))
                          End Using

                          For Each helpItem In f.btnHelp.DropDownItems.OfType(Of ToolStripMenuItem)()
                              Note()
                              helpItem.PerformClick()
                          Next
                          Assert.Equal({"Load Chart", "Export to RTE", "Rename Points", "Wrong name in series legend", "Charts in RTE", "Using charts in another program"}, Seen)
                      End Sub)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' Cancel or No changes nothing; naming a point of a series without points says it is out of range.
    <Fact>
    Public Sub CancelOrNoChangesNothing()
        WithChart(Sub(f, rte)
                      UI.Press("Cancel")
                      UI.Press(f.btnAddSeries)
                      UI.Press("No")
                      UI.Press(f.btnRemoveSeries)
                      UI.Answer(Sub(w)
                                    UI.Find(Of TextBox)(w).First().Text = "Renamed"
                                    UI.Click(w, "Cancel")
                                End Sub)
                      UI.Press(f.btnRenameSeries)
                      Assert.Equal({"Series1"}, Names(f))
                      Input("Jan")
                      Note()
                      UI.Press(f.btnSetX)
                      Assert.Equal({"Out of range"}, Seen)
                  End Sub)
    End Sub

    ''' <summary>Opens the chart creator from a new rich-text tab's Chart menu item, runs Work on it and
    ''' closes it. The window is modal, so Work runs from the answer to it.</summary>
    Private Sub WithChart(Work As Action(Of ChartForm, RTE_Adv))
        UI.Fresh(1)
        UI.Run(Sub()
                   Dim rte = DirectCast(UI.Main.tbcMain.SelectedTab.Controls(0), RTE_Adv)
                   Dim shown As ChartForm = Nothing, failure As Exception = Nothing
                   UI.Answer(Sub(w)
                                 shown = DirectCast(w, ChartForm)
                                 Try
                                     Work(shown, rte)
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                                 w.Close()
                             End Sub)
                   rte.ChartToolStripMenuItem.PerformClick()
                   ' The next test gets a new default instance.
                   shown?.Dispose()
                   If failure IsNot Nothing Then Throw New Exception("In the chart creator", failure)
               End Sub)
    End Sub

    ''' <summary>Answers the next input box with Text and OK.</summary>
    Private Sub Input(Text As String)
        UI.Answer(Sub(w)
                      UI.Find(Of TextBox)(w).First().Text = Text
                      UI.Click(w, "OK")
                  End Sub)
    End Sub

    ''' <summary>Answers the next message box with its first button, keeping its caption in Seen.</summary>
    Private Sub Note()
        UI.Answer(Sub(w)
                      Seen.Add(w.Text)
                      UI.Click(w, "OK")
                  End Sub)
    End Sub

    ''' <summary>Answers the next colour dialog with the colour typed into its Red, Green and Blue boxes
    ''' (Mono's dialog takes only text that follows a key press), then OK.</summary>
    Private Sub PickColour(c As Color)
        UI.Answer(Sub(w)
                      ' Mono's boxes in order: Hue, Sat, Bri, Red, Green, Blue.
                      Dim boxes = UI.Find(Of TextBox)(w).Skip(3).ToList()
                      For i = 0 To 2
                          Dim v = {c.R, c.G, c.B}(i).ToString()
                          KeyPress.Invoke(boxes(i), {New KeyPressEventArgs(v(0))})
                          boxes(i).Text = v
                      Next
                      UI.Click(w, "OK")
                  End Sub)
    End Sub

    ''' <summary>Presses Up until it is disabled, then Down until it is: the label and whether Up is
    ''' enabled at the top, then the label and whether Up and Down are enabled at the bottom.</summary>
    Private Function Ends(Up As Button, Down As Button, Value As Label) As String
        For i = 1 To 40
            If Up.Enabled Then UI.Press(Up)
        Next
        Dim top = Value.Text & " " & Up.Enabled
        For i = 1 To 40
            If Down.Enabled Then UI.Press(Down)
        Next
        Return top & ", " & Value.Text & " " & Up.Enabled & " " & Down.Enabled
    End Function

    Private Function Names(f As ChartForm) As String()
        Assert.Equal(f.chtMain.Series.Select(Function(s) s.Name), f.cmbSeriesList.Items.Cast(Of String)())
        Return f.chtMain.Series.Select(Function(s) s.Name).ToArray()
    End Function

    Private Function Values(s As Series) As Double()
        Return s.Points.Select(Function(p) p.YValues(0)).ToArray()
    End Function
End Class
