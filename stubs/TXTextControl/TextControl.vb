' Stand-in for TX Text Control, written for MelmeNix: the TextControl, built on WinForms'
' RichTextBox, which does the editing itself. It is not the real library.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text

Namespace TXTextControl

    Public Class TextControl
        Inherits RichTextBox

        Public Event PageChanged As EventHandler
        Public Event Zoomed As EventHandler

        Friend ReadOnly Section As New SectionFormat
        Private lastPages As Integer = 1
        Private lastFind As String = ""
        Private printPos As Integer

        Public Sub New()
            Selection = New Selection(Me)
            InputFormat = New InputFormat(Me)
            InputPosition = New InputPosition(Me)
            ParagraphFormat = New ParagraphFormat(Me)
            ListFormat = New ListFormat(Me)
            Lines = New LineCollection(Me)
            Tables = New TableCollection(Me)
            Images = New ImageCollection(Me)
        End Sub

        Public ReadOnly Property Selection As Selection
        Public ReadOnly Property InputFormat As InputFormat
        Public ReadOnly Property InputPosition As InputPosition
        Public ReadOnly Property ParagraphFormat As ParagraphFormat
        Friend ReadOnly Property ListFormat As ListFormat
        Public Shadows ReadOnly Property Lines As LineCollection
        Public ReadOnly Property Tables As TableCollection
        Public ReadOnly Property Images As ImageCollection

        ' Plain settings, kept as set.
        Public Property ViewMode As ViewMode = ViewMode.PageView
        Public Property TextFrameMarkerLines As Boolean
        Public Property DocumentTargetMarkers As Boolean
        Public Property HeaderFooterActivationStyle As HeaderFooterActivationStyle
        Public Property HeaderFooterFrameStyle As HeaderFooterFrameStyle
        Public Property RulerBar As RulerBar
        Public Property VerticalRulerBar As RulerBar
        Public Property AllowDrag As Boolean
        Public Property PageUnit As MeasuringUnit
        Public Property InsertionMode As InsertionMode

        Public ReadOnly Property CanCopy As Boolean
            Get
                Return SelectionLength > 0
            End Get
        End Property

        ' In percent; the RichTextBox takes 10 to 400 here.
        Public Shadows Property ZoomFactor As Integer
            Get
                Return CInt(MyBase.ZoomFactor * 100)
            End Get
            Set(value As Integer)
                If value < 10 OrElse value > 400 Then Throw New ArgumentOutOfRangeException(NameOf(ZoomFactor))
                MyBase.ZoomFactor = value / 100.0F
                RaiseEvent Zoomed(Me, EventArgs.Empty)
            End Set
        End Property

        ' In twips, as InputPosition.Location. Setting it shows the line at that height.
        Public Property ScrollLocation As Point
            Get
                Dim top = GetPositionFromCharIndex(0)
                Return ToTwips(New Point(-top.X, -top.Y))
            End Get
            Set(value As Point)
                Dim s = SelectionStart, n = SelLength
                Dim y = CInt(value.Y * Dpi() / 1440) + GetPositionFromCharIndex(0).Y
                [Select](GetCharIndexFromPosition(New Point(0, Math.Max(0, y))), 0)
                ScrollToCaret()
                [Select](s, n)
            End Set
        End Property

        Private Function Dpi() As Single
            Using g = CreateGraphics()
                Return g.DpiY
            End Using
        End Function

        Friend Function ToTwips(p As Point) As Point
            Dim f = 1440 / Dpi()
            Return New Point(CInt(p.X * f), CInt(p.Y * f))
        End Function

        ' Pages: each page holds the text height between the page's margins, and a page
        ' break (form feed) starts a new one.
        Public ReadOnly Property Pages As Integer
            Get
                Return PageOf(TextLength)
            End Get
        End Property

        Friend Function PageOf(index As Integer) As Integer
            If Not IsHandleCreated Then Return 1
            Dim h = Math.Max(1, (Section.PageSize.Height - Section.PageMargins.Top - Section.PageMargins.Bottom) * Dpi() / 100)
            Dim t = Text, page = 1, seg = 0
            Dim ff = t.IndexOf(ChrW(12))
            While ff >= 0 AndAlso ff < index
                page += 1 + CInt(Math.Floor(Span(seg, ff) / h))
                seg = ff + 1
                ff = t.IndexOf(ChrW(12), seg)
            End While
            Return page + CInt(Math.Floor(Span(seg, index) / h))
        End Function

        Private Function Span(a As Integer, b As Integer) As Integer
            Dim last = Math.Max(0, TextLength - 1)
            Return GetPositionFromCharIndex(Math.Min(b, last)).Y - GetPositionFromCharIndex(Math.Min(a, last)).Y
        End Function

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            typedAt = If(keyed, SelectionStart, -1)
            keyed = False
            Dim p = Pages
            If p <> lastPages Then
                lastPages = p
                RaiseEvent PageChanged(Me, EventArgs.Empty)
            End If
        End Sub

        ' Mono's RichTextBox draws no pictures: after it paints, each image is drawn over its
        ' character at its size scaled as set.
        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg <> &HF OrElse Images.Items.Count = 0 Then Return
            Dim t = Text
            Using g = CreateGraphics()
                For Each img As Image In Images
                    Dim p = GetPositionFromCharIndex(t.IndexOf(img.Marker)), pic = img.Picture()
                    If pic IsNot Nothing Then g.DrawImage(pic, p.X, p.Y, pic.Width * img.HorizontalScaling \ 100, pic.Height * img.VerticalScaling \ 100)
                Next
            End Using
        End Sub

        ' Overwrite mode: a typed character takes the place of the next one.
        ' The selection a key takes away goes first, as DeleteSelection does it; backspace takes
        ' only the selection.
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim key = Not Char.IsControl(e.KeyChar) OrElse (vbBack & vbCr & vbTab).Contains(e.KeyChar)
            If key Then Typed()
            If InsertionMode = InsertionMode.Overwrite AndAlso SelectionLength = 0 AndAlso Not Char.IsControl(e.KeyChar) _
                AndAlso SelectionStart < TextLength AndAlso Text(SelectionStart) <> vbLf Then SelectionLength = 1
            If key AndAlso SelLength > 0 Then
                DeleteSelection()
                e.Handled = e.KeyChar = vbBack
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Public Overloads Sub Paste(format As ClipboardFormat)
            If format = ClipboardFormat.PlainText Then
                If Clipboard.ContainsText() Then SelectedText = Clipboard.GetText()
            Else
                ' Mono leaves the input position one short of the end of pasted RTF.
                Dim rest = Text.Length - SelectionStart - SelLength
                OneChange(Sub()
                              Snap()
                              DeleteSelection()
                              MyBase.Paste()
                          End Sub)
                [Select](Text.Length - rest, 0)
            End If
        End Sub

        ' ---- Load and save ----

        Public Sub Load(stream As Stream, type As StreamType)
            Images.Clear()
            Dim enc = If(type = StreamType.PlainText OrElse type = StreamType.PlainAnsiText, Encoding.Default, Encoding.UTF8)
            Dim s As String
            Using r As New StreamReader(stream, enc, True, 4096, True)
                s = r.ReadToEnd()
            End Using
            Select Case type
                Case StreamType.RichTextFormat : RtfFormat.Load(Me, s)
                Case StreamType.HTMLFormat : HtmlFormat.Read(Me, s)
                Case Else : Text = s.Replace(vbCrLf, vbLf)
            End Select
            [Select](0, 0)
            undos.Clear()
            redos.Clear()
        End Sub

        ' RTF always carries the images' data, as both image save modes ask.
        Public Sub Save(stream As Stream, type As StreamType, Optional settings As SaveSettings = Nothing)
            Dim s As String, enc As Encoding = New UTF8Encoding(False)
            Select Case type
                Case StreamType.RichTextFormat : s = RtfFormat.Write(Me) : enc = Encoding.ASCII
                Case StreamType.HTMLFormat : s = HtmlFormat.Write(Me)
                Case StreamType.PlainAnsiText : s = Text.Replace(vbLf, Environment.NewLine) : enc = Encoding.Default
                Case Else : s = Text.Replace(vbLf, Environment.NewLine) : enc = New UTF8Encoding(True)
            End Select
            Using w As New StreamWriter(stream, enc, 4096, True)
                w.Write(s)
            End Using
        End Sub

        ' The document as a string, written as Save writes it to a stream.
        Public Sub Save(ByRef text As String, type As StringStreamType)
            text = RtfFormat.Write(Me)
        End Sub

        ' ---- Find and replace ----

        ' Selects the next match, from the end of the selection round to the start.
        Public Overloads Sub Find()
            Dim what = InputBox("Find what:", "Find", lastFind)
            If what = "" Then Return
            lastFind = what
            Dim i = FindFrom(what, SelectionStart + SelLength)
            If i < 0 Then i = FindFrom(what, 0)
            If i < 0 Then
                MessageBox.Show("""" & what & """ was not found.", "Find")
            Else
                [Select](i, what.Length)
                ScrollToCaret()
            End If
        End Sub

        ' Replaces every match, as one change; an empty replacement deletes them, and Cancel
        ' replaces nothing.
        Public Sub Replace()
            Dim what = InputBox("Find what:", "Replace", lastFind)
            If what = "" Then Return
            lastFind = what
            Dim withText = Ask("Replace """ & what & """ with:", "Replace")
            If withText Is Nothing Then Return
            Dim count = 0, i = FindFrom(what, 0)
            OneChange(Sub()
                          While i >= 0
                              [Select](i, what.Length)
                              SelectedText = withText
                              count += 1
                              i = FindFrom(what, i + withText.Length)
                          End While
                      End Sub)
            MessageBox.Show(count & " replaced.", "Replace")
        End Sub

        ' An input box whose Cancel gives Nothing, so an empty answer is told from it.
        Private Function Ask(prompt As String, title As String) As String
            Using f As New Form With {.Text = title, .Size = New Size(360, 150), .StartPosition = FormStartPosition.CenterParent,
                                      .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
                Dim box As New TextBox With {.Dock = DockStyle.Top}
                Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                Dim cancel As New Button With {.Text = "Cancel", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
                f.Controls.Add(box)
                f.Controls.Add(New Label With {.Text = prompt, .Dock = DockStyle.Top})
                f.Controls.Add(ok)
                f.Controls.Add(cancel)
                f.AcceptButton = ok
                f.CancelButton = cancel
                Return If(f.ShowDialog(Me) = DialogResult.OK, box.Text, Nothing)
            End Using
        End Function

        ' Ignores case, as the RichTextBox's Find does; that one misses a match that begins
        ' inside a partial one.
        Private Function FindFrom(what As String, start As Integer) As Integer
            If start >= TextLength Then Return -1
            Return Text.IndexOf(what, start, StringComparison.OrdinalIgnoreCase)
        End Function

        ' ---- Printing: the plain text in the control's font, on the section's pages ----

        Public Sub Print(name As String)
            Using doc = MakeDocument(name), dlg As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                If dlg.ShowDialog(Me) = DialogResult.OK Then doc.Print()
            End Using
        End Sub

        Public Sub PrintPreview(name As String)
            Using doc = MakeDocument(name), dlg As New PrintPreviewDialog With {.Document = doc}
                dlg.ShowDialog(Me)
            End Using
        End Sub

        Private Function MakeDocument(name As String) As PrintDocument
            Dim doc As New PrintDocument With {.DocumentName = name}
            Dim ps = doc.DefaultPageSettings, m = Section.PageMargins, sz = Section.PageSize
            ps.Margins = New Margins(CInt(m.Left), CInt(m.Right), CInt(m.Top), CInt(m.Bottom))
            ' A landscape page goes as paper in its turned size: told Landscape, Mono's printing
            ' turns every page after the first and cuts off its lines.
            ps.PaperSize = New PaperSize("Custom", CInt(sz.Width), CInt(sz.Height))
            AddHandler doc.BeginPrint, Sub() printPos = 0
            AddHandler doc.PrintPage, AddressOf PrintPage
            Return doc
        End Function

        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim t = Text
            Dim ff = t.IndexOf(ChrW(12), printPos)
            Dim part = t.Substring(printPos, If(ff < 0, t.Length, ff) - printPos)
            Dim chars, lines As Integer
            ' Mono places text right on a printer page only in points (72 to every 100 of the
            ' margins' hundredths of an inch), and on a preview page only in the default unit.
            Dim area As RectangleF = e.MarginBounds
            If Not DirectCast(sender, PrintDocument).PrintController.IsPreview Then
                e.Graphics.PageUnit = GraphicsUnit.Point
                area = New RectangleF(area.X * 0.72F, area.Y * 0.72F, area.Width * 0.72F, area.Height * 0.72F)
            End If
            ' Only rows that fit whole: the next row starts the next page.
            Using whole As New StringFormat(StringFormatFlags.LineLimit)
                e.Graphics.MeasureString(part, Font, area.Size, whole, chars, lines)
                If part.Length > 0 Then chars = Math.Max(1, chars)
                e.Graphics.DrawString(part.Substring(0, chars), Font, Brushes.Black, area, whole)
            End Using
            printPos += chars
            If printPos = ff Then printPos += 1
            e.HasMorePages = printPos < t.Length
        End Sub

        ' ---- Dialogs ----

        Public Overloads Sub FontDialog()
            Using d As New Global.System.Windows.Forms.FontDialog With {.ShowColor = True, .Font = FirstFont(), .Color = SelectionColor}
                If d.ShowDialog(Me) = DialogResult.OK Then
                    Snap()
                    SelectionFont = d.Font
                    SelectionColor = d.Color
                End If
            End Using
        End Sub

        Public Sub ParagraphFormatDialog()
            ShowGrid("Paragraph", ParagraphFormat)
        End Sub

        Public Sub TabDialog()
            ShowGrid("Tabs and Indent", ParagraphFormat)
        End Sub

        Public Sub ListFormatDialog()
            ShowGrid("List", ListFormat)
        End Sub

        Public Sub TableFormatDialog()
            ShowGrid("Table", Tables.GetItem())
        End Sub

        Public Sub ImageAttributesDialog()
            ShowGrid("Image", Images.GetItem())
            Invalidate()
        End Sub

        ' One small form with a PropertyGrid that edits the object in place.
        Private Sub ShowGrid(title As String, obj As Object)
            If obj Is Nothing Then Return
            Using f As New Form With {.Text = title, .Size = New Size(360, 300), .StartPosition = FormStartPosition.CenterParent,
                                      .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
                Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                f.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = obj, .ToolbarVisible = False})
                f.Controls.Add(ok)
                f.AcceptButton = ok
                f.ShowDialog(Me)
            End Using
        End Sub

        ' ---- Helpers for the format classes ----

        ' Mono's RichTextBox can lose a selection made straight over another one; starting
        ' from an empty selection avoids that.
        Public Shadows Sub [Select](start As Integer, length As Integer)
            MyBase.Select(start, 0)
            MyBase.Select(start, length)
        End Sub

        ' Mono's SelectAll selects nothing with the input position on an empty last line.
        Public Shadows Sub SelectAll()
            [Select](0, TextLength)
        End Sub

        ' Mono's SelectionLength counts each line break twice; the selected text does not.
        Friend ReadOnly Property SelLength As Integer
            Get
                Return SelectedText.Length
            End Get
        End Property

        ' The font of the selection's first character, or at the input position.
        Friend Function FirstFont() As Font
            Return FirstFormat().Item1
        End Function

        ' Its font and colour. Mono gives none at an input position on an empty last line after
        ' a change of format: there the character before it is read.
        Friend Function FirstFormat() As Tuple(Of Font, Color)
            Dim s = SelectionStart, n = SelLength, i = s
            If n = 0 Then
                Try
                    Return Tuple.Create(If(SelectionFont, Font), SelectionColor)
                Catch ex As NullReferenceException
                    If s = 0 Then Return Tuple.Create(Font, ForeColor)
                    i = s - 1
                End Try
            End If
            Dim f = FormatAt(i)
            [Select](s, n)
            Return f
        End Function

        ' The font and colour of the character at i, which is left selected. Mono's RichTextBox
        ' reads the text's last character with the format of the one before it; the RTF it
        ' writes of it is right, and is read back in a box of its own.
        Friend Function FormatAt(i As Integer) As Tuple(Of Font, Color)
            [Select](i, 1)
            If i < TextLength - 1 Then Return Tuple.Create(If(SelectionFont, Font), SelectionColor)
            Using box As New RichTextBox With {.Rtf = SelectedRtf}
                box.Select(0, 1)
                Return Tuple.Create(If(box.SelectionFont, Font), box.SelectionColor)
            End Using
        End Function

        ' Gives each run of one font in the selection the font change makes from it. Only a
        ' change of the text's fonts keeps a copy for Undo: not one of the font for typing, nor
        ' one that leaves every font as it was.
        Friend Sub ChangeFonts(change As Func(Of Font, Font))
            Dim s = SelectionStart, n = SelLength
            If n = 0 Then
                SelectionFont = change(FirstFont())
                Return
            End If
            Dim runs = RunsIn(s, s + n)
            [Select](s, n)
            If runs.Exists(Function(r) Not change(r.Item3).Equals(r.Item3)) Then Snap()
            For Each r In runs
                [Select](r.Item1, r.Item2)
                SelectionFont = change(r.Item3)
            Next
            [Select](s, n)
        End Sub

        ' The runs of one font and colour from s up to e, read a character at a time; the
        ' selection is left on the last character.
        Friend Function RunsIn(s As Integer, e As Integer) As List(Of Tuple(Of Integer, Integer, Font, Color))
            Dim i = s, runs As New List(Of Tuple(Of Integer, Integer, Font, Color))
            While i < e
                Dim f = FormatAt(i), j = i + 1
                While j < e
                    Dim g = FormatAt(j)
                    If Not f.Item1.Equals(g.Item1) OrElse f.Item2 <> g.Item2 Then Exit While
                    j += 1
                End While
                runs.Add(Tuple.Create(i, j - i, f.Item1, f.Item2))
                i = j
            End While
            Return runs
        End Function

        ' Gives the paragraphs, from the first, the alignments in turn.
        Friend Sub SetAlignments(aligns As IEnumerable(Of Windows.Forms.HorizontalAlignment))
            Dim t = Text, p = 0
            For Each a In aligns
                [Select](p, 0)
                SelectionAlignment = a
                p = t.IndexOf(vbLf, p) + 1
            Next
        End Sub

        Friend Shared Function LineStart(t As String, pos As Integer) As Integer
            Return If(pos <= 0, 0, t.LastIndexOf(ControlChars.Lf, pos - 1) + 1)
        End Function

        Friend Shared Function LineAt(t As String, start As Integer) As String
            Dim e = t.IndexOf(ControlChars.Lf, start)
            Return t.Substring(start, If(e < 0, t.Length, e) - start)
        End Function

        Friend Function CurrentHead() As ParaHead
            Dim t = Text
            Return New ParaHead(LineAt(t, LineStart(t, SelectionStart)))
        End Function

        ' Rewrites the head of each selected paragraph, renumbers the lists and keeps the
        ' selection on the same text (heads change only at paragraph starts), as one change.
        Friend Sub EditParagraphs(edit As Action(Of ParaHead))
            If editing = 0 Then
                OneChange(Sub() EditParagraphs(edit))
                Return
            End If
            Dim t = Text, s = Math.Min(SelectionStart, t.Length), e = Math.Min(s + SelLength, t.Length)
            Dim a1 = PlaceOf(t, s), a2 = PlaceOf(t, e)
            Dim starts As New List(Of Integer) From {LineStart(t, s)}
            Dim nx = t.IndexOf(ControlChars.Lf, starts(0))
            While nx >= 0 AndAlso nx + 1 < e
                starts.Add(nx + 1)
                nx = t.IndexOf(ControlChars.Lf, nx + 1)
            End While
            Dim ones = Enumerable.Repeat(1, 11).ToArray()
            For k = starts.Count - 1 To 0 Step -1
                Dim h As New ParaHead(LineAt(t, starts(k)))
                Dim before = h.Text(ones)
                edit(h)
                If h.Text(ones) <> before Then
                    [Select](starts(k), h.Length)
                    SelectedText = h.Text(ones)
                End If
            Next
            Renumber()
            t = Text
            Dim p1 = FromPlace(t, a1)
            [Select](p1, Math.Max(0, FromPlace(t, a2) - p1))
        End Sub

        ' Numbers every list paragraph from the paragraphs above it in the same list.
        Friend Sub Renumber()
            Dim t = Text, n(10) As Integer, p = 0, delta = 0
            Do
                Dim line = LineAt(t, p)
                Dim h As New ParaHead(line)
                If h.Kind = "" Then
                    Array.Clear(n, 0, n.Length)
                Else
                    n(h.Level) += 1
                    Array.Clear(n, h.Level + 1, 10 - h.Level)
                    Dim want = h.Text(n)
                    If want <> line.Substring(0, h.Length) Then
                        [Select](p + delta, h.Length)
                        SelectedText = want
                        delta += want.Length - h.Length
                    End If
                End If
                p += line.Length + 1
            Loop While p <= t.Length
        End Sub

        ' A position as (paragraph number, distance to the paragraph's end).
        Private Shared Function PlaceOf(t As String, pos As Integer) As Point
            Dim e = t.IndexOf(ControlChars.Lf, pos)
            Return New Point(t.Take(pos).Count(Function(c) c = vbLf), If(e < 0, t.Length, e) - pos)
        End Function

        Private Shared Function FromPlace(t As String, a As Point) As Integer
            Dim p = 0
            For i = 1 To a.X
                p = t.IndexOf(ControlChars.Lf, p) + 1
            Next
            Dim e = t.IndexOf(ControlChars.Lf, p)
            Return Math.Max(p, If(e < 0, t.Length, e) - a.Y)
        End Function

    End Class

End Namespace
