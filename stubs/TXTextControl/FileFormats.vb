' Stand-in for TX Text Control, written for MelmeNix: the RTF and HTML formats that
' TextControl.Load and Save use. It is not the real library.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Namespace TXTextControl

    ' RTF is written here from the RichTextBox's character and paragraph formats (Mono's own
    ' writer drops alignment, page breaks and characters past ASCII) and read by the
    ' RichTextBox, after images and page breaks are taken out of it. Mono keeps no text
    ' background per character, so none is written.
    Friend Module RtfFormat

        Public Function Write(tc As TextControl) As String
            Dim fonts As New List(Of String), colors As New List(Of Color), body As New StringBuilder
            Dim t = tc.Text, s0 = tc.SelectionStart, n0 = tc.SelLength, last = ""
            For i = 0 To t.Length - 1
                tc.Select(i, 1)
                If i = 0 OrElse t(i - 1) = vbLf Then
                    Select Case tc.SelectionAlignment
                        Case Windows.Forms.HorizontalAlignment.Center : body.Append("\pard\qc ")
                        Case Windows.Forms.HorizontalAlignment.Right : body.Append("\pard\qr ")
                        Case Else : body.Append("\pard ")
                    End Select
                End If
                Dim f = If(tc.SelectionFont, tc.Font), fc = tc.SelectionColor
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
                    body.Append(Picture(img.Data))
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
            tc.Select(s0, n0)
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

        ' The image as PNG data in a \pict group.
        Private Function Picture(data As Byte()) As String
            Using src As New MemoryStream(data), bmp = Drawing.Image.FromStream(src), png As New MemoryStream
                bmp.Save(png, Imaging.ImageFormat.Png)
                Return "{\pict\pngblip\picw" & bmp.Width & "\pich" & bmp.Height & "\picwgoal" & bmp.Width * 15 &
                    "\pichgoal" & bmp.Height * 15 & " " & BitConverter.ToString(png.ToArray()).Replace("-", "") & "}"
            End Using
        End Function

        Public Sub Load(tc As TextControl, rtf As String)
            rtf = Regex.Replace(rtf, "\{\\pict(?:\\[a-z]+-?\d*)*\s*([0-9a-fA-F\s]+)\}",
                Function(m)
                    Dim hex = Regex.Replace(m.Groups(1).Value, "\s", "")
                    Dim data(hex.Length \ 2 - 1) As Byte
                    For i = 0 To data.Length - 1
                        data(i) = Convert.ToByte(hex.Substring(2 * i, 2), 16)
                    Next
                    Dim c = AscW(tc.Images.Register(New Image With {.Data = data}))
                    Return "\u" & CShort(If(c > 32767, c - 65536, c)) & "?"
                End Function)
            tc.Rtf = Regex.Replace(rtf, "(?<!\\)\\page\b ?", "\u12?")
        End Sub

    End Module

    ' HTML as a plain document: one escaped paragraph per line.
    Friend Module HtmlFormat

        Public Function Write(text As String) As String
            Dim sb As New StringBuilder("<!DOCTYPE html>" & vbCrLf & "<html><head><meta charset=""utf-8""></head><body>" & vbCrLf)
            For Each line In text.Split(ControlChars.Lf)
                sb.Append("<p>" & WebUtility.HtmlEncode(line) & "</p>" & vbCrLf)
            Next
            Return sb.Append("</body></html>" & vbCrLf).ToString()
        End Function

        Public Function Read(html As String) As String
            Dim ps = Regex.Matches(html, "<p[^>]*>(.*?)</p>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            Return String.Join(vbLf, ps.Cast(Of Match).Select(
                Function(m) WebUtility.HtmlDecode(Regex.Replace(m.Groups(1).Value, "<[^>]*>", ""))))
        End Function

    End Module

End Namespace
