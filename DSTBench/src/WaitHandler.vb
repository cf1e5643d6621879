''' <summary>
''' A small borderless "please wait" window, shown centred on the screen over the other windows
''' while the main form loads or prepares a benchmark.
''' </summary>
Public Class WaitHandler
    Inherits Form

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        TopMost = True
        ControlBox = False
        Text = "DSTBench"
        ClientSize = New Size(260, 70)
        Controls.Add(New Label With {.Text = Languages.Txt_PleaseWait, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub
End Class
