' Stand-in for the .NET chart control (System.Windows.Forms.DataVisualization.Charting), written
' for MelmeNix because Mono's own assembly is not usable; not the real library.
' This file: series, points, areas, axes, legends and their collections. Setters of anything the
' renderer draws call Chart.Redraw so open charts repaint.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>Series, areas or legends, looked up by index or by name. Names are unique.</summary>
    Public Class NamedCollection(Of T)
        Inherits Collection(Of T)

        Private ReadOnly GetName As Func(Of T, String)

        Friend Sub New(getName As Func(Of T, String))
            Me.GetName = getName
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each x In Me
                    If GetName(x) = name Then Return x
                Next
                Throw New ArgumentException("The chart has no element named """ & name & """.")
            End Get
        End Property

        ' A name that an element other than except already has throws: on adding, and on renaming.
        Friend Sub CheckName(name As String, except As Object)
            If Me.Any(Function(x) Not ReferenceEquals(x, except) AndAlso GetName(x) = name) Then
                Throw New ArgumentException("The chart already has an element named """ & name & """.")
            End If
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            CheckName(GetName(item), Nothing)
            MyBase.InsertItem(index, item)
            Chart.Redraw()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Chart.Redraw()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Chart.Redraw()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits NamedCollection(Of Series)

        Friend Sub New()
            MyBase.New(Function(s) s.Name)
        End Sub

        ''' <summary>Adds and returns a new series of this name.</summary>
        Public Overloads Function Add(name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            MyBase.InsertItem(index, item)
            item.Owner = Me
        End Sub
    End Class

    Public Class Series
        Private _name As String = ""
        Private _chartType As SeriesChartType = SeriesChartType.Column
        Private _color As Color
        ''' <summary>The collection the series was last added to.</summary>
        Friend Owner As SeriesCollection

        ''' <summary>A name another series of its chart has is refused, as Add refuses it.</summary>
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                If Owner IsNot Nothing AndAlso Owner.Contains(Me) Then Owner.CheckName(value, Me)
                _name = value : Chart.Redraw()
            End Set
        End Property

        Public Property ChartType As SeriesChartType
            Get
                Return _chartType
            End Get
            Set(value As SeriesChartType)
                _chartType = value : Chart.Redraw()
            End Set
        End Property

        ''' <summary>Empty means the palette's colour for the series' position.</summary>
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value : Chart.Redraw()
            End Set
        End Property

        ''' <summary>Names of the area and legend (stored; the renderer uses the first of each).</summary>
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>Appends a point of the value as the input box gives it, e.g. "12.5"; a value
        ''' that is no number throws.</summary>
        Public Sub AddY(yValue As Object)
            Add(NewPoint(yValue))
        End Sub

        ''' <summary>Inserts a point of that value at the index.</summary>
        Public Sub InsertY(index As Integer, yValue As Object)
            Insert(index, NewPoint(yValue))
        End Sub

        Private Shared Function NewPoint(yValue As Object) As DataPoint
            Dim y = Convert.ToDouble(yValue)
            If Double.IsNaN(y) OrElse Double.IsInfinity(y) Then Throw New FormatException(CStr(yValue) & " is not a number.")
            Return New DataPoint With {.YValues = {y}}
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            Chart.Redraw()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Chart.Redraw()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Chart.Redraw()
        End Sub
    End Class

    Public Class DataPoint
        Private _color As Color
        Private _axisLabel As String = ""
        Private _isValueShownAsLabel As Boolean

        ''' <summary>The point's value is YValues(0).</summary>
        Public Property YValues As Double() = {0}

        ''' <summary>Empty means the series' colour.</summary>
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value : Chart.Redraw()
            End Set
        End Property

        ''' <summary>Text under the point on the X axis; empty shows the point's number.</summary>
        Public Property AxisLabel As String
            Get
                Return _axisLabel
            End Get
            Set(value As String)
                _axisLabel = value : Chart.Redraw()
            End Set
        End Property

        Public Property IsValueShownAsLabel As Boolean
            Get
                Return _isValueShownAsLabel
            End Get
            Set(value As Boolean)
                _isValueShownAsLabel = value : Chart.Redraw()
            End Set
        End Property

        ''' <summary>A new point with the same value, colour and labels.</summary>
        Public Function Clone() As Object
            Dim copy = DirectCast(MemberwiseClone(), DataPoint)
            copy.YValues = DirectCast(YValues.Clone(), Double())
            Return copy
        End Function
    End Class

    Public Class ChartArea
        Private _backColor As Color
        Private _borderColor As Color = Color.Black
        Private _borderDashStyle As ChartDashStyle
        Private _backImage As String = ""

        Public Property Name As String = ""

        ''' <summary>Fill of the plotting rectangle; empty leaves the chart's background.</summary>
        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value : Chart.Redraw()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value : Chart.Redraw()
            End Set
        End Property

        Public Property BorderDashStyle As ChartDashStyle
            Get
                Return _borderDashStyle
            End Get
            Set(value As ChartDashStyle)
                _borderDashStyle = value : Chart.Redraw()
            End Set
        End Property

        ''' <summary>Path of a picture stretched over the plotting rectangle; empty for none.</summary>
        Public Property BackImage As String
            Get
                Return _backImage
            End Get
            Set(value As String)
                _backImage = value : Chart.Redraw()
            End Set
        End Property

        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property Area3DStyle As New Area3DStyle
    End Class

    Public Class Axis
        Private _title As String = ""
        Private _lineColor As Color = Color.Black

        Public Property Title As String
            Get
                Return _title
            End Get
            Set(value As String)
                _title = value : Chart.Redraw()
            End Set
        End Property

        Public Property LineColor As Color
            Get
                Return _lineColor
            End Get
            Set(value As Color)
                _lineColor = value : Chart.Redraw()
            End Set
        End Property

        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
    End Class

    Public Class LabelStyle
        Private _foreColor As Color = Color.Black

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value : Chart.Redraw()
            End Set
        End Property
    End Class

    Public Class Grid
        Private _lineColor As Color = Color.LightGray

        Public Property LineColor As Color
            Get
                Return _lineColor
            End Get
            Set(value As Color)
                _lineColor = value : Chart.Redraw()
            End Set
        End Property
    End Class

    ''' <summary>3D settings of an area. They are kept and saved; the renderer draws flat.</summary>
    Public Class Area3DStyle
        Private _rotation As Integer = 30
        Private _inclination As Integer = 30
        Private _perspective As Integer

        Public Property Enable3D As Boolean

        ''' <summary>-180 to 180; outside throws ArgumentOutOfRangeException.</summary>
        Public Property Rotation As Integer
            Get
                Return _rotation
            End Get
            Set(value As Integer)
                _rotation = InRange(value, -180, 180)
            End Set
        End Property

        ''' <summary>-90 to 90; outside throws ArgumentOutOfRangeException.</summary>
        Public Property Inclination As Integer
            Get
                Return _inclination
            End Get
            Set(value As Integer)
                _inclination = InRange(value, -90, 90)
            End Set
        End Property

        ''' <summary>0 to 100; outside throws ArgumentOutOfRangeException.</summary>
        Public Property Perspective As Integer
            Get
                Return _perspective
            End Get
            Set(value As Integer)
                _perspective = InRange(value, 0, 100)
            End Set
        End Property

        Public Property IsRightAngleAxes As Boolean = True
        Public Property IsClustered As Boolean
        Public Property LightStyle As LightStyle

        Private Shared Function InRange(value As Integer, low As Integer, high As Integer) As Integer
            If value < low OrElse value > high Then
                Throw New ArgumentOutOfRangeException("value", value, "The value must be from " & low & " to " & high & ".")
            End If
            Return value
        End Function
    End Class

    Public Class Legend
        Private _title As String = ""
        Private _foreColor As Color = Color.Black
        Private _backColor As Color
        Private _borderColor As Color = Color.Black
        Private _borderDashStyle As ChartDashStyle

        Public Property Name As String = ""

        Public Property Title As String
            Get
                Return _title
            End Get
            Set(value As String)
                _title = value : Chart.Redraw()
            End Set
        End Property

        ''' <summary>Colour of the title and the series names.</summary>
        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value : Chart.Redraw()
            End Set
        End Property

        ''' <summary>Empty leaves the chart's background.</summary>
        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value : Chart.Redraw()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value : Chart.Redraw()
            End Set
        End Property

        Public Property BorderDashStyle As ChartDashStyle
            Get
                Return _borderDashStyle
            End Get
            Set(value As ChartDashStyle)
                _borderDashStyle = value : Chart.Redraw()
            End Set
        End Property
    End Class

End Namespace
