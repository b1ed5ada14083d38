' Stand-in for TX Text Control, written for MelmeNix: the selection and its character,
' paragraph and list formats, worked on the RichTextBox under TextControl. It is not the
' real library.
Imports System.Text.RegularExpressions

Namespace TXTextControl

    Public Class Selection
        Private ReadOnly tc As TextControl

        Friend Sub New(owner As TextControl)
            tc = owner
        End Sub

        Public Property Bold As Boolean
            Get
                Return tc.FirstFont().Bold
            End Get
            Set(value As Boolean)
                SetStyle(FontStyle.Bold, value)
            End Set
        End Property

        Public Property Italic As Boolean
            Get
                Return tc.FirstFont().Italic
            End Get
            Set(value As Boolean)
                SetStyle(FontStyle.Italic, value)
            End Set
        End Property

        Public Property Strikeout As Boolean
            Get
                Return tc.FirstFont().Strikeout
            End Get
            Set(value As Boolean)
                SetStyle(FontStyle.Strikeout, value)
            End Set
        End Property

        ' The RichTextBox has one kind of underline, so every style but None draws it; words
        ' only leaves the selection's spaces without it, and a selection whose spaces all have
        ' none reads as words only.
        Public Property Underline As FontUnderlineStyle
            Get
                If Not tc.FirstFont().Underline Then Return FontUnderlineStyle.None
                Dim s = tc.SelectionStart, n = tc.SelLength, words = False
                For Each i In SpacesAt()
                    tc.Select(i, 1)
                    words = Not tc.FirstFont().Underline
                    If Not words Then Exit For
                Next
                tc.Select(s, n)
                Return If(words, FontUnderlineStyle.SingleWordsOnly, FontUnderlineStyle.Single)
            End Get
            Set(value As FontUnderlineStyle)
                tc.OneChange(
                    Sub()
                        SetStyle(FontStyle.Underline, value <> FontUnderlineStyle.None)
                        If value <> FontUnderlineStyle.SingleWordsOnly Then Return
                        Dim s = tc.SelectionStart, n = tc.SelLength
                        For Each i In SpacesAt()
                            tc.Select(i, 1)
                            SetStyle(FontStyle.Underline, False)
                        Next
                        tc.Select(s, n)
                    End Sub)
            End Set
        End Property

        Private Function SpacesAt() As List(Of Integer)
            Dim s = tc.SelectionStart
            Return tc.SelectedText.Select(Function(c, i) If(c = " "c, s + i, -1)).Where(Function(i) i >= 0).ToList()
        End Function

        Private Sub SetStyle(style As FontStyle, value As Boolean)
            tc.ChangeFonts(Function(f) New Font(f, If(value, f.Style Or style, f.Style And Not style)))
        End Sub

        Public Property FontName As String
            Get
                Return tc.FirstFont().Name
            End Get
            Set(value As String)
                tc.ChangeFonts(Function(f) New Font(value, f.SizeInPoints, f.Style))
            End Set
        End Property

        ' In twips, 20 to a point.
        Public Property FontSize As Integer
            Get
                Return CInt(tc.FirstFont().SizeInPoints * 20)
            End Get
            Set(value As Integer)
                tc.ChangeFonts(Function(f) New Font(f.FontFamily, value / 20.0F, f.Style))
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return tc.FirstFormat().Item2
            End Get
            Set(value As Color)
                tc.Snap()
                tc.SelectionColor = value
            End Set
        End Property

        ' Mono's RichTextBox keeps one background colour and does not draw it.
        Public Property TextBackColor As Color
            Get
                Return tc.SelectionBackColor
            End Get
            Set(value As Color)
                tc.Snap()
                tc.SelectionBackColor = value
            End Set
        End Property

        ' Inserts a document in place of the selection, as Append does: its text, then each
        ' character's font and colour and each paragraph's alignment (Mono's RichTextBox
        ' puts inserted RTF paragraphs in the wrong places and adds a line break).
        Public Sub Load(stream As IO.Stream, type As StreamType)
            Using other As New TextControl
                other.Load(stream, type)
                Dim s = tc.SelectionStart, t = other.Text
                tc.SelectedText = t
                For i = 0 To t.Length - 1
                    Dim f = other.FormatAt(i)
                    tc.Select(s + i, 1)
                    tc.SelectionFont = f.Item1
                    tc.SelectionColor = f.Item2
                    If i = 0 OrElse t(i - 1) = vbLf Then tc.SelectionAlignment = other.SelectionAlignment
                Next
                tc.Select(s + t.Length, 0)
            End Using
        End Sub

        ' The new text takes the format of the selection's first character; Mono gives it that
        ' of the text before.
        Public Property Text As String
            Get
                Return tc.SelectedText
            End Get
            Set(value As String)
                Dim s = tc.SelectionStart, n = tc.SelLength, first = tc.FirstFormat()
                tc.OneChange(
                    Sub()
                        tc.SelectedText = value
                        If n = 0 Then Return
                        tc.Select(s, value.Length)
                        tc.SelectionFont = first.Item1
                        tc.SelectionColor = first.Item2
                        tc.Select(s + value.Length, 0)
                    End Sub)
            End Set
        End Property

        Public ReadOnly Property ParagraphFormat As ParagraphFormat
            Get
                Return tc.ParagraphFormat
            End Get
        End Property

        Public ReadOnly Property ListFormat As ListFormat
            Get
                Return tc.ListFormat
            End Get
        End Property

        Public ReadOnly Property SectionFormat As SectionFormat
            Get
                Return tc.Section
            End Get
        End Property

        ' One tab more or less at the start of each selected paragraph.
        Public Sub IncreaseIndent()
            tc.EditParagraphs(Sub(h) h.Tabs += 1)
        End Sub

        Public Sub DecreaseIndent()
            tc.EditParagraphs(Sub(h) h.Tabs = Math.Max(0, h.Tabs - 1))
        End Sub
    End Class

    Public Class InputFormat
        Private ReadOnly tc As TextControl

        Friend Sub New(owner As TextControl)
            tc = owner
        End Sub

        Public ReadOnly Property FontSize As Integer
            Get
                Return CInt(tc.FirstFont().SizeInPoints * 20)
            End Get
        End Property
    End Class

    ' The RichTextBox aligns left, centre or right; Justify is shown as Left.
    Public Class ParagraphFormat
        Private ReadOnly tc As TextControl

        Friend Sub New(owner As TextControl)
            tc = owner
        End Sub

        Public Property Alignment As HorizontalAlignment
            Get
                Select Case tc.SelectionAlignment
                    Case Windows.Forms.HorizontalAlignment.Center : Return HorizontalAlignment.Center
                    Case Windows.Forms.HorizontalAlignment.Right : Return HorizontalAlignment.Right
                    Case Else : Return HorizontalAlignment.Left
                End Select
            End Get
            Set(value As HorizontalAlignment)
                tc.Snap()
                Select Case value
                    Case HorizontalAlignment.Center : tc.SelectionAlignment = Windows.Forms.HorizontalAlignment.Center
                    Case HorizontalAlignment.Right : tc.SelectionAlignment = Windows.Forms.HorizontalAlignment.Right
                    Case Else : tc.SelectionAlignment = Windows.Forms.HorizontalAlignment.Left
                End Select
            End Set
        End Property
    End Class

    ' A list paragraph starts with its marker in the text: tabs from IncreaseIndent, four
    ' spaces for each level past the first, then "•", "1.", "A)", "a)", "I.", "i." or "1.2."
    ' and a tab. TextControl.Renumber keeps the numbers in order.
    Public Class ListFormat
        Private ReadOnly tc As TextControl

        Friend Sub New(owner As TextControl)
            tc = owner
        End Sub

        Public Property Type As ListType
            Get
                Select Case tc.CurrentHead().Kind
                    Case "" : Return ListType.None
                    Case "b" : Return ListType.Bulleted
                    Case "s" : Return ListType.Structured
                    Case Else : Return ListType.Numbered
                End Select
            End Get
            Set(value As ListType)
                tc.EditParagraphs(
                    Sub(h)
                        Select Case value
                            Case ListType.Bulleted : h.Kind = "b"
                            Case ListType.Structured : h.Kind = "s"
                            Case ListType.Numbered : If Not ParaHead.IsNumbered(h.Kind) Then h.Kind = "1"
                            Case Else : h.Kind = ""
                        End Select
                    End Sub)
            End Set
        End Property

        Public Property Level As Integer
            Get
                Return tc.CurrentHead().Level
            End Get
            Set(value As Integer)
                tc.EditParagraphs(Sub(h) h.Level = Math.Max(1, Math.Min(10, value)))
            End Set
        End Property

        Private Shared ReadOnly Codes As String = " 1AaIi"

        Public Property NumberFormat As NumberFormat
            Get
                Dim k = tc.CurrentHead().Kind
                Return If(ParaHead.IsNumbered(k), CType(Codes.IndexOf(k), NumberFormat), NumberFormat.None)
            End Get
            Set(value As NumberFormat)
                If value <> NumberFormat.None Then
                    tc.EditParagraphs(Sub(h) If ParaHead.IsNumbered(h.Kind) Then h.Kind = Codes(value))
                End If
            End Set
        End Property

        ' Kept as set; the markers always carry their own punctuation.
        Public Property FormatCharacter As ListFormatCharacter
    End Class

    ' The head of one paragraph: its indent tabs and, in a list, its level and marker kind
    ' ("b" bullet, "s" structured, "1", "A", "a", "I", "i" numbered, "" no list).
    Friend Class ParaHead
        Private Shared ReadOnly Rx As New Regex("^(\t*)(?:( *)(•|\d+(?:\.\d+)*\.|[A-Za-z]+\)|[IVXLCDMivxlcdm]+\.)\t)?")
        Public Tabs As Integer
        Public Level As Integer = 1
        Public Kind As String = ""
        Public ReadOnly Length As Integer

        Public Sub New(line As String)
            Dim m = Rx.Match(line)
            Tabs = m.Groups(1).Length
            Length = m.Length
            If m.Groups(3).Success Then
                Level = m.Groups(2).Length \ 4 + 1
                Dim mk = m.Groups(3).Value
                If mk = "•" Then
                    Kind = "b"
                ElseIf mk.EndsWith(")") Then
                    Kind = If(Char.IsUpper(mk(0)), "A", "a")
                ElseIf Char.IsDigit(mk(0)) Then
                    Kind = If(mk.IndexOf("."c) < mk.Length - 1, "s", "1")
                Else
                    Kind = If(Char.IsUpper(mk(0)), "I", "i")
                End If
            End If
        End Sub

        Public Shared Function IsNumbered(kind As String) As Boolean
            Return kind <> "" AndAlso "1AaIi".Contains(kind)
        End Function

        ' The head's text, numbered with the counters n (n(level) is this paragraph's number).
        Public Function Text(n As Integer()) As String
            Dim head = New String(ControlChars.Tab, Tabs)
            If Kind = "" Then Return head
            Dim c = n(Level), mk As String
            Select Case Kind
                Case "b" : mk = "•"
                Case "s" : mk = String.Join(".", n.Skip(1).Take(Level)) & "."
                Case "1" : mk = c & "."
                Case "A" : mk = Letters(c) & ")"
                Case "a" : mk = Letters(c).ToLower() & ")"
                Case "I" : mk = Roman(c) & "."
                Case Else : mk = Roman(c).ToLower() & "."
            End Select
            Return head & Space(4 * (Level - 1)) & mk & ControlChars.Tab
        End Function

        Private Shared Function Letters(n As Integer) As String
            Return New String(ChrW(AscW("A"c) + (n - 1) Mod 26), (n - 1) \ 26 + 1)
        End Function

        Private Shared Function Roman(n As Integer) As String
            Dim vals = {1000, 900, 500, 400, 100, 90, 50, 40, 10, 9, 5, 4, 1}
            Dim syms = {"M", "CM", "D", "CD", "C", "XC", "L", "XL", "X", "IX", "V", "IV", "I"}
            Dim s = ""
            For i = 0 To vals.Length - 1
                While n >= vals(i)
                    s &= syms(i)
                    n -= vals(i)
                End While
            Next
            Return s
        End Function
    End Class

    ' Position of the input position from the top of the document, in twips.
    Public Class InputPosition
        Private ReadOnly tc As TextControl

        Friend Sub New(owner As TextControl)
            tc = owner
        End Sub

        Public ReadOnly Property Location As Point
            Get
                Dim p = tc.GetPositionFromCharIndex(tc.SelectionStart)
                Dim top = tc.GetPositionFromCharIndex(0)
                Return tc.ToTwips(New Point(p.X - top.X, p.Y - top.Y))
            End Get
        End Property
    End Class

    Public Class LineCollection
        Private ReadOnly tc As TextControl

        Friend Sub New(owner As TextControl)
            tc = owner
        End Sub

        ' The line under a point of the control.
        Public Function GetItem(location As Point) As Line
            Return New Line(tc.PageOf(tc.GetCharIndexFromPosition(location)))
        End Function
    End Class

    Public Class Line
        Public ReadOnly Property Page As Integer

        Friend Sub New(page As Integer)
            Me.Page = page
        End Sub
    End Class

End Namespace
