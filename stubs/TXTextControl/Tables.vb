' Stand-in for TX Text Control, written for MelmeNix: tables, kept in the text itself. It is
' not the real library.
'
' A table is a run of row lines. A row line is its cells, each started by a separator and
' ended by a tab, then a closing separator: "│one<TAB>│two<TAB>│". The separator is "│"
' with grid lines and a no-break space without. Every change reads the table's rows from
' the text, edits them and writes them back; the input position picks the row and cell.

Namespace TXTextControl

    ''' <summary>
    ''' Tables are located and edited entirely through the text: GetItem walks up from the input
    ''' position's line while the lines above are still rows, and hands the first row's offset to a
    ''' Table. Table.Read parses rows from that offset, Where maps a position to a row and cell
    ''' index, and Write renders the edited rows back over the old span and places the input
    ''' position. The row, column and cell collections and objects keep only the Table and indices,
    ''' so any edit made in between can shift what they point at.
    ''' </summary>
    Public Class TableCollection
        Private ReadOnly tc As TextControl
        Private grid As Boolean = True

        Friend Sub New(owner As TextControl)
            tc = owner
        End Sub

        Friend ReadOnly Property Sep As Char
            Get
                Return If(grid, "│"c, ChrW(160))
            End Get
        End Property

        Friend Shared Function IsRow(line As String) As Boolean
            Return line.Length >= 3 AndAlso (line(0) = "│"c OrElse line(0) = ChrW(160)) AndAlso line.EndsWith(vbTab & line(0))
        End Function

        Friend Function Render(rows As List(Of List(Of String))) As String
            Return String.Join(vbLf, rows.Select(Function(r) Sep & String.Join(vbTab & Sep, r) & vbTab & Sep))
        End Function

        ' The table holding the input position, else Nothing.
        Public Function GetItem() As Table
            Dim t = tc.Text
            Dim p = TextControl.LineStart(t, tc.SelectionStart)
            If Not IsRow(TextControl.LineAt(t, p)) Then Return Nothing
            While p > 0 AndAlso IsRow(TextControl.LineAt(t, TextControl.LineStart(t, p - 1)))
                p = TextControl.LineStart(t, p - 1)
            End While
            Return New Table(tc, p)
        End Function

        Public ReadOnly Property CanAdd As Boolean
            Get
                Return GetItem() Is Nothing
            End Get
        End Property

        ' Inserts an empty table of three rows and three columns on lines of its own.
        Public Sub Add()
            Dim t = tc.Text, s = tc.SelectionStart
            Dim pre = If(s > 0 AndAlso t(s - 1) <> vbLf, vbLf, "")
            If pre = "" AndAlso s > 0 AndAlso IsRow(TextControl.LineAt(t, TextControl.LineStart(t, s - 1))) Then pre = vbLf
            Dim post = If(s < t.Length AndAlso t(s) <> vbLf, vbLf, "")
            Dim rows = Enumerable.Range(0, 3).Select(Function(i) New List(Of String) From {"", "", ""}).ToList()
            tc.Select(s, 0)
            tc.SelectedText = pre & Render(rows) & post
            tc.Select(s + pre.Length + 1, 0)
        End Sub

        Public Sub Remove()
            Dim tbl = GetItem()
            If tbl IsNot Nothing Then tbl.Delete()
        End Sub

        ' Shows or hides the separators of every table.
        Public Property GridLines As Boolean
            Get
                Return grid
            End Get
            Set(value As Boolean)
                If value = grid Then Return
                grid = value
                Dim t = tc.Text, s = tc.SelectionStart, n = tc.SelLength, p = 0
                tc.OneChange(
                    Sub()
                        Do
                            Dim line = TextControl.LineAt(t, p)
                            If IsRow(line) Then
                                For k = 0 To line.Length - 1
                                    If line(k) = line(0) AndAlso (k = 0 OrElse line(k - 1) = vbTab) Then
                                        tc.Select(p + k, 1)
                                        tc.SelectedText = Sep
                                    End If
                                Next
                            End If
                            p += line.Length + 1
                        Loop While p <= t.Length
                    End Sub)
                tc.Select(s, n)
            End Set
        End Property
    End Class

    Public Class Table
        Friend ReadOnly tc As TextControl
        Friend ReadOnly Start As Integer

        Friend Sub New(owner As TextControl, start As Integer)
            tc = owner
            Me.Start = start
        End Sub

        Public ReadOnly Property Rows As New TableRowCollection(Me)
        Public ReadOnly Property Columns As New TableColumnCollection(Me)
        Public ReadOnly Property Cells As New TableCellCollection(Me)

        ' The cells of each row, and where the last row ends.
        Friend Function Read(Optional ByRef [end] As Integer = 0) As List(Of List(Of String))
            Dim t = tc.Text, p = Start, rows As New List(Of List(Of String))
            While p <= t.Length
                Dim line = TextControl.LineAt(t, p)
                If Not TableCollection.IsRow(line) Then Exit While
                rows.Add(line.Substring(1, line.Length - 3).Split({vbTab & line(0)}, StringSplitOptions.None).ToList())
                [end] = p + line.Length
                p = [end] + 1
            End While
            Return rows
        End Function

        ' Row and cell of a position in the table (the input position by default).
        Friend Sub Where(ByRef row As Integer, ByRef col As Integer, Optional pos As Integer = -1)
            Dim t = tc.Text
            pos = Math.Min(If(pos < 0, tc.SelectionStart, pos), t.Length)
            Dim ls = TextControl.LineStart(t, pos), line = TextControl.LineAt(t, ls)
            row = t.Substring(Start, Math.Max(0, ls - Start)).Count(Function(c) c = vbLf)
            col = 0
            Dim rows = Read()
            If row >= rows.Count OrElse Not TableCollection.IsRow(line) Then Return
            For k = 1 To pos - ls - 1
                If line(k) = line(0) AndAlso line(k - 1) = vbTab Then col += 1
            Next
            col = Math.Min(col, rows(row).Count - 1)
        End Sub

        ' Where a cell's text starts.
        Friend Function CellStart(rows As List(Of List(Of String)), row As Integer, col As Integer) As Integer
            Dim p = Start
            For i = 0 To row - 1
                p += rows(i).Sum(Function(c) c.Length + 2) + 2
            Next
            Return p + 1 + rows(row).Take(col).Sum(Function(c) c.Length + 2)
        End Function

        ' Writes the rows back and puts the input position in the given cell.
        Friend Sub Write(rows As List(Of List(Of String)), row As Integer, col As Integer)
            rows.RemoveAll(Function(r) r.Count = 0)
            If rows.Count = 0 Then
                Delete()
                Return
            End If
            Dim e As Integer
            Read(e)
            tc.Select(Start, e - Start)
            tc.SelectedText = tc.Tables.Render(rows)
            row = Math.Max(0, Math.Min(row, rows.Count - 1))
            tc.Select(CellStart(rows, row, Math.Max(0, Math.Min(col, rows(row).Count - 1))), 0)
        End Sub

        Friend Sub Delete()
            Dim e As Integer, t = tc.Text, s = Start
            Read(e)
            If s > 0 Then
                s -= 1
            ElseIf e < t.Length Then
                e += 1
            End If
            tc.Select(s, e - s)
            tc.SelectedText = ""
        End Sub

        Public Sub [Select]()
            Dim e As Integer
            Read(e)
            tc.Select(Start, e - Start)
        End Sub

        ' An empty line above or below the current row parts the table in two.
        Public Sub Split(position As TableAddPosition)
            Dim r, c As Integer
            Where(r, c)
            Dim rows = Read(), p = CellStart(rows, r, 0) - 1
            If position = TableAddPosition.Below Then p += rows(r).Sum(Function(x) x.Length + 2) + 1
            tc.Select(p, 0)
            tc.SelectedText = vbLf
        End Sub

        Public ReadOnly Property CanSplit As Boolean
            Get
                Return Read().Count > 1
            End Get
        End Property

        ' Joins the selected cells of one row.
        Public Sub MergeCells()
            If Not CanMergeCells Then Return
            Dim r, c1, c2 As Integer
            Where(r, c1)
            Where(r, c2, tc.SelectionStart + tc.SelLength)
            Dim rows = Read()
            rows(r)(c1) = String.Join(" ", rows(r).Skip(c1).Take(c2 - c1 + 1))
            rows(r).RemoveRange(c1 + 1, c2 - c1)
            Write(rows, r, c1)
        End Sub

        Public ReadOnly Property CanMergeCells As Boolean
            Get
                Dim r1, r2, c1, c2 As Integer
                Where(r1, c1)
                Where(r2, c2, tc.SelectionStart + tc.SelLength)
                Return r1 = r2 AndAlso c2 > c1
            End Get
        End Property

        ' Parts the current cell in two, the new one empty.
        Public Sub SplitCells()
            Dim r, c As Integer
            Where(r, c)
            Dim rows = Read()
            rows(r).Insert(c + 1, "")
            Write(rows, r, c)
        End Sub

        ''' <summary>
        ''' Always True in this stub, whereas the real library reports whether the current cells can
        ''' actually be split.
        ''' </summary>
        Public ReadOnly Property CanSplitCells As Boolean = True
    End Class

    Public Class TableRowCollection
        Private ReadOnly tbl As Table

        Friend Sub New(table As Table)
            tbl = table
        End Sub

        Public Sub Add(position As TableAddPosition, count As Integer)
            Dim r, c As Integer
            tbl.Where(r, c)
            Dim rows = tbl.Read(), at = If(position = TableAddPosition.Before, r, r + 1)
            For i = 1 To count
                rows.Insert(at, Enumerable.Repeat("", rows(r).Count).ToList())
            Next
            tbl.Write(rows, If(at = r, r + count, r), c)
        End Sub

        Public Sub Remove()
            Dim r, c As Integer
            tbl.Where(r, c)
            Dim rows = tbl.Read()
            rows.RemoveAt(r)
            tbl.Write(rows, r, c)
        End Sub

        Public Function GetItem() As TableRow
            Dim r, c As Integer
            tbl.Where(r, c)
            Return New TableRow(tbl, r)
        End Function

        ''' <summary>
        ''' Fixed at True in this stub, as are the other CanAdd and CanRemove values of the row,
        ''' column and cell collections, whereas the real library works them out from the current
        ''' table and selection.
        ''' </summary>
        Public ReadOnly Property CanAdd As Boolean = True

        Public ReadOnly Property CanRemove As Boolean = True
    End Class

    Public Class TableColumnCollection
        Private ReadOnly tbl As Table

        Friend Sub New(table As Table)
            tbl = table
        End Sub

        Public Sub Add(position As TableAddPosition)
            Dim r, c As Integer
            tbl.Where(r, c)
            Dim rows = tbl.Read(), at = If(position = TableAddPosition.Before, c, c + 1)
            For Each row In rows
                row.Insert(Math.Min(at, row.Count), "")
            Next
            tbl.Write(rows, r, If(at = c, c + 1, c))
        End Sub

        Public Sub Remove()
            Dim r, c As Integer
            tbl.Where(r, c)
            Dim rows = tbl.Read()
            For Each row In rows
                If c < row.Count Then row.RemoveAt(c)
            Next
            tbl.Write(rows, r, c)
        End Sub

        Public Function GetItem() As TableColumn
            Dim r, c As Integer
            tbl.Where(r, c)
            Return New TableColumn(tbl, c)
        End Function

        Public ReadOnly Property CanAdd As Boolean = True

        Public ReadOnly Property CanRemove As Boolean = True
    End Class

    Public Class TableCellCollection
        Private ReadOnly tbl As Table

        Friend Sub New(table As Table)
            tbl = table
        End Sub

        ' Removes the current cell; the cells right of it move left.
        Public Sub Remove()
            Dim r, c As Integer
            tbl.Where(r, c)
            Dim rows = tbl.Read()
            rows(r).RemoveAt(c)
            tbl.Write(rows, r, c)
        End Sub

        Public Function GetItem() As TableCell
            Dim r, c As Integer
            tbl.Where(r, c)
            Return New TableCell(tbl, r, c)
        End Function

        Public ReadOnly Property CanRemove As Boolean = True
    End Class

    Public Class TableRow
        Private ReadOnly tbl As Table, row As Integer

        Friend Sub New(table As Table, row As Integer)
            tbl = table
            Me.row = row
        End Sub

        Public Sub [Select]()
            Dim rows = tbl.Read(), p = tbl.CellStart(rows, row, 0) - 1
            tbl.tc.Select(p, rows(row).Sum(Function(c) c.Length + 2) + 1)
        End Sub
    End Class

    ' A column is not one stretch of text: Select takes the text from its first cell to its last.
    Public Class TableColumn
        Private ReadOnly tbl As Table, col As Integer

        Friend Sub New(table As Table, col As Integer)
            tbl = table
            Me.col = col
        End Sub

        Public Sub [Select]()
            Dim rows = tbl.Read()
            Dim first = rows.FindIndex(Function(r) r.Count > col), last = rows.FindLastIndex(Function(r) r.Count > col)
            Dim p = tbl.CellStart(rows, first, col)
            tbl.tc.Select(p, tbl.CellStart(rows, last, col) + rows(last)(col).Length - p)
        End Sub
    End Class

    Public Class TableCell
        Private ReadOnly tbl As Table, row As Integer, col As Integer

        Friend Sub New(table As Table, row As Integer, col As Integer)
            tbl = table
            Me.row = row
            Me.col = col
        End Sub

        Public Sub [Select]()
            Dim rows = tbl.Read()
            tbl.tc.Select(tbl.CellStart(rows, row, col), rows(row)(col).Length)
        End Sub
    End Class

End Namespace
