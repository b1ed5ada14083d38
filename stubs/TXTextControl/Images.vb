' Stand-in for TX Text Control, written for MelmeNix: images in the document. It is not the
' real library.
'
' The RichTextBox under Mono cannot show pictures, so an image stands in the text as one
' private-use character of its own (U+E000 on), over which TextControl draws it, and the
' collection keeps the image's data under that character. RTF files carry the data as \pict
' groups.

Namespace TXTextControl

    Public Class ImageCollection
        Implements IEnumerable

        Private ReadOnly tc As TextControl
        Friend ReadOnly Items As New Dictionary(Of Char, Image)
        Private nextId As Integer

        Friend Sub New(owner As TextControl)
            tc = owner
        End Sub

        Friend Function Register(img As Image) As Char
            Dim c = ChrW(&HE000 + nextId)
            nextId += 1
            Items(c) = img
            img.Marker = c
            Return c
        End Function

        ' Puts the image at a character position, or at the input position for -1; data that
        ' is no picture GDI+ reads is not added, and gives False.
        Public Function Add(image As Image, position As Integer) As Boolean
            If image.Picture() Is Nothing Then Return False
            tc.Select(If(position < 0, tc.SelectionStart, position), 0)
            tc.SelectedText = Register(image)
            Return True
        End Function

        ' The image at the input position (or just before it), else Nothing.
        Public Function GetItem() As Image
            Dim t = tc.Text, s = tc.SelectionStart, img As Image = Nothing
            If s < t.Length AndAlso Items.TryGetValue(t(s), img) Then Return img
            If s > 0 AndAlso tc.SelectionLength = 0 AndAlso Items.TryGetValue(t(s - 1), img) Then Return img
            Return Nothing
        End Function

        Public Sub Remove(image As Image)
            Dim i = tc.Text.IndexOf(image.Marker)
            If i >= 0 Then
                tc.Select(i, 1)
                tc.SelectedText = ""
            End If
            Items.Remove(image.Marker)
        End Sub

        Friend Sub Clear()
            Items.Clear()
        End Sub

        ' The images still in the text, in their order there.
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return tc.Text.Where(Function(c) Items.ContainsKey(c)).Select(Function(c) Items(c)).GetEnumerator()
        End Function
    End Class

    Public Class Image
        Private _fileName As String, _picture As Drawing.Image
        Friend Data As Byte()
        Friend Marker As Char

        ' Setting the file name reads the image's data at once.
        Public Property FileName As String
            Get
                Return _fileName
            End Get
            Set(value As String)
                _fileName = value
                Data = IO.File.ReadAllBytes(value)
                _picture = Nothing
            End Set
        End Property

        Public Property SaveMode As ImageSaveMode
        ' In percent of the picture's size, as it is shown and saved.
        Public Property HorizontalScaling As Integer = 100
        Public Property VerticalScaling As Integer = 100
        Public Property ExportFilterIndex As Integer
        Public Property ExportCompressionQuality As Integer

        ' The picture the data holds, or Nothing when it is no picture GDI+ reads.
        Friend Function Picture() As Drawing.Image
            If _picture Is Nothing Then
                Try
                    _picture = Drawing.Image.FromStream(New IO.MemoryStream(Data))
                Catch ex As ArgumentException
                End Try
            End If
            Return _picture
        End Function
    End Class

End Namespace
