' Stand-in for the element collections of System.Windows.Forms.DataVisualization.Charting (ChartAreas, Series, Legends, Titles, Points): lists that look elements up by name and have the chart repainted when they change.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    ' What a chart holds by name: areas, series, legends, titles.
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ' A list that has the chart repainted when it changes.
    Public Class ChartCollection(Of T)
        Inherits Collection(Of T)

        Friend Changed As Action

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Changed?.Invoke()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            Changed?.Invoke()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed?.Invoke()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed?.Invoke()
        End Sub
    End Class

    Public Class ChartElementCollection(Of T As ChartNamedElement)
        Inherits ChartCollection(Of T)

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim found As T = FindByName(name)
                If found Is Nothing Then Throw New ArgumentException("No chart element named '" & name & "'.")
                Return found
            End Get
        End Property

        Public Function FindByName(name As String) As T
            Return Items.FirstOrDefault(Function(x) x.Name = name)
        End Function

        Public Overloads Function IndexOf(name As String) As Integer
            Return IndexOf(FindByName(name))
        End Function
    End Class

    Public Class SeriesCollection
        Inherits ChartElementCollection(Of Series)

        ' Adds an empty series of that name and returns it.
        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Points.Changed = Changed
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits ChartCollection(Of DataPoint)

        ' Adds a point carrying only a Y value; the chart places it by its position.
        Public Function AddY(yValue As Double) As Integer
            Add(New DataPoint With {.YValues = New Double() {yValue}})
            Return Count - 1
        End Function
    End Class

End Namespace
