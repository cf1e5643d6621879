' Stand-in for MaterialSkin.Controls.MaterialSingleLineTextField: a plain TextBox (its password settings apply as they are) that shows its Hint while it is empty.
Namespace MaterialSkin.Controls

    Public Class MaterialSingleLineTextField
        Inherits TextBox

        Public Property Depth As Integer
        Public Property MouseState As MouseState

        ' The hint is a grey label laid over the empty box; a click on it goes to the box.
        Private ReadOnly HintLabel As New Label With {.Dock = DockStyle.Fill, .ForeColor = Color.Gray, .BackColor = Color.Transparent, .TextAlign = ContentAlignment.MiddleLeft}

        Public Sub New()
            Controls.Add(HintLabel)
            AddHandler HintLabel.Click, Sub() Focus()
        End Sub

        Public Property Hint As String
            Get
                Return HintLabel.Text
            End Get
            Set(value As String)
                HintLabel.Text = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            HintLabel.Visible = (Text = "")
            MyBase.OnTextChanged(e)
        End Sub
    End Class

End Namespace
