Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices

''' <summary>
''' Rounded rectangles on a Graphics, as OnPaint draws the control's border and background. The
''' corner diameter is twice the radius, capped at the rectangle's smaller side.
''' </summary>
Friend Module GraphicsExtensions
    ''' <summary>
    ''' Each extension builds a fresh path for one call, uses it and disposes it at End Using, so
    ''' nothing is cached between paints and repeated calls with the same numbers give the same
    ''' shape.
    ''' </summary>
    <Extension()>
    Friend Sub DrawRoundedRectangle(g As Graphics, pen As Pen, x As Single, y As Single, width As Single, height As Single, radius As Single)
        Using path As GraphicsPath = RoundedRectangle(x, y, width, height, radius)
            g.DrawPath(pen, path)
        End Using
    End Sub

    <Extension()>
    Friend Sub FillRoundedRectangle(g As Graphics, brush As Brush, x As Single, y As Single, width As Single, height As Single, radius As Single)
        Using path As GraphicsPath = RoundedRectangle(x, y, width, height, radius)
            g.FillPath(brush, path)
        End Using
    End Sub

    Private Function RoundedRectangle(x As Single, y As Single, width As Single, height As Single, radius As Single) As GraphicsPath
        Dim path As New GraphicsPath()
        ' For example, radius 40 on a 200 by 60 rectangle gives d = Min(80, 60) = 60, so the two
        ' arcs on each short side meet and the ends come out fully round.
        Dim d As Single = Math.Min(radius * 2, Math.Min(width, height))
        ' A zero or negative radius, or a zero or negative width or height, makes d non-positive,
        ' and the shape falls back to a plain rectangle instead of arcs of no size.
        If d <= 0 Then
            path.AddRectangle(New RectangleF(x, y, width, height))
            Return path
        End If
        ' The arcs run clockwise from the top-left, each in a d by d square in its corner;
        ' GraphicsPath joins one arc's end to the next arc's start with a straight line, which
        ' draws the top, right and bottom edges.
        path.AddArc(x, y, d, d, 180, 90)
        path.AddArc(x + width - d, y, d, d, 270, 90)
        path.AddArc(x + width - d, y + height - d, d, d, 0, 90)
        path.AddArc(x, y + height - d, d, d, 90, 90)
        ' Closing the figure adds the left edge, from the end of the bottom-left arc back to the
        ' start of the first arc.
        path.CloseFigure()
        Return path
    End Function
End Module
