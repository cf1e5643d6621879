' Stand-in for MaterialSkin.Controls.MaterialTabSelector: a plain Control that draws the tab names of its BaseTabControl side by side, marks the selected one, and selects the tab clicked.
Namespace MaterialSkin.Controls

    Public Class MaterialTabSelector
        Inherits Control

        Public Property Depth As Integer
        Public Property MouseState As MouseState

        Private _baseTabControl As MaterialTabControl

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property BaseTabControl As MaterialTabControl
            Get
                Return _baseTabControl
            End Get
            Set(value As MaterialTabControl)
                If _baseTabControl IsNot Nothing Then
                    RemoveHandler _baseTabControl.SelectedIndexChanged, AddressOf TabsChanged
                    RemoveHandler _baseTabControl.ControlAdded, AddressOf TabsChanged
                    RemoveHandler _baseTabControl.ControlRemoved, AddressOf TabsChanged
                End If
                _baseTabControl = value
                If value IsNot Nothing Then
                    AddHandler value.SelectedIndexChanged, AddressOf TabsChanged
                    AddHandler value.ControlAdded, AddressOf TabsChanged
                    AddHandler value.ControlRemoved, AddressOf TabsChanged
                End If
                Invalidate()
            End Set
        End Property

        Private Sub TabsChanged(sender As Object, e As EventArgs)
            Invalidate()
        End Sub

        ' Each tab takes an equal share of the width.
        Private Function TabBounds(index As Integer) As Rectangle
            Dim count As Integer = _baseTabControl.TabPages.Count
            Return New Rectangle(index * Width \ count, 0, (index + 1) * Width \ count - index * Width \ count, Height)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _baseTabControl Is Nothing Then Return
            For i As Integer = 0 To _baseTabControl.TabPages.Count - 1
                Dim r As Rectangle = TabBounds(i)
                TextRenderer.DrawText(e.Graphics, _baseTabControl.TabPages(i).Text, Font, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                If i = _baseTabControl.SelectedIndex Then
                    e.Graphics.FillRectangle(SystemBrushes.Highlight, r.Left, r.Bottom - 3, r.Width, 3)
                End If
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            If _baseTabControl IsNot Nothing AndAlso _baseTabControl.TabPages.Count > 0 AndAlso Width > 0 Then
                ' Clicks map to tabs by equal shares of the width, matching TabBounds, and the
                ' Math.Min keeps a click at the right edge on the last tab. The real MaterialSkin
                ' selector sizes each tab from its measured text instead.
                _baseTabControl.SelectedIndex = Math.Min(e.X * _baseTabControl.TabPages.Count \ Width, _baseTabControl.TabPages.Count - 1)
            End If
            MyBase.OnMouseClick(e)
        End Sub
    End Class

End Namespace
