' Stand-in for TX Text Control, written for MelmeNix: the enumerations and small settings
' classes MelmeNix uses. It is not the real library.

Namespace TXTextControl

    Public Enum StreamType
        PlainText
        PlainAnsiText
        RichTextFormat
        HTMLFormat
    End Enum

    Public Enum StringStreamType
        RichTextFormat
    End Enum

    Public Enum ClipboardFormat
        PlainText
        RichText
    End Enum

    Public Enum InsertionMode
        Insert
        Overwrite
    End Enum

    ' Page sizes and margins are always kept in this unit.
    Public Enum MeasuringUnit
        HundredthsOfAnInch
    End Enum

    Public Enum HorizontalAlignment
        Left = 1
        Right = 2
        Center = 3
        Justify = 4
    End Enum

    ' The aliases come first so that ToString gives Bulleted, Numbered and None, the names
    ' TextStyle_EditDialog writes to and reads from its style files.
    Public Enum ListType
        NotSpecified = 1
        Bullet = 2
        Numbers = 4
        None = 1
        Bulleted = 2
        Numbered = 4
        Structured = 8
    End Enum

    Public Enum NumberFormat
        None
        Arabic
        UpperCaseLetter
        LowerCaseLetter
        UpperCaseRoman
        LowerCaseRoman
    End Enum

    Public Enum ListFormatCharacter
        None
    End Enum

    Public Enum FontUnderlineStyle
        None = 20992
        [Single] = 16912
        SingleWordsOnly = 16528
        Doubled = 4672
    End Enum

    Public Enum TableAddPosition
        Before = 0
        After = 1
        Above = 0
        Below = 1
        ToTheLeft = 0
        ToTheRight = 1
    End Enum

    Public Enum ImageSaveMode
        EmbeddedFiles
        SaveAsData
    End Enum

    Public Enum ViewMode
        PageView = 0
        NormalView = 1024
    End Enum

    Public Enum HeaderFooterActivationStyle
        [Default] = 49152
    End Enum

    Public Enum HeaderFooterFrameStyle
        None = 0
    End Enum

    Public Enum RulerBarAlignment
        Left = 131072
    End Enum

    Public Class SaveSettings
        Public Property ImageSaveMode As ImageSaveMode
        Public Property ImageExportFilterIndex As Integer
        Public Property ImageCompressionQuality As Integer
    End Class

    ' In hundredths of an inch, as the page is oriented.
    Public Class PageSize
        Public Property Width As Single
        Public Property Height As Single

        Public Sub New(width As Single, height As Single)
            Me.Width = width
            Me.Height = height
        End Sub
    End Class

    Public Class PageMargins
        Public Property Left As Single = 100
        Public Property Right As Single = 100
        Public Property Top As Single = 100
        Public Property Bottom As Single = 100
    End Class

    ' One section for the whole document: a Letter page unless the page setup changes it.
    Public Class SectionFormat
        Private _landscape As Boolean
        Public ReadOnly Property PageSize As New PageSize(850, 1100)
        Public ReadOnly Property PageMargins As New PageMargins

        ' Turning the page swaps its width and height.
        Public Property Landscape As Boolean
            Get
                Return _landscape
            End Get
            Set(value As Boolean)
                If value <> _landscape Then
                    Dim w = PageSize.Width
                    PageSize.Width = PageSize.Height
                    PageSize.Height = w
                    _landscape = value
                End If
            End Set
        End Property
    End Class

    ' A plain ruler strip beside the text; it draws nothing of its own.
    Public Class RulerBar
        Inherits Control
        Public Property Alignment As RulerBarAlignment
    End Class

End Namespace
