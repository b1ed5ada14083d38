' Stand-in for the .NET chart control (System.Windows.Forms.DataVisualization.Charting), written
' for MelmeNix because Mono's own assembly is not usable; not the real library.
' This file: the Chart control, which paints itself and saves pictures through ChartRenderer.
Imports System.ComponentModel
Imports System.Drawing.Imaging

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ' The charts not yet disposed; Redraw repaints them after a change to any element.
        Private Shared ReadOnly OpenCharts As New List(Of Chart)

        Private _palette As ChartColorPalette = ChartColorPalette.BrightPastel
        Private _borderlineColor As Color
        Private _backImage As String = ""

        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)(Function(a) a.Name)
        Public ReadOnly Property Legends As New NamedCollection(Of Legend)(Function(l) l.Name)
        Public ReadOnly Property Serializer As ChartSerializer

        ''' <summary>When set, an error while painting leaves the chart unpainted instead of throwing.</summary>
        Public Property SuppressExceptions As Boolean

        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
            ResizeRedraw = True
            Serializer = New ChartSerializer(Me)
            OpenCharts.Add(Me)
        End Sub

        ''' <summary>Colours of series that have none of their own.</summary>
        Public Property Palette As ChartColorPalette
            Get
                Return _palette
            End Get
            Set(value As ChartColorPalette)
                _palette = value : Invalidate()
            End Set
        End Property

        ''' <summary>Colour of a line around the whole chart; empty draws none.</summary>
        Public Property BorderlineColor As Color
            Get
                Return _borderlineColor
            End Get
            Set(value As Color)
                _borderlineColor = value : Invalidate()
            End Set
        End Property

        ''' <summary>Path of a picture stretched over the whole chart; empty for none.</summary>
        Public Property BackImage As String
            Get
                Return _backImage
            End Get
            Set(value As String)
                _backImage = value : Invalidate()
            End Set
        End Property

        ''' <summary>Writes the chart as a picture of the control's size. Png is the only ChartImageFormat.</summary>
        Public Sub SaveImage(fileName As String, format As ChartImageFormat)
            SaveImage(fileName, ImageFormat.Png)
        End Sub

        ''' <summary>Written through a managed stream, so Mono's MONO_IOMAP maps a Windows path such as
        ''' StartupPath + "\chart.png" as it does when the file is read back.</summary>
        Public Sub SaveImage(fileName As String, format As ImageFormat)
            Using bmp As New Bitmap(Width, Height), file As New IO.FileStream(fileName, IO.FileMode.Create)
                Using g = Graphics.FromImage(bmp)
                    ChartRenderer.Draw(Me, g, bmp.Size)
                End Using
                bmp.Save(file, format)
            End Using
        End Sub

        Friend Shared Sub Redraw()
            For Each c In OpenCharts
                c.Invalidate()
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Try
                ChartRenderer.Draw(Me, e.Graphics, ClientSize)
            Catch ex As Exception When SuppressExceptions
            End Try
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            OpenCharts.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub

        ' Nothing to defer while the designer code fills the chart.
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
