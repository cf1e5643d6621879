' Stand-in for MaterialSkin's MaterialSkinManager and MouseState (namespace MaterialSkin): the one instance the form takes, and the mouse states its designer sets.
Namespace MaterialSkin

    Public Enum MouseState
        HOVER
        OUT
    End Enum

    Public Class MaterialSkinManager
        Public Shared ReadOnly Property Instance As New MaterialSkinManager()

        Private Sub New()
        End Sub
    End Class

End Namespace
