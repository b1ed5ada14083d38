' Stand-in for TX Text Control, written for MelmeNix: undo and redo. It is not the real
' library.
'
' Before each change the TextControl keeps a copy of the whole document; Undo puts the last
' copy back and keeps the document as it was for Redo. The RichTextBox's own undo is not used:
' it does not follow the changes made here.

Namespace TXTextControl

    Partial Public Class TextControl

        Private ReadOnly undos As New Stack(Of Snapshot), redos As New Stack(Of Snapshot)
        Private editing As Integer, snapped As Boolean
        Private typedAt As Integer = -1, keyed As Boolean

        Public Shadows ReadOnly Property CanUndo As Boolean
            Get
                Return undos.Count > 0
            End Get
        End Property

        Public Shadows ReadOnly Property CanRedo As Boolean
            Get
                Return redos.Count > 0
            End Get
        End Property

        Public Shadows Sub Undo()
            Swap(undos, redos)
        End Sub

        Public Shadows Sub Redo()
            Swap(redos, undos)
        End Sub

        ' Puts back the last copy of one stack and keeps the document as it is on the other.
        Private Sub Swap(from As Stack(Of Snapshot), [to] As Stack(Of Snapshot))
            If from.Count = 0 Then Return
            [to].Push(New Snapshot(Me))
            from.Pop().Restore(Me)
        End Sub

        ' Keeps a copy of the document before a change; the steps of one change keep one copy.
        Friend Sub Snap()
            If snapped Then Return
            undos.Push(New Snapshot(Me))
            redos.Clear()
            snapped = editing > 0
            typedAt = -1
            keyed = False
        End Sub

        ' Makes the steps in work one change, which one Undo takes back.
        Friend Sub OneChange(work As Action)
            editing += 1
            work()
            editing -= 1
            If editing = 0 Then snapped = False
        End Sub

        Public Overrides Property SelectedText As String
            Get
                Return MyBase.SelectedText
            End Get
            Set(value As String)
                If value <> "" OrElse SelLength > 0 Then Snap()
                DeleteSelection()
                MyBase.SelectedText = value
            End Set
        End Property

        Public Shadows Sub Cut()
            Snap()
            Copy()
            DeleteSelection()
        End Sub

        ' Mono's RichTextBox breaks its text, so that painting it fails, when one deletion
        ' takes three runs of different formats up to the end of the last: the selection goes
        ' a run at a time, from the last.
        Friend Sub DeleteSelection()
            Dim s = SelectionStart, runs = RunsIn(s, s + SelLength)
            runs.Reverse()
            For Each r In runs
                [Select](r.Item1, r.Item2)
                MyBase.SelectedText = ""
            Next
            [Select](s, 0)
        End Sub

        ' A typed key keeps a copy unless it goes on where the last one left the input position.
        Private Sub Typed()
            If SelectionStart <> typedAt OrElse SelectionLength > 0 Then Snap()
            keyed = True
        End Sub

        ' Ctrl+Z and Ctrl+Y undo and redo here, and the keys that cut and paste do it as the
        ' menus do, so the RichTextBox's own undo never runs.
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            e.Handled = True
            Select Case e.KeyData
                Case Keys.Control Or Keys.Z : Undo()
                Case Keys.Control Or Keys.Y : Redo()
                Case Keys.Control Or Keys.X, Keys.Shift Or Keys.Delete : Cut()
                Case Keys.Control Or Keys.V, Keys.Shift Or Keys.Insert : Paste(ClipboardFormat.RichText)
                Case Else
                    e.Handled = False
                    If e.KeyCode = Keys.Delete Then
                        Typed()
                        e.Handled = SelLength > 0
                        DeleteSelection()
                    End If
            End Select
            MyBase.OnKeyDown(e)
        End Sub

    End Class

    ' The document as it was: its text, each run of one font and colour other than the
    ' control's, each paragraph's alignment, the images and the selection.
    Friend Class Snapshot
        Private ReadOnly text As String, start As Integer, length As Integer
        Private ReadOnly runs As New List(Of Tuple(Of Integer, Integer, Font, Color))
        Private ReadOnly aligns As New List(Of Windows.Forms.HorizontalAlignment)
        Private ReadOnly images As Dictionary(Of Char, Image)

        Public Sub New(tc As TextControl)
            text = tc.Text
            start = tc.SelectionStart
            length = tc.SelLength
            images = New Dictionary(Of Char, Image)(tc.Images.Items)
            runs.AddRange(tc.RunsIn(0, text.Length).Where(Function(r) Not r.Item3.Equals(tc.Font) OrElse Not (r.Item4.IsEmpty OrElse r.Item4 = tc.ForeColor)))
            Dim p = 0
            Do
                tc.Select(p, 0)
                aligns.Add(tc.SelectionAlignment)
                p = text.IndexOf(vbLf, p) + 1
            Loop While p > 0
            tc.Select(start, length)
        End Sub

        Public Sub Restore(tc As TextControl)
            ' Set on an empty control, the text comes in the control's font and colour (else in the
            ' first character's); then the runs in others get only what differs, as each setting
            ' takes the RichTextBox a while.
            tc.Text = ""
            tc.Text = text
            For Each r In runs
                tc.Select(r.Item1, r.Item2)
                If Not r.Item3.Equals(tc.Font) Then tc.SelectionFont = r.Item3
                If Not (r.Item4.IsEmpty OrElse r.Item4 = tc.ForeColor) Then tc.SelectionColor = r.Item4
            Next
            tc.SetAlignments(aligns)
            tc.Images.Items.Clear()
            For Each i In images
                tc.Images.Items.Add(i.Key, i.Value)
            Next
            tc.Select(start, length)
        End Sub
    End Class

End Namespace
