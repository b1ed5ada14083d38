' Stand-in for TX Text Control, written for MelmeNix: the RTF and HTML formats that
' TextControl.Load and Save use. It is not the real library.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Namespace TXTextControl

    ' RTF is written here from the RichTextBox's character and paragraph formats (Mono's own
    ' writer drops alignment, page breaks and characters past ASCII) and read by the
    ' RichTextBox, after images and page breaks are taken out of it; the runs of characters
    ' are then read here and given their formats again, as Mono's reader gives a run of one
    ' character the format of the run before it. Mono keeps no text background per
    ' character, so none is written.
    Friend Module RtfFormat

        ' Selects each character of the text in turn and gives its index, font and colour; the
        ' selection is put back at the end. The RTF and HTML writers read the formats from it.
        Public Iterator Function Walk(tc As TextControl) As IEnumerable(Of Tuple(Of Integer, Font, Color))
            Dim s0 = tc.SelectionStart, n0 = tc.SelLength
            For i = 0 To tc.Text.Length - 1
                Dim fmt = tc.FormatAt(i)
                Yield Tuple.Create(i, fmt.Item1, fmt.Item2)
            Next
            tc.Select(s0, n0)
        End Function

        Public Function Write(tc As TextControl) As String
            Dim fonts As New List(Of String), colors As New List(Of Color), body As New StringBuilder
            Dim t = tc.Text, last = ""
            For Each w In Walk(tc)
                Dim i = w.Item1
                If i = 0 OrElse t(i - 1) = vbLf Then
                    Select Case tc.SelectionAlignment
                        Case Windows.Forms.HorizontalAlignment.Center : body.Append("\pard\qc ")
                        Case Windows.Forms.HorizontalAlignment.Right : body.Append("\pard\qr ")
                        Case Else : body.Append("\pard ")
                    End Select
                End If
                Dim f = w.Item2, fc = w.Item3
                Dim key = f.Name & f.SizeInPoints & f.Style.ToString() & fc.ToArgb()
                If key <> last Then
                    last = key
                    If Not fonts.Contains(f.Name) Then fonts.Add(f.Name)
                    body.Append("\plain\f" & fonts.IndexOf(f.Name) & "\fs" & CInt(f.SizeInPoints * 2))
                    If f.Bold Then body.Append("\b")
                    If f.Italic Then body.Append("\i")
                    If f.Underline Then body.Append("\ul")
                    If f.Strikeout Then body.Append("\strike")
                    If Not fc.IsEmpty Then body.Append("\cf" & ColorIndex(colors, fc))
                    body.Append(" ")
                End If
                Dim c = t(i), img As Image = Nothing
                If tc.Images.Items.TryGetValue(c, img) AndAlso img.Data IsNot Nothing Then
                    body.Append(Picture(img))
                ElseIf c = "\"c OrElse c = "{"c OrElse c = "}"c Then
                    body.Append("\" & c)
                ElseIf c = vbLf Then
                    body.Append("\par" & vbCrLf)
                ElseIf c = vbTab Then
                    body.Append("\tab ")
                ElseIf c = ChrW(12) Then
                    body.Append("\page ")
                ElseIf AscW(c) > 127 OrElse AscW(c) < 32 Then
                    body.Append("\u" & CShort(If(AscW(c) > 32767, AscW(c) - 65536, AscW(c))) & "?")
                Else
                    body.Append(c)
                End If
            Next
            ' The header holds only the font and colour tables, with no page size, margins or list
            ' table, so section settings are not saved and list markers go out as plain text,
            ' unlike TX Text Control, whose RTF carries its page and list formats.
            Dim head As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl")
            For i = 0 To fonts.Count - 1
                head.Append("{\f" & i & " " & fonts(i) & ";}")
            Next
            head.Append("}{\colortbl;")
            For Each c In colors
                head.Append("\red" & c.R & "\green" & c.G & "\blue" & c.B & ";")
            Next
            Return head.Append("}" & vbCrLf).Append(body).Append("}").ToString()
        End Function

        Private Function ColorIndex(colors As List(Of Color), c As Color) As Integer
            Dim i = colors.FindIndex(Function(x) x.ToArgb() = c.ToArgb())
            If i < 0 Then
                colors.Add(c)
                i = colors.Count - 1
            End If
            Return i + 1
        End Function

        ' The image as PNG data in a \pict group; its goal size (in twips, 15 to a pixel) is
        ' scaled as the image is.
        Private Function Picture(img As Image) As String
            Using src As New MemoryStream(img.Data), bmp = Drawing.Image.FromStream(src), png As New MemoryStream
                bmp.Save(png, Imaging.ImageFormat.Png)
                Return "{\pict\pngblip\picw" & bmp.Width & "\pich" & bmp.Height & "\picwgoal" & CInt(bmp.Width * 15 * img.HorizontalScaling / 100) &
                    "\pichgoal" & CInt(bmp.Height * 15 * img.VerticalScaling / 100) & " " & BitConverter.ToString(png.ToArray()).Replace("-", "") & "}"
            End Using
        End Function

        ' Data that is no RTF is refused, as the real control refuses it.
        Public Sub Load(tc As TextControl, rtf As String)
            If Not rtf.TrimStart().StartsWith("{\rtf") Then Throw New FormatException("The file is not in the Rich Text Format.")
            rtf = Regex.Replace(rtf, "\{\\pict((?:\\[a-z]+-?\d*)*)\s*([0-9a-fA-F\s]+)\}",
                Function(m)
                    Dim hex = Regex.Replace(m.Groups(2).Value, "\s", "")
                    Dim data(hex.Length \ 2 - 1) As Byte
                    For i = 0 To data.Length - 1
                        data(i) = Convert.ToByte(hex.Substring(2 * i, 2), 16)
                    Next
                    Dim img As New Image With {.Data = data}, pic = img.Picture()
                    Dim w = Regex.Match(m.Groups(1).Value, "\\picwgoal(-?\d+)"), h = Regex.Match(m.Groups(1).Value, "\\pichgoal(-?\d+)")
                    If pic IsNot Nothing AndAlso w.Success Then img.HorizontalScaling = CInt(CInt(w.Groups(1).Value) * 100 / (pic.Width * 15))
                    If pic IsNot Nothing AndAlso h.Success Then img.VerticalScaling = CInt(CInt(h.Groups(1).Value) * 100 / (pic.Height * 15))
                    Dim c = AscW(tc.Images.Register(img))
                    Return "\u" & CShort(If(c > 32767, c - 65536, c)) & "?"
                End Function)
            rtf = Regex.Replace(rtf, "(?<!\\)\\page\b ?", "\u12?")
            tc.Rtf = rtf
            Dim runs = ReadRuns(tc, rtf)
            If runs.Sum(Function(r) r.Length) = tc.Text.Length Then Run.Apply(tc, runs)
        End Sub

        ' The runs of the RTF's text, its characters counted as Mono's reader counts them.
        Private Function ReadRuns(tc As TextControl, rtf As String) As List(Of Run)
            Dim runs As New List(Of Run), fonts As New Dictionary(Of Integer, String), colors As New List(Of Color)
            Dim plain As New Run With {.Name = tc.Font.Name, .Size = tc.Font.SizeInPoints, .Color = tc.ForeColor}
            Dim cur = plain.Copy(), stack As New Stack(Of Run), dest = "", depth = 0, skipOne = False
            Dim fi = 0, name = "", rgb As Color = Color.Empty
            For Each m As Match In Regex.Matches(rtf, "\\([a-z]+)(-?\d+)? ?|([{}])|(\\\*)|(\\'[0-9a-fA-F]{2}|\\[\\{}]|[^\\{}\r\n])|\\.|[\r\n]")
                Dim word = m.Groups(1).Value, n = If(m.Groups(2).Success, CInt(m.Groups(2).Value), 1), text = m.Groups(5).Value
                If m.Groups(3).Value = "{" Then
                    stack.Push(cur.Copy())
                ElseIf m.Groups(3).Success Then
                    If stack.Count > 0 Then cur = stack.Pop()
                    If stack.Count < depth Then dest = ""
                ElseIf dest <> "" Then
                    ' The font and colour tables; other destinations are passed over.
                    If word = "f" Then fi = n
                    If word = "red" Then rgb = Color.FromArgb(n, rgb.G, rgb.B)
                    If word = "green" Then rgb = Color.FromArgb(rgb.R, n, rgb.B)
                    If word = "blue" Then rgb = Color.FromArgb(rgb.R, rgb.G, n)
                    If text = ";" AndAlso dest = "fonttbl" Then
                        fonts(fi) = name.Trim()
                        name = ""
                    ElseIf text = ";" AndAlso dest = "colortbl" Then
                        colors.Add(rgb)
                        rgb = Color.Empty
                    ElseIf dest = "fonttbl" AndAlso stack.Count <= depth + 1 Then
                        name &= text
                    End If
                ElseIf m.Groups(4).Success OrElse {"fonttbl", "colortbl", "stylesheet", "info"}.Contains(word) Then
                    dest = If(word = "", "*", word)
                    depth = stack.Count
                ElseIf text <> "" Then
                    If Not skipOne Then Run.Add(runs, cur)
                    skipOne = False
                Else
                    Select Case word
                        Case "plain" : cur = plain.Copy()
                        Case "f" : If fonts.ContainsKey(n) Then cur.Name = fonts(n)
                        Case "fs" : cur.Size = n / 2.0F
                        Case "b" : cur.SetStyle(FontStyle.Bold, n <> 0)
                        Case "i" : cur.SetStyle(FontStyle.Italic, n <> 0)
                        Case "ul" : cur.SetStyle(FontStyle.Underline, n <> 0)
                        Case "ulnone" : cur.SetStyle(FontStyle.Underline, False)
                        Case "strike" : cur.SetStyle(FontStyle.Strikeout, n <> 0)
                        Case "cf" : cur.Color = If(colors.ElementAtOrDefault(n).IsEmpty, tc.ForeColor, colors(n))
                        Case "par", "line", "tab" : Run.Add(runs, cur)
                        Case "u"
                            Run.Add(runs, cur)
                            skipOne = True
                    End Select
                End If
            Next
            Return runs
        End Function

    End Module

    ' HTML as a plain document: one paragraph per line, with its alignment, and each run of
    ' one format in a span of its font, size and colour holding <b>, <i>, <u> and <s> as set.
    Friend Module HtmlFormat

        Public Function Write(tc As TextControl) As String
            Dim sb As New StringBuilder("<!DOCTYPE html>" & vbCrLf & "<html><head><meta charset=""utf-8""></head><body>" & vbCrLf)
            Dim t = tc.Text, last = "", close = ""
            For Each w In RtfFormat.Walk(tc)
                Dim i = w.Item1
                If i = 0 OrElse t(i - 1) = vbLf Then
                    Dim al = tc.SelectionAlignment
                    sb.Append(If(al = Windows.Forms.HorizontalAlignment.Left, "<p>", "<p style=""text-align:" & al.ToString().ToLower() & """>"))
                    last = ""
                End If
                If t(i) = vbLf Then
                    sb.Append(close & "</p>" & vbCrLf)
                    close = ""
                    Continue For
                End If
                Dim f = w.Item2, fc = w.Item3
                Dim key = f.Name & f.SizeInPoints & f.Style.ToString() & fc.ToArgb()
                If key <> last Then
                    last = key
                    sb.Append(close & "<span style=""font-family:'" & f.Name & "';font-size:" &
                        f.SizeInPoints.ToString(Globalization.CultureInfo.InvariantCulture) & "pt;color:#" & (fc.ToArgb() And &HFFFFFF).ToString("X6") & """>")
                    close = "</span>"
                    ' FontStyle's flags in order: bold, italic, underline, strikeout.
                    For Each tag In {"b", "i", "u", "s"}.Where(Function(x, k) (f.Style And CType(1 << k, FontStyle)) <> 0)
                        sb.Append("<" & tag & ">")
                        close = "</" & tag & ">" & close
                    Next
                End If
                ' An image's placeholder character is encoded as ordinary text here, so no image
                ' reaches the HTML, unlike TX Text Control, which exports images as image
                ' elements.
                sb.Append(WebUtility.HtmlEncode(t(i)))
            Next
            sb.Append(If(t = "" OrElse t.EndsWith(vbLf), "<p></p>", close & "</p>") & vbCrLf)
            Return sb.Append("</body></html>" & vbCrLf).ToString()
        End Function

        ' Sets the text of the paragraphs, then gives each run its format and each paragraph its
        ' alignment.
        Public Sub Read(tc As TextControl, html As String)
            Dim text As New StringBuilder, runs As New List(Of Run), aligns As New List(Of String)
            Dim plain As New Run With {.Name = tc.Font.Name, .Size = tc.Font.SizeInPoints, .Color = tc.ForeColor}
            ' Only text inside <p> elements is read, and tags other than span, b, strong, i, em,
            ' u, s and strike lose their formatting, so headings, tables, images and text outside
            ' a paragraph are dropped, unlike TX Text Control, which imports them.
            For Each p As Match In Regex.Matches(html, "<p([^>]*)>(.*?)</p>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
                If aligns.Count > 0 Then
                    text.Append(vbLf)
                    Run.Add(runs, If(runs.LastOrDefault(), plain))
                End If
                aligns.Add(Regex.Match(p.Groups(1).Value, "text-align:\s*(\w+)", RegexOptions.IgnoreCase).Groups(1).Value.ToLower())
                Dim cur = plain.Copy(), stack As New Stack(Of Run), tags = {"span", "b", "strong", "i", "em", "u", "s", "strike"}
                For Each m As Match In Regex.Matches(p.Groups(2).Value, "<(/?)(\w+)([^>]*)>|[^<]+")
                    Dim tag = m.Groups(2).Value.ToLower(), st = m.Groups(3).Value
                    If Not m.Groups(2).Success Then
                        For Each c In WebUtility.HtmlDecode(m.Value)
                            text.Append(c)
                            Run.Add(runs, cur)
                        Next
                    ElseIf tags.Contains(tag) AndAlso m.Groups(1).Value = "/" Then
                        If stack.Count > 0 Then cur = stack.Pop()
                    ElseIf tags.Contains(tag) Then
                        stack.Push(cur.Copy())
                        Select Case tag
                            Case "b", "strong" : cur.SetStyle(FontStyle.Bold, True)
                            Case "i", "em" : cur.SetStyle(FontStyle.Italic, True)
                            Case "u" : cur.SetStyle(FontStyle.Underline, True)
                            Case "s", "strike" : cur.SetStyle(FontStyle.Strikeout, True)
                        End Select
                        Dim face = Regex.Match(st, "font-family:\s*'?([^;'""]+)"), size = Regex.Match(st, "font-size:\s*([\d.]+)pt"), fc = Regex.Match(st, "color:\s*#([0-9a-fA-F]{6})")
                        If face.Success Then cur.Name = face.Groups(1).Value.Trim()
                        If size.Success Then cur.Size = Single.Parse(size.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
                        If fc.Success Then cur.Color = Color.FromArgb(&HFF000000 Or Convert.ToInt32(fc.Groups(1).Value, 16))
                    End If
                Next
            Next
            tc.Text = text.ToString()
            Run.Apply(tc, runs)
            tc.SetAlignments(aligns.Select(Function(al) If(al = "center", Windows.Forms.HorizontalAlignment.Center, If(al = "right", Windows.Forms.HorizontalAlignment.Right, Windows.Forms.HorizontalAlignment.Left))))
        End Sub

    End Module

    ' A run of characters of one font and colour, as the RTF and HTML readers find them;
    ' Apply gives the runs their formats from the start of the text, as Selection.Load does.
    Friend Class Run
        Public Name As String, Size As Single, Style As FontStyle, Color As Color, Length As Integer

        Public Function Copy() As Run
            Return DirectCast(MemberwiseClone(), Run)
        End Function

        Public Sub SetStyle(s As FontStyle, value As Boolean)
            Style = If(value, Style Or s, Style And Not s)
        End Sub

        ' One more character of the format f.
        Public Shared Sub Add(runs As List(Of Run), f As Run)
            Dim l = runs.LastOrDefault()
            If l IsNot Nothing AndAlso l.Name = f.Name AndAlso l.Size = f.Size AndAlso l.Style = f.Style AndAlso l.Color = f.Color Then
                l.Length += 1
            Else
                l = f.Copy()
                l.Length = 1
                runs.Add(l)
            End If
        End Sub

        Public Shared Sub Apply(tc As TextControl, runs As List(Of Run))
            Dim p = 0
            For Each r In runs
                tc.Select(p, r.Length)
                tc.SelectionFont = New Font(r.Name, r.Size, r.Style)
                tc.SelectionColor = r.Color
                p += r.Length
            Next
        End Sub
    End Class

End Namespace
