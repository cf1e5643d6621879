' Stand-in for MaterialSkin.Controls.MaterialRaisedButton: a plain Button; Icon shows as the button's image, Depth, MouseState and Primary are kept.
Namespace MaterialSkin.Controls

    Public Class MaterialRaisedButton
        Inherits Button

        Public Property Depth As Integer
        Public Property MouseState As MouseState
        Public Property Primary As Boolean

        Public Property Icon As Image
            Get
                Return Image
            End Get
            Set(value As Image)
                Image = value
                ImageAlign = ContentAlignment.MiddleLeft
                TextImageRelation = TextImageRelation.ImageBeforeText
            End Set
        End Property
    End Class

End Namespace
