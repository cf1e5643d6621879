' Stand-in for MaterialSkin.Controls.MaterialTabControl: a plain TabControl keeping Depth and MouseState.
Namespace MaterialSkin.Controls

    Public Class MaterialTabControl
        Inherits TabControl

        Public Property Depth As Integer
        Public Property MouseState As MouseState
    End Class

End Namespace
