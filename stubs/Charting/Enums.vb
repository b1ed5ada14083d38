' Stand-in for the .NET chart control (System.Windows.Forms.DataVisualization.Charting), written
' for MelmeNix because Mono's own assembly is not usable; not the real library.
' This file: the enumerations ChartForm uses.
Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>The chart types ChartForm.ChartSelection assigns. New series are Column.</summary>
    Public Enum SeriesChartType
        Area
        Bar
        Bubble
        Candlestick
        Column
        Doughnut
        FastLine
        FastPoint
        Funnel
        Line
        Pie
        Point
        Polar
        Pyramid
        Radar
        Range
        RangeBar
        RangeColumn
        Spline
        SplineArea
        SplineRange
        StackedArea
        StackedArea100
        StackedBar
        StackedBar100
        StackedColumn
        StackedColumn100
        StepLine
        Stock
    End Enum

    ''' <summary>Series colour sets; a chart starts with BrightPastel.</summary>
    Public Enum ChartColorPalette
        Berry
        Bright
        BrightPastel
        Chocolate
        EarthTones
        Excel
        Fire
        Grayscale
        Light
        Pastel
        SeaGreen
        SemiTransparent
    End Enum

    ''' <summary>Border style of an area or legend: none or a solid line.</summary>
    Public Enum ChartDashStyle
        NotSet = 0
        Solid = 1
    End Enum

    ''' <summary>3D lighting of an area (stored only, the renderer is flat).</summary>
    Public Enum LightStyle
        None = 0
        Realistic = 1
    End Enum

    ''' <summary>Picture formats of Chart.SaveImage.</summary>
    Public Enum ChartImageFormat
        Png = 0
    End Enum

End Namespace
