' Stand-in for the chart elements of System.Windows.Forms.DataVisualization.Charting (Series, DataPoint, ChartArea with its axes, Legend, Title): they hold what the form gives them; Chart paints from them.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0}
    End Class

    Public Class Series
        Inherits ChartNamedElement

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property Color As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property YAxisType As AxisType = AxisType.Primary
        Public Property IsValueShownAsLabel As Boolean
        ' Text put by each point; #PERCENT{format} stands for the point's share of the series.
        Public Property Label As String = ""
        Public Property LabelForeColor As Color = Color.Black
        Public ReadOnly Property Points As New DataPointCollection()
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Property BackColor As Color = Color.Empty
        Public Property ShadowColor As Color = Color.Empty
        Public ReadOnly Property AxisX As New Axis()
        Public ReadOnly Property AxisY As New Axis()
        Public ReadOnly Property AxisY2 As New Axis()
    End Class

    Public Class Axis
        Public Property Title As String = ""
        ' NaN: worked out from the data when painted.
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double = Double.NaN
        Public Property LineColor As Color = Color.Black
        Public ReadOnly Property LabelStyle As New LabelStyle()
        Public ReadOnly Property MajorGrid As New Grid()

        ' The range shown at the last paint, and the pixels it spanned (From: the pixel of ViewMin).
        Friend ViewMin As Double, ViewMax As Double = 1, PixelFrom As Double, PixelTo As Double = 1

        Public Function ValueToPixelPosition(value As Double) As Double
            Return PixelFrom + (value - ViewMin) / (ViewMax - ViewMin) * (PixelTo - PixelFrom)
        End Function
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property ForeColor As Color = Color.Black
        Public Property Format As String = ""
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.LightGray
    End Class

    Public Class Legend
        Inherits ChartNamedElement

        Public Property BackColor As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property ForeColor As Color = Color.Black
        Public Property LegendItemOrder As LegendItemOrder
    End Class

    Public Class Title
        Inherits ChartNamedElement

        Public Property Text As String = ""
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black
    End Class

End Namespace
