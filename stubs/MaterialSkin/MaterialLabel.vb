' Stand-in for MaterialSkin.Controls.MaterialLabel: a plain Label keeping the Depth and MouseState the designer sets.
Namespace MaterialSkin.Controls

    Public Class MaterialLabel
        Inherits Label

        Public Property Depth As Integer
        Public Property MouseState As MouseState
    End Class

End Namespace
