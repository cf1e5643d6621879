' Stand-in for MaterialSkin.Controls.MaterialCheckBox: a plain CheckBox keeping Depth, MouseState, MouseLocation and Ripple.
Namespace MaterialSkin.Controls

    Public Class MaterialCheckBox
        Inherits CheckBox

        Public Property Depth As Integer
        Public Property MouseState As MouseState
        Public Property MouseLocation As Point
        Public Property Ripple As Boolean
    End Class

End Namespace
