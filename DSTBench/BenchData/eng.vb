''' <summary>
''' The events through which a running fio process hands its output to the program: every line it
''' writes, its end (raised off the UI thread, after the last line) and the disposal of its Process.
''' BenchCommand2.Run raises them.
''' </summary>
Public Class eng
    Public Shared Event FIFA_Line(texto As String, sender As Process)
    Public Shared Event FIFA_Exited(e As EventArgs, proc As Process)
    Public Shared Event FIFA_Disposed(e As EventArgs)

    Friend Shared Sub OnLine(texto As String, sender As Process)
        RaiseEvent FIFA_Line(texto, sender)
    End Sub

    Friend Shared Sub OnExited(e As EventArgs, proc As Process)
        RaiseEvent FIFA_Exited(e, proc)
    End Sub

    Friend Shared Sub OnDisposed(e As EventArgs)
        RaiseEvent FIFA_Disposed(e)
    End Sub
End Class
