' Stand-in for the KRBTabControl library, written for MelmeNix: a plain WinForms TabControl
' that draws its own tab headers with a close mark. Not the real library.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace KRBTabControl

    Public Class KRBTabControl
        Inherits TabControl

        Public Enum TabStyle
            KRBStyle = 0
            OfficeXP = 1
            VS2010 = 2
            RoundAngles = 3
        End Enum

        Public Enum TabHeaderStyle
            OneNote
            Texture
        End Enum

        Public Enum UpDown32Style
            [Default]
        End Enum

        Public Class SelectedIndexChangingEventArgs
            Inherits CancelEventArgs
        End Class

        ' Header colours; every change repaints the owner.
        Public Class Gradient
            Private ReadOnly owner As Control
            Private start As Color = Color.White
            Private [end] As Color = Color.Gainsboro
            Private mode As LinearGradientMode = LinearGradientMode.Vertical
            Private selText As Color = Color.Black

            Friend Sub New(owner As Control)
                Me.owner = owner
            End Sub

            Public Property ColorStart As Color
                Get
                    Return start
                End Get
                Set(value As Color)
                    start = value : owner.Invalidate()
                End Set
            End Property

            Public Property ColorEnd As Color
                Get
                    Return [end]
                End Get
                Set(value As Color)
                    [end] = value : owner.Invalidate()
                End Set
            End Property

            Public Property GradientStyle As LinearGradientMode
                Get
                    Return mode
                End Get
                Set(value As LinearGradientMode)
                    mode = value : owner.Invalidate()
                End Set
            End Property

            Public Property TabPageSelectedTextColor As Color
                Get
                    Return selText
                End Get
                Set(value As Color)
                    selText = value : owner.Invalidate()
                End Set
            End Property
        End Class

        ' The header's hatch in the Texture style.
        Public Class Hatcher
            Public Property HatchType As HatchStyle
        End Class

        Public Event TabPageClosing As EventHandler(Of SelectedIndexChangingEventArgs)

        Private ReadOnly grad As Gradient
        Private style As TabStyle = TabStyle.KRBStyle
        Private closeColor As Color = Color.Black
        Private drawHeader As Boolean

        Public Sub New()
            grad = New Gradient(Me)
            DrawMode = TabDrawMode.OwnerDrawFixed
            Padding = New Point(14, 3) ' room for the close mark
        End Sub

        Public ReadOnly Property TabGradient As Gradient
            Get
                Return grad
            End Get
        End Property

        Public ReadOnly Property BackgroundHatcher As New Hatcher
        Public Property HeaderStyle As TabHeaderStyle

        Public Property IsDrawHeader As Boolean
            Get
                Return drawHeader
            End Get
            Set(value As Boolean)
                drawHeader = value : Invalidate()
            End Set
        End Property

        Public Property IsCaptionVisible As Boolean
        Public Property IsDocumentTabStyle As Boolean
        Public Property UpDownStyle As UpDown32Style

        Public Property TabStyles As TabStyle
            Get
                Return style
            End Get
            Set(value As TabStyle)
                style = value : Invalidate()
            End Set
        End Property

        Public Property TabPageCloseIconColor As Color
            Get
                Return closeColor
            End Get
            Set(value As Color)
                closeColor = value : Invalidate()
            End Set
        End Property

        ' The close mark: a 9x9 square at the right end of the tab header.
        Private Function CloseRect(tab As Rectangle) As Rectangle
            Return New Rectangle(tab.Right - 15, tab.Top + (tab.Height - 9) \ 2, 9, 9)
        End Function

        ' Header path: rounded top corners for VS2010, else a rectangle. (RoundAngles, the designer's
        ' value, is replaced by the settings' theme at start and drawn as a rectangle.)
        Private Function HeaderPath(r As Rectangle) As GraphicsPath
            Dim p As New GraphicsPath
            If style <> TabStyle.VS2010 Then
                p.AddRectangle(r)
            Else
                p.AddArc(r.Left, r.Top, 6, 6, 180, 90)
                p.AddArc(r.Right - 6, r.Top, 6, 6, 270, 90)
                p.AddLine(r.Right, r.Bottom, r.Left, r.Bottom)
                p.CloseFigure()
            End If
            Return p
        End Function

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            If e.Index < 0 OrElse e.Index >= TabPages.Count Then Return
            Dim g As Graphics = e.Graphics
            Dim page As TabPage = TabPages(e.Index)
            Dim r As Rectangle = GetTabRect(e.Index)
            Dim selected As Boolean = (e.Index = SelectedIndex)
            If drawHeader Then ' the strip behind the tabs: hatched (Texture) or plain (OneNote)
                Using strip As New Region(New Rectangle(0, 0, Width, r.Bottom)),
                      br As Brush = If(HeaderStyle = TabHeaderStyle.Texture, New HatchBrush(BackgroundHatcher.HatchType, SystemColors.ControlDark, SystemColors.Control), CType(New SolidBrush(grad.ColorEnd), Brush))
                    For i As Integer = 0 To TabCount - 1
                        strip.Exclude(GetTabRect(i))
                    Next
                    g.FillRegion(br, strip)
                End Using
            End If
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.FillRectangle(SystemBrushes.Control, r) ' under the rounded corners
            Using path = HeaderPath(New Rectangle(r.X, r.Y, r.Width - 1, r.Height - 1)),
                  br As New LinearGradientBrush(r, grad.ColorStart, grad.ColorEnd, grad.GradientStyle)
                g.FillPath(br, path)
                If Not selected Then ' unselected tabs look paler
                    Using wash As New SolidBrush(Color.FromArgb(110, Color.White))
                        g.FillPath(wash, path)
                    End Using
                End If
                If style = TabStyle.OfficeXP Then
                    g.DrawPath(Pens.DimGray, path)
                End If
            End Using
            Dim x As Integer = r.X + 5
            If ImageList IsNot Nothing AndAlso page.ImageIndex >= 0 AndAlso page.ImageIndex < ImageList.Images.Count Then
                ImageList.Draw(g, x, r.Y + (r.Height - ImageList.ImageSize.Height) \ 2, page.ImageIndex)
                x += ImageList.ImageSize.Width + 3
            End If
            Dim textRect As New Rectangle(x, r.Y, r.Right - 17 - x, r.Height)
            TextRenderer.DrawText(g, page.Text, Font, textRect,
                                  If(selected, grad.TabPageSelectedTextColor, SystemColors.ControlText),
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
            Dim c As Rectangle = CloseRect(r)
            Using pen As New Pen(closeColor, 2)
                g.DrawLine(pen, c.Left, c.Top, c.Right, c.Bottom)
                g.DrawLine(pen, c.Left, c.Bottom, c.Right, c.Top)
            End Using
            MyBase.OnDrawItem(e)
        End Sub

        ' A left click on a close mark selects that tab, raises TabPageClosing and removes the
        ' tab unless the handler cancels.
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Left Then Return
            For i As Integer = 0 To TabCount - 1
                If CloseRect(GetTabRect(i)).Contains(e.Location) Then
                    Dim page As TabPage = TabPages(i)
                    SelectedIndex = i
                    Dim args As New SelectedIndexChangingEventArgs
                    RaiseEvent TabPageClosing(Me, args)
                    If Not args.Cancel Then TabPages.Remove(page)
                    Return
                End If
            Next
        End Sub

        ' Mono takes a page out before it moves SelectedIndex; when the focus was in that page it
        ' comes here in between, and Enter would read the old index.
        Protected Overrides Sub OnEnter(e As EventArgs)
            If SelectedIndex < TabCount Then MyBase.OnEnter(e)
        End Sub

        ' Mono leaves every page hidden when the selected tab is removed and the next one takes
        ' its index (as after CloseDocument's SelectedTab.Dispose()); show the selected page.
        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim i As Integer = SelectedIndex
            If i >= 0 AndAlso i < TabCount AndAlso Not TabPages.Cast(Of Control).Any(Function(p) p.Visible) Then
                DirectCast(TabPages(i), Control).Visible = True
            End If
        End Sub

    End Class

End Namespace
