' Stand-in for the enumerations of System.Windows.Forms.DataVisualization.Charting that the form names (its chart library has no working build for Mono).
Namespace System.Windows.Forms.DataVisualization.Charting

    ' How a series is painted: bars for Column/Bar, slices for Doughnut, filled lines for the area kinds, dots for Point/Bubble, a line for the rest.
    Public Enum SeriesChartType
        Point
        Bubble
        Line
        Spline
        StepLine
        FastLine
        Bar
        Column
        Area
        SplineArea
        Range
        SplineRange
        RangeBar
        RangeColumn
        Radar
        BoxPlot
        Doughnut
    End Enum

    ' Which vertical axis a series is measured on: the left one or the right one.
    Public Enum AxisType
        Primary
        Secondary
    End Enum

    ' The colours given to series or slices that have none of their own.
    Public Enum ChartColorPalette
        None
        Berry
        Chocolate
    End Enum

    Public Enum LegendItemOrder
        SameAsSeriesOrder
    End Enum

End Namespace
