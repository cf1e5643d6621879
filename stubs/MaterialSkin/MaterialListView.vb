' Stand-in for MaterialSkin.Controls.MaterialListView: a plain ListView that, being owner-drawn, lays HeaderBackground under its headers and RowBackground / RowAlternateBackground under odd / even rows.
Namespace MaterialSkin.Controls

    Public Class MaterialListView
        Inherits ListView

        Public Property Depth As Integer
        Public Property MouseState As MouseState
        Public Property MouseLocation As Point
        Public Property HeaderBackground As Image
        Public Property RowBackground As Image
        Public Property RowAlternateBackground As Image
        ' As in MaterialSkin, the rows take their height from the control's font and their text is drawn at 10 points.
        Private _TextFont As Font
        Private ReadOnly Property TextFont As Font
            Get
                If _TextFont Is Nothing OrElse _TextFont.FontFamily.Name <> Font.FontFamily.Name Then _TextFont = New Font(Font.FontFamily, 10)
                Return _TextFont
            End Get
        End Property

        Protected Overrides Sub OnDrawColumnHeader(e As DrawListViewColumnHeaderEventArgs)
            If HeaderBackground Is Nothing Then e.DrawBackground() Else e.Graphics.DrawImage(HeaderBackground, e.Bounds)
            TextRenderer.DrawText(e.Graphics, e.Header.Text, TextFont, e.Bounds, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            MyBase.OnDrawColumnHeader(e)
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawListViewItemEventArgs)
            ' In Details view the cells are drawn one by one below.
            e.DrawDefault = (View <> View.Details)
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub OnDrawSubItem(e As DrawListViewSubItemEventArgs)
            Dim rowImage As Image = If(e.ItemIndex Mod 2 = 0, RowBackground, RowAlternateBackground)
            If rowImage Is Nothing OrElse e.Item.Selected Then e.DrawBackground() Else e.Graphics.DrawImage(rowImage, e.Bounds)
            TextRenderer.DrawText(e.Graphics, e.SubItem.Text, TextFont, e.Bounds, e.SubItem.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            MyBase.OnDrawSubItem(e)
        End Sub
    End Class

End Namespace
