' Stand-in for ScintillaNET, written for MelmeNix: not the real library. It has only what
' MelmeNix calls: a plain multiline text box with zoom and word wrap, no syntax highlighting.

Namespace ScintillaNET

    Public Class Scintilla
        Inherits TextBox

        Private _ZoomFactor As Integer
        Private ReadOnly _LineWrapping As LineWrapping

        Public Sub New()
            Multiline = True
            AcceptsTab = True
            ScrollBars = ScrollBars.Both
            WordWrap = False
            ' No typing limit, as in Scintilla.
            MaxLength = 0
            Font = New Font(FontFamily.GenericMonospace, 10)
            _LineWrapping = New LineWrapping(Me)
        End Sub

        ''' <summary>
        ''' 0 is unzoomed. Each step is one point of font size on screen, so a factor of 2 shows a
        ''' 10 point font at 12 points. The font is kept at 1 point at least.
        ''' </summary>
        Public Property ZoomFactor As Integer
            Get
                Return _ZoomFactor
            End Get
            Set(value As Integer)
                Dim baseSize As Single = Font.Size - _ZoomFactor
                If baseSize + value < 1 Then value = CInt(Math.Ceiling(1 - baseSize))
                Font = New Font(Font.FontFamily, baseSize + value, Font.Style)
                _ZoomFactor = value
            End Set
        End Property

        Public Sub ZoomIn()
            ZoomFactor += 1
        End Sub

        Public Sub ZoomOut()
            ZoomFactor -= 1
        End Sub

        Public ReadOnly Property LineWrapping As LineWrapping
            Get
                Return _LineWrapping
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Word wrap of a Scintilla. Mode Word wraps long lines at word ends; None scrolls them.
    ''' </summary>
    Public Class LineWrapping
        Private ReadOnly Owner As Scintilla

        Friend Sub New(ByVal owner As Scintilla)
            Me.Owner = owner
        End Sub

        Public Property Mode As LineWrappingMode
            Get
                If Owner.WordWrap Then Return LineWrappingMode.Word
                Return LineWrappingMode.None
            End Get
            Set(value As LineWrappingMode)
                Owner.WordWrap = (value = LineWrappingMode.Word)
            End Set
        End Property
    End Class

    Public Enum LineWrappingMode
        None = 0
        Word = 1
    End Enum

End Namespace
