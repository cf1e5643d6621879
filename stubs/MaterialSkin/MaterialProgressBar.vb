' Stand-in for MaterialSkin.Controls.MaterialProgressBar: a plain ProgressBar keeping Depth and MouseState.
Namespace MaterialSkin.Controls

    Public Class MaterialProgressBar
        Inherits ProgressBar

        Public Property Depth As Integer
        Public Property MouseState As MouseState
    End Class

End Namespace
