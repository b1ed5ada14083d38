' Stand-in for the .NET chart control (System.Windows.Forms.DataVisualization.Charting), written
' for MelmeNix because Mono's own assembly is not usable; not the real library.
' This file: the plain, flat renderer used for painting and for SaveImage. It draws the chart's
' background, the first area with its axes, grid, labels and titles, every series in that area
' (columns, or a line for the line types) and the first legend on the right.
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Paints a Chart onto a Graphics for both OnPaint and SaveImage. It draws only the first chart
    ''' area and the first legend, unlike the .NET chart control, which lays out and draws every
    ''' chart area and every enabled legend.
    ''' </summary>
    Friend Module ChartRenderer

        Private Const Margin As Integer = 10
        Private ReadOnly RightAligned As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
        Private ReadOnly Centered As New StringFormat With {.Alignment = StringAlignment.Center}

        Friend Sub Draw(chart As Chart, g As Graphics, size As Size)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.Clear(chart.BackColor)
            Dim bounds As New Rectangle(Point.Empty, size)
            DrawBackImage(g, chart.BackImage, bounds)
            If Not chart.BorderlineColor.IsEmpty Then
                Using pen As New Pen(chart.BorderlineColor)
                    g.DrawRectangle(pen, 0, 0, size.Width - 1, size.Height - 1)
                End Using
            End If
            Dim plot = Rectangle.Inflate(bounds, -Margin, -Margin)
            If chart.Legends.Count > 0 Then
                Dim legendWidth = DrawLegend(chart, chart.Legends(0), g, plot)
                plot.Width -= legendWidth + Margin
            End If
            If chart.ChartAreas.Count > 0 Then DrawArea(chart, chart.ChartAreas(0), g, plot)
        End Sub

        ''' <summary>The series' own colour, else the palette's colour for its position.</summary>
        Private Function SeriesColor(chart As Chart, index As Integer) As Color
            If Not chart.Series(index).Color.IsEmpty Then Return chart.Series(index).Color
            Dim colors = PaletteColors(chart.Palette)
            Return colors(index Mod colors.Length)
        End Function

        Private Function PaletteColors(palette As ChartColorPalette) As Color()
            Dim names As String
            Select Case palette
                Case ChartColorPalette.Berry : names = "BlueViolet MediumOrchid RoyalBlue MediumVioletRed MediumPurple Purple"
                Case ChartColorPalette.Bright : names = "Green Blue Purple Lime Fuchsia Teal Orange"
                Case ChartColorPalette.Chocolate : names = "Sienna Chocolate DarkRed Peru Brown SandyBrown"
                Case ChartColorPalette.EarthTones : names = "Olive SaddleBrown DarkGoldenrod OliveDrab Peru DarkKhaki"
                Case ChartColorPalette.Excel : names = "RoyalBlue Firebrick OliveDrab Indigo DarkCyan DarkOrange"
                Case ChartColorPalette.Fire : names = "Gold Red DeepPink Crimson DarkOrange Orange"
                Case ChartColorPalette.Grayscale : names = "Silver Gray DimGray DarkGray LightGray"
                Case ChartColorPalette.Light : names = "Lavender LightCoral PaleGreen LightSkyBlue Khaki Plum"
                Case ChartColorPalette.Pastel : names = "SkyBlue LimeGreen MediumOrchid LightCoral SteelBlue YellowGreen"
                Case ChartColorPalette.SeaGreen : names = "SeaGreen MediumAquamarine SteelBlue DarkCyan CadetBlue MediumSeaGreen"
                Case ChartColorPalette.SemiTransparent : names = "Red Green Blue Gold Purple Aqua"
                Case Else : names = "CornflowerBlue SandyBrown IndianRed SteelBlue Silver MediumSeaGreen" ' BrightPastel
            End Select
            Dim alpha = If(palette = ChartColorPalette.SemiTransparent, 150, 255)
            Return names.Split(" "c).Select(Function(n) Color.FromArgb(alpha, Color.FromName(n))).ToArray()
        End Function

        Private Sub DrawBackImage(g As Graphics, path As String, r As Rectangle)
            If path = "" Then Return
            Using img = Image.FromFile(path)
                g.DrawImage(img, r)
            End Using
        End Sub

        Private Function IsLine(t As SeriesChartType) As Boolean
            ' Spline and StepLine are grouped with Line here, and all of them are drawn below as
            ' straight segments between points. The .NET chart instead draws Spline as a smooth
            ' curve and StepLine as horizontal and vertical steps. Every other type, such as Bar,
            ' Pie or Area, is drawn as columns, unlike the .NET chart, which gives each type its
            ' own shape.
            Return t = SeriesChartType.Line OrElse t = SeriesChartType.FastLine OrElse
                t = SeriesChartType.Spline OrElse t = SeriesChartType.StepLine
        End Function

        ''' <summary>Draws the legend at the top right of r: title, then a swatch and name per
        ''' series. Returns its width.</summary>
        Private Function DrawLegend(chart As Chart, legend As Legend, g As Graphics, r As Rectangle) As Integer
            Dim font = chart.Font, row = font.Height + 4, swatch = font.Height
            Dim w = g.MeasureString(legend.Title, font).Width
            For Each s In chart.Series
                w = Math.Max(w, swatch + 4 + g.MeasureString(s.Name, font).Width)
            Next
            Dim box As New Rectangle(r.Right - CInt(w) - 12, r.Top, CInt(w) + 12, row * (chart.Series.Count + 1) + 6)
            If Not legend.BackColor.IsEmpty Then
                Using b As New SolidBrush(legend.BackColor)
                    g.FillRectangle(b, box)
                End Using
            End If
            If legend.BorderDashStyle <> ChartDashStyle.NotSet Then
                Using pen As New Pen(legend.BorderColor)
                    g.DrawRectangle(pen, box)
                End Using
            End If
            Using text As New SolidBrush(legend.ForeColor), bold As New Font(font, FontStyle.Bold)
                g.DrawString(legend.Title, bold, text, box.Left + 6, box.Top + 4)
                For i = 0 To chart.Series.Count - 1
                    Dim y = box.Top + 4 + row * (i + 1)
                    Using b As New SolidBrush(SeriesColor(chart, i))
                        g.FillRectangle(b, box.Left + 6, y + 1, swatch, swatch - 2)
                    End Using
                    g.DrawString(chart.Series(i).Name, font, text, box.Left + 10 + swatch, y)
                Next
            End Using
            Return box.Width
        End Function

        ''' <summary>Draws the area in r: the value axis from the smallest to the largest value (0
        ''' included), one slot per point index on the X axis, the series, axes and titles.</summary>
        Private Sub DrawArea(chart As Chart, area As ChartArea, g As Graphics, r As Rectangle)
            Dim font = chart.Font
            ' Only the first Y value of each point is read here. Types that use several Y values
            ' in the .NET chart, such as range or stock types, are scaled and drawn from that
            ' first value alone.
            Dim values = chart.Series.SelectMany(Function(s) s.Points).Select(Function(p) p.YValues(0)).ToList()
            Dim low = Math.Min(0, If(values.Count > 0, values.Min(), 0))
            Dim high = Math.Max(0, If(values.Count > 0, values.Max(), 0))
            If high = low Then high = low + 1
            Dim stepSize = NiceStep((high - low) / 5)
            low = Math.Floor(low / stepSize) * stepSize
            high = Math.Ceiling(high / stepSize) * stepSize
            Dim ticks As New List(Of Double)
            For k = 0 To CInt(Math.Round((high - low) / stepSize))
                ticks.Add(Math.Round(low + k * stepSize, 10))
            Next
            Dim labelWidth = ticks.Max(Function(v) g.MeasureString(v.ToString(), font).Width)

            ' The plotting rectangle leaves room for the labels and titles on the left and below,
            ' and for a shown value above the highest point.
            Dim leftRoom = CInt(labelWidth) + 6 + If(area.AxisY.Title <> "", font.Height + 4, 0)
            Dim bottomRoom = font.Height + 6 + If(area.AxisX.Title <> "", font.Height + 4, 0)
            Dim plot As New Rectangle(r.Left + leftRoom, r.Top + font.Height, r.Width - leftRoom, r.Height - bottomRoom - font.Height)
            If plot.Width < 1 OrElse plot.Height < 1 Then Return
            Dim yOf = Function(v As Double) CSng(plot.Bottom - (v - low) / (high - low) * plot.Height)

            If Not area.BackColor.IsEmpty Then
                Using b As New SolidBrush(area.BackColor)
                    g.FillRectangle(b, plot)
                End Using
            End If
            DrawBackImage(g, area.BackImage, plot)

            Using gridPen As New Pen(area.AxisY.MajorGrid.LineColor), labelBrush As New SolidBrush(area.AxisY.LabelStyle.ForeColor)
                For Each v In ticks
                    g.DrawLine(gridPen, plot.Left, yOf(v), plot.Right, yOf(v))
                    g.DrawString(v.ToString(), font, labelBrush, plot.Left - 3, yOf(v), RightAligned)
                Next
            End Using

            ' One slot per point index; columns of the column series stand side by side in a slot.
            Dim slots = Math.Max(1, chart.Series.Select(Function(s) s.Points.Count).DefaultIfEmpty(0).Max())
            Dim slot = plot.Width / slots
            Dim xOf = Function(i As Integer) CSng(plot.Left + slot * (i + 0.5))
            Using gridPen As New Pen(area.AxisX.MajorGrid.LineColor), labelBrush As New SolidBrush(area.AxisX.LabelStyle.ForeColor)
                For i = 0 To slots - 1
                    g.DrawLine(gridPen, xOf(i), plot.Top, xOf(i), plot.Bottom)
                    Dim label = (i + 1).ToString()
                    For Each s In chart.Series
                        If i < s.Points.Count AndAlso s.Points(i).AxisLabel <> "" Then label = s.Points(i).AxisLabel : Exit For
                    Next
                    g.DrawString(label, font, labelBrush, xOf(i), plot.Bottom + 3, Centered)
                Next
            End Using

            Dim columnSeries = chart.Series.Where(Function(s) Not IsLine(s.ChartType)).ToList()
            Dim columnWidth = CSng(slot * 0.8 / Math.Max(1, columnSeries.Count))
            Using text As New SolidBrush(chart.ForeColor)
                For si = 0 To chart.Series.Count - 1
                    Dim s = chart.Series(si), color = SeriesColor(chart, si)
                    Dim spots As New List(Of PointF)
                    For i = 0 To s.Points.Count - 1
                        Dim p = s.Points(i), v = p.YValues(0)
                        Dim x = xOf(i), y = yOf(v)
                        Dim fill = If(p.Color.IsEmpty, color, p.Color)
                        If IsLine(s.ChartType) Then
                            spots.Add(New PointF(x, y))
                            Using b As New SolidBrush(fill)
                                g.FillEllipse(b, x - 3, y - 3, 6, 6)
                            End Using
                        Else
                            Dim left = CSng(x - slot * 0.4 + columnWidth * columnSeries.IndexOf(s))
                            Dim top = Math.Min(y, yOf(0)), height = Math.Abs(y - yOf(0))
                            Using b As New SolidBrush(fill)
                                g.FillRectangle(b, left, top, columnWidth, Math.Max(height, 1))
                            End Using
                            x = left + columnWidth / 2
                        End If
                        If p.IsValueShownAsLabel Then
                            g.DrawString(v.ToString(), font, text, x, If(v < 0, y + 2, y - font.Height - 2), Centered)
                        End If
                    Next
                    If spots.Count > 1 Then
                        Using pen As New Pen(color, 2)
                            g.DrawLines(pen, spots.ToArray())
                        End Using
                    End If
                Next

                ' Axis lines, the area's border and the axis titles.
                Using xPen As New Pen(area.AxisX.LineColor), yPen As New Pen(area.AxisY.LineColor)
                    g.DrawLine(xPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                    g.DrawLine(yPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
                End Using
                If area.BorderDashStyle <> ChartDashStyle.NotSet Then
                    Using pen As New Pen(area.BorderColor)
                        g.DrawRectangle(pen, plot)
                    End Using
                End If
                If area.AxisX.Title <> "" Then
                    g.DrawString(area.AxisX.Title, font, text, plot.Left + plot.Width / 2.0F, r.Bottom - font.Height, Centered)
                End If
                If area.AxisY.Title <> "" Then
                    Dim state = g.Save()
                    g.TranslateTransform(r.Left, plot.Top + plot.Height / 2.0F)
                    g.RotateTransform(-90)
                    g.DrawString(area.AxisY.Title, font, text, 0, 0, Centered)
                    g.Restore(state)
                End If
            End Using
        End Sub

        ''' <summary>A step of 1, 2 or 5 times a power of ten, at least raw.</summary>
        Private Function NiceStep(raw As Double) As Double
            Dim power = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            For Each f In {1, 2, 5}
                If raw <= f * power Then Return f * power
            Next
            Return 10 * power
        End Function

    End Module

End Namespace
