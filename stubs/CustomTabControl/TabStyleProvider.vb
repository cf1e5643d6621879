' Stand-in for the style provider of the CustomTabControl library (the type of CustomTabControl.DisplayStyleProvider): keeps the tab style the designer sets; the control draws its tabs with it.
Namespace Global.System.Windows.Forms

    Public Class TabStyleProvider
        Private ReadOnly Owner As CustomTabControl
        Private _padding As Point

        Friend Sub New(owner As CustomTabControl)
            Me.Owner = owner
        End Sub

        Public Property BorderColor As Color = SystemColors.ControlDark
        Public Property BorderColorHot As Color = SystemColors.ControlDark
        Public Property CloserColor As Color = Color.DarkGray
        Public Property FocusTrack As Boolean
        Public Property HotTrack As Boolean
        Public Property ImageAlign As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property Opacity As Single = 1
        Public Property Overlap As Integer
        Public Property Radius As Integer
        Public Property ShowTabCloser As Boolean
        Public Property TextColor As Color = SystemColors.ControlText
        Public Property TextColorDisabled As Color = SystemColors.ControlDark
        Public Property TextColorSelected As Color = SystemColors.ControlText

        ' Room around a tab's image and text: the tab control's own Padding.
        Public Property Padding As Point
            Get
                Return _padding
            End Get
            Set(value As Point)
                _padding = value
                Owner.Padding = value
            End Set
        End Property
    End Class

End Namespace
