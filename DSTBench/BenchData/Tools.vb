Imports System.Globalization

''' <summary>
''' Text helpers for sizes.
''' </summary>
Public Module Tools

    ''' <summary>
    ''' Writes a byte count with the largest unit it reaches, from Byte to PB, as in "465 G." or,
    ''' with TwoDecimals, "465.76 G.". Binary counts in steps of 1024 instead of 1000 (for rates
    ''' in MiB/s). The text never holds a comma, since the grid rows are split on ",".
    ''' </summary>
    Public Function ParseCapacity(Capacity As Long, TwoDecimals As Boolean, Optional Binary As Boolean = False) As String
        Dim Units() As String = {"Byte", "KB", "MB", "G.", "TB", "PB"}
        Dim StepSize As Double = If(Binary, 1024, 1000)
        Dim Value As Double = Capacity
        Dim Unit As Integer = 0
        While Math.Abs(Value) >= StepSize AndAlso Unit < Units.Length - 1
            Value /= StepSize
            Unit += 1
        End While
        If Unit = 0 OrElse Not TwoDecimals Then
            Return Math.Round(Value).ToString("0", CultureInfo.InvariantCulture) & " " & Units(Unit)
        End If
        Return Value.ToString("0.00", CultureInfo.InvariantCulture) & " " & Units(Unit)
    End Function

    ''' <summary>
    ''' A byte count in whole kilobytes (1024 bytes).
    ''' </summary>
    Public Function ParseCapacityAsKB(Capacity As Long) As Long
        Return Capacity \ 1024
    End Function
End Module
