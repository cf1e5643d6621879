' Stand-in for System.Windows.Forms.CustomTabControl: a plain TabControl that draws each tab's image and text with the colours of its DisplayStyleProvider.
Namespace Global.System.Windows.Forms

    Public Class CustomTabControl
        Inherits TabControl

        Public ReadOnly Property DisplayStyleProvider As TabStyleProvider
        Private HotIndex As Integer = -1

        Public Sub New()
            DisplayStyleProvider = New TabStyleProvider(Me)
            DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub

        ''' <summary>
        ''' This stub paints every tab as a plain rectangle with centred text, unlike the library's
        ''' own tabs, which take their shape from the provider's Radius and Overlap and draw a
        ''' closer when ShowTabCloser is set.
        ''' </summary>
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            Dim style As TabStyleProvider = DisplayStyleProvider
            Dim page As TabPage = TabPages(e.Index)
            Dim r As Rectangle = e.Bounds
            If ImageList IsNot Nothing AndAlso page.ImageIndex >= 0 AndAlso page.ImageIndex < ImageList.Images.Count Then
                Dim img As Image = ImageList.Images(page.ImageIndex)
                Dim onRight As Boolean = (style.ImageAlign = ContentAlignment.TopRight OrElse style.ImageAlign = ContentAlignment.MiddleRight OrElse style.ImageAlign = ContentAlignment.BottomRight)
                Dim x As Integer = If(onRight, r.Right - img.Width - style.Padding.X, r.Left + style.Padding.X)
                e.Graphics.DrawImage(img, x, r.Top + (r.Height - img.Height) \ 2, img.Width, img.Height)
                r = New Rectangle(If(onRight, r.Left, x + img.Width), r.Top, r.Width - img.Width - style.Padding.X, r.Height)
            End If
            Dim textColor As Color = If(Not Enabled, style.TextColorDisabled, If(e.Index = SelectedIndex, style.TextColorSelected, style.TextColor))
            TextRenderer.DrawText(e.Graphics, page.Text, Font, r, textColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Using pen As New Pen(If(style.HotTrack AndAlso e.Index = HotIndex, style.BorderColorHot, style.BorderColor))
                e.Graphics.DrawRectangle(pen, e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1)
            End Using
            MyBase.OnDrawItem(e)
        End Sub

        ' The tab under the mouse, for the hot border colour.
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            Dim index As Integer = -1
            For i As Integer = 0 To TabCount - 1
                If GetTabRect(i).Contains(e.Location) Then index = i
            Next
            If index <> HotIndex Then HotIndex = index : Invalidate()
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            If HotIndex <> -1 Then HotIndex = -1 : Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub
    End Class

End Namespace
