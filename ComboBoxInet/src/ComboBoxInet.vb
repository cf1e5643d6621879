' Builds a drop-down picker from three child controls: a hidden ComboBox that owns the items,
' selection, data binding and drop-down, a Label that shows the current text, and a flat Button
' that opens the list. Clicks on the label or button focus the hidden list and drop it down. The
' list's text and selection changes are copied into the label, and selection changes are re-raised
' as OnSelectedIndexChanged. The data properties forward to the hidden list. Layout is recomputed
' from Width, Height, Padding and DSTRadius on each resize, and OnPaint fills and strokes a
' rounded rectangle with a brush and pen that the colour and width setters rebuild.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Partial Public Class ComboBoxInet
    ''' <summary>
    ''' Backing value for the shadowing BackColor property; it colours the label and button, not the
    ''' control's own surface.
    ''' </summary>
    Public _backColor As Color = Color.White
    ''' <summary>
    ''' The real ComboBox holding items, selection and data binding; it is kept hidden here, and the
    ''' label and button stand in for it on screen.
    ''' </summary>
    Public Cmb_List As ComboBox
    Public _iconColor As Color = Color.Yellow
    Public Lbl_Text As Label
    Public _listBackColor As Color = Color.WhiteSmoke
    Public _listTextColor As Color = Color.DimGray
    ''' <summary>
    ''' Applied to the control's own surface only once, through MyBase.BackColor in the constructor.
    ''' </summary>
    Public _borderColor As Color = Color.Transparent
    Public _borderSize As Integer = 1
    Public Btn_Icon As Button
    Public _ButtonIconImage As Image
    Event OnSelectedIndexChanged As EventHandler
    ''' <summary>
    ''' Corner radius, also used as the inset for the label and button in AdjustComboBoxDimensions.
    ''' </summary>
    Private _DSTradius As Integer = 6
    ''' <summary>
    ''' Replaced and disposed by the BackgroundColor setter; OnPaint fills with whichever brush is
    ''' current.
    ''' </summary>
    Private _backgroundBrush As SolidBrush = New SolidBrush(SystemColors.Control)
    Private _backgroundColor As Color = SystemColors.ControlDark
    Private _borderPenColor As Color = SystemColors.Control
    ''' <summary>
    ''' Replaced and disposed by the BorderColor and BorderWidth setters, so it always matches
    ''' _borderPenColor and _borderWidth after either one runs.
    ''' </summary>
    Private _borderPen As Pen = New Pen(ControlPaint.Light(SystemColors.Control, 0), 0)
    Private _borderWidth As Single = 1
    Public Sub New()
        ' The children are created before anything else because the ForeColor, Font and BackColor
        ' setters called below write straight into them.
        Cmb_List = New ComboBox()
        Lbl_Text = New Label()
        Btn_Icon = New Button

        SuspendLayout()

        Cmb_List.BackColor = _listBackColor
        ' This 12-point font is only temporary: the Font setter further down gives the list and
        ' the label the same 10-point font.
        Cmb_List.Font = New Font(Me.Font.Name, 12)
        Cmb_List.ForeColor = _listTextColor
        Cmb_List.Visible = False
        Cmb_List.DropDownStyle = ComboBoxStyle.DropDownList
        ' Both handlers copy the list's text into the label; only the selection handler re-raises
        ' an event.
        AddHandler Cmb_List.SelectedIndexChanged, AddressOf ComboBox_SelectedIndexChanged
        AddHandler Cmb_List.TextChanged, AddressOf ComboBox_TextChanged

        Lbl_Text.AutoSize = False
        Lbl_Text.BackColor = _backColor
        Lbl_Text.BorderStyle = BorderStyle.None
        Lbl_Text.TextAlign = ContentAlignment.MiddleLeft
        Lbl_Text.Padding = New Padding(8, 0, 0, 0)
        Lbl_Text.Font = New Font(Me.Font.Name, 10)
        Me.ForeColor = Color.Black
        Lbl_Text.ForeColor = Me.ForeColor
        ' Label clicks and hover are forwarded so the control as a whole behaves as the clickable
        ' surface.
        AddHandler Lbl_Text.Click, AddressOf Surface_Click
        AddHandler Lbl_Text.MouseEnter, AddressOf Surface_MouseEnter
        AddHandler Lbl_Text.MouseLeave, AddressOf Surface_MouseLeave

        Btn_Icon.FlatStyle = FlatStyle.Flat
        Btn_Icon.FlatAppearance.BorderSize = 0
        Btn_Icon.BackColor = _backColor
        Btn_Icon.Size = New Size(44, 25)
        Btn_Icon.Cursor = Cursors.Hand

        AddHandler Btn_Icon.Click, AddressOf Icon_Click
        AddHandler Btn_Icon.Paint, AddressOf Icon_Paint

        Me.Controls.Add(Lbl_Text)
        Me.Controls.Add(Btn_Icon)
        Me.Controls.Add(Cmb_List)
        Me.MinimumSize = New Size(200, 25)
        Me.Size = New Size(200, 25)

        ' The ForeColor override also recolours the label, so the Black assigned above ends up
        ' replaced by DimGray.
        Me.ForeColor = Color.DimGray
        ' A uniform padding of _borderSize, which AdjustComboBoxDimensions subtracts when it
        ' places the button.
        Me.Padding = New Padding(_borderSize)
        Me.Font = New Font(Me.Font.Name, 10)
        ' This bypasses the shadowing BackColor, so it reaches the control's own surface; the next
        ' assignments only touch the children and the painted brush and pen.
        MyBase.BackColor = _borderColor
        Me.DropDownStyle = ComboBoxStyle.DropDownList
        ' This sets the painted border pen's colour (_borderPenColor), not the _borderColor field used above.
        Me.BorderColor = Color.White
        Me.BackColor = Color.Transparent
        Me.BackgroundColor = Color.Transparent

        ResumeLayout()
        ' Runs after layout is resumed so the children are placed for the final 200 x 25 size.
        AdjustComboBoxDimensions()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Places the children from the current size. With 200 x 25, DSTRadius 6 and padding 1, the
    ''' label becomes Left 6, Top 3, Width 200-12-31 = 157 (once the button is 31 wide) and Height
    ''' 25-12+9 = 22. The button becomes Top 6, Height 25-12-3 = 10 and Left 200-31-1-1-12+6-6 =
    ''' 155. It is re-run from OnResize but not from the DSTRadius or BorderSize setters.
    ''' </summary>
    Sub AdjustComboBoxDimensions()
        ' Width and Location read the label's size and position as they were before this call
        ' updates them below.
        Cmb_List.Width = Lbl_Text.Width + Btn_Icon.Width + 27
        ' Puts the hidden list's bottom level with the label's bottom, so its drop-down opens
        ' under the visible text.
        Cmb_List.Location = New Point() With {.X = 0 + DSTRadius, .Y = (Lbl_Text.Bottom - Cmb_List.Height)}
        Lbl_Text.Top = 0 + DSTRadius - 3
        Lbl_Text.Left = 0 + DSTRadius
        Lbl_Text.Width = Me.Width - DSTRadius * 2 - Btn_Icon.Width
        Lbl_Text.Height = Me.Height - DSTRadius * 2 + 9
        Lbl_Text.BackColor = Color.Transparent
        Lbl_Text.Padding = New Padding(6, 0, 6, 0)
        Btn_Icon.Top = DSTRadius
        Btn_Icon.Width = 31
        Btn_Icon.Left = Me.Width - Btn_Icon.Width - Me.Padding.Left - Me.Padding.Right - (DSTRadius * 2) + DSTRadius - 6
        Btn_Icon.Height = Me.Height - DSTRadius * 2 - 3
        Btn_Icon.BackColor = Me.BackgroundColor
        ' Assigned on every layout pass, independently of ButtonIconImage, which sets the button's
        ' Image and is drawn on top.
        Btn_Icon.BackgroundImage = My.Resources.sing_down
        Btn_Icon.BackgroundImageLayout = ImageLayout.Stretch
    End Sub
    ''' <summary>
    ''' The event is raised before the label is updated, so handlers reading Texts still see the
    ''' previous text. The sender passed on is the inner ComboBox, not this control.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs)
        RaiseEvent OnSelectedIndexChanged(sender, e)
        Lbl_Text.Text = Cmb_List.Text
    End Sub
    Private Sub Icon_Click(sender As Object, e As EventArgs)
        Cmb_List.Select()
        Cmb_List.DroppedDown = True
    End Sub
    ''' <summary>
    ''' Raises this control's Click first, then focuses the hidden list and opens its drop-down.
    ''' </summary>
    Private Sub Surface_Click(sender As Object, e As EventArgs)
        OnClick(e)
        Cmb_List.Select()
        If Cmb_List.DropDownStyle = ComboBoxStyle.DropDownList Then Cmb_List.DroppedDown = True
        Cmb_List.Select()
        Cmb_List.DroppedDown = True
    End Sub
    Private Sub Surface_MouseLeave(sender As Object, e As EventArgs)
        OnMouseLeave(e)
    End Sub
    Private Sub Surface_MouseEnter(sender As Object, e As EventArgs)
        OnMouseEnter(e)
    End Sub
    ''' <summary>
    ''' Keeps the label in step with text changes that come without a selection change.
    ''' </summary>
    Private Sub ComboBox_TextChanged(sender As Object, e As EventArgs)
        Lbl_Text.Text = Cmb_List.Text
    End Sub
    Private Sub Icon_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    <Category("Appearance")>
    Overloads Property BackColor() As Color
        Get
            Return _backColor
        End Get
        Set(ByVal value As Color)
            _backColor = value
            Lbl_Text.BackColor = _backColor
            Btn_Icon.BackColor = _backColor
        End Set
    End Property
    <Category("DST Bench")>
    Overloads Property ButtonIconImage() As Image
        Get
            Return _ButtonIconImage
        End Get
        Set(ByVal value As Image)
            _ButtonIconImage = value
            Btn_Icon.Image = value
        End Set
    End Property
    <Category("DST Bench")>
    Property DSTRadius() As Integer
        Get
            Return _DSTradius
        End Get
        Set(ByVal value As Integer)
            ' Stores the value only, with no relayout or repaint; it takes effect on the next
            ' resize and paint.
            _DSTradius = value
        End Set
    End Property
    <Category("Appearance")>
    Property IconColor() As Color
        Get
            Return _iconColor
        End Get
        Set(ByVal value As Color)
            _iconColor = value
            Btn_Icon.Invalidate()
        End Set
    End Property
    <Category("Appearance")>
    Property ListBackColor() As Color
        Get
            Return _listBackColor
        End Get
        Set(ByVal value As Color)
            _listBackColor = value
            Cmb_List.BackColor = _listBackColor
        End Set
    End Property
    <Category("Appearance")>
    Property ListTextColor() As Color
        Get
            Return _listTextColor
        End Get
        Set(ByVal value As Color)
            _listTextColor = value
            Cmb_List.ForeColor = _listTextColor
        End Set
    End Property

    <Category("Appearance")>
    Public Property BorderSize() As Integer
        Get
            Return _borderSize
        End Get
        Set(ByVal value As Integer)
            ' Changing the padding moves the button only when AdjustComboBoxDimensions next runs
            ' on a resize.
            _borderSize = value
            Me.Padding = New Padding(_borderSize)
        End Set
    End Property
    <Category("Appearance")>
    Public Overrides Property ForeColor() As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal value As Color)
            MyBase.ForeColor = value
            Lbl_Text.ForeColor = value
        End Set
    End Property
    <Category("Appearance")>
    Public Overrides Property Font() As Font
        Get
            Return MyBase.Font
        End Get
        Set(ByVal value As Font)
            MyBase.Font = value
            Lbl_Text.Font = value
            Cmb_List.Font = value
        End Set
    End Property
    <Category("Appearance")>
    Public Property Texts() As String
        Get
            Return Lbl_Text.Text
        End Get
        Set(ByVal value As String)
            Lbl_Text.Text = value
        End Set
    End Property
    <Category("Appearance")>
    Public Property DropDownStyle() As ComboBoxStyle
        Get
            Return Cmb_List.DropDownStyle
        End Get
        Set(ByVal value As ComboBoxStyle)
            ' Once the inner list's style is Simple, every later assignment is ignored.
            If Cmb_List.DropDownStyle <> ComboBoxStyle.Simple Then Cmb_List.DropDownStyle = value
        End Set
    End Property

    <Category("Data")> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    <Editor("System.Windows.Forms.Design.ListControlStringCollectionEditor, " & _
            "System.Design, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", _
            GetType(System.Drawing.Design.UITypeEditor))> _
    <Localizable(True)> _
    <MergableProperty(False)> _
    Public ReadOnly Property Items() As ComboBox.ObjectCollection
        Get
            Return Cmb_List.Items
        End Get
    End Property
    <Category("Data")> _
    <DefaultValue(CStr(Nothing))> _
    <AttributeProvider(GetType(IListSource))> _
    Public Property DataSource() As Object
        Get
            Return Cmb_List.DataSource
        End Get
        Set(ByVal value As Object)
            Cmb_List.DataSource = value
        End Set
    End Property
    <Category("Data")> _
    <Browsable(True)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    <Editor("System.Windows.Forms.Design.ListControlStringCollectionEditor, " & _
            "System.Design, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", _
            GetType(System.Drawing.Design.UITypeEditor))> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    <Localizable(True)> _
    Public Property AutoCompleteCustomSource() As AutoCompleteStringCollection
        Get
            Return Cmb_List.AutoCompleteCustomSource
        End Get
        Set(ByVal value As AutoCompleteStringCollection)
            Cmb_List.AutoCompleteCustomSource = value
        End Set
    End Property

    <Category("Data")> _
    <Browsable(True)> _
    <DefaultValue(AutoCompleteSource.None)> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property AutoCompleteSource() As AutoCompleteSource
        Get
            Return Cmb_List.AutoCompleteSource
        End Get
        Set(ByVal value As AutoCompleteSource)
            Cmb_List.AutoCompleteSource = value
        End Set
    End Property


    <Category("Data")> _
    <Browsable(True)> _
    <DefaultValue(AutoCompleteMode.None)> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property AutoCompleteMode() As AutoCompleteMode
        Get
            Return Cmb_List.AutoCompleteMode
        End Get
        Set(ByVal value As AutoCompleteMode)
            Cmb_List.AutoCompleteMode = value
        End Set
    End Property

    <Category("Data")> _
    <Bindable(True)> _
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property SelectedItem() As Object
        Get
            Return Cmb_List.SelectedItem
        End Get
        Set(ByVal value As Object)
            Cmb_List.SelectedItem = value
        End Set
    End Property
    <Category("Data")> _
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property SelectedIndex() As Integer
        Get
            Return Cmb_List.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ' Follows ComboBox rules: -1 clears the selection, and an index outside the item range
            ' throws ArgumentOutOfRangeException.
            Cmb_List.SelectedIndex = value
        End Set
    End Property
    <Category("Data")> _
    <DefaultValue("")> _
       <Editor("System.Windows.Forms.Design.DataMemberFieldEditor, " & _
               "System.Design, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", _
            GetType(System.Drawing.Design.UITypeEditor))> _
       <TypeConverter("System.Windows.Forms.Design.DataMemberFieldConverter, " & _
               "System.Design, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> _
       Public Property DisplayMember() As String
        Get
            Return Cmb_List.DisplayMember
        End Get
        Set(ByVal value As String)
            Cmb_List.DisplayMember = value
        End Set
    End Property

    <Category("Data")> _
    <DefaultValue("")> _
       <Editor("System.Windows.Forms.Design.DataMemberFieldEditor, " & _
               "System.Design, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", _
            GetType(System.Drawing.Design.UITypeEditor))> _
       Public Property ValueMember() As String
        Get
            Return Cmb_List.ValueMember
        End Get
        Set(ByVal value As String)
            Cmb_List.ValueMember = value
        End Set
    End Property
    Protected Overrides Sub OnResize(e As EventArgs)
        ' The base handler runs first, so Width and Height already hold the new size when the
        ' children are placed.
        MyBase.OnResize(e)
        AdjustComboBoxDimensions()
    End Sub
    Private Sub ComboBoxInet_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Property BackgroundColor As Color
        Get
            Return _backgroundColor
        End Get
        Set(value As Color)
            ' The old brush is disposed before it is replaced, and Invalidate repaints with the
            ' new one.
            _backgroundColor = value
            _backgroundBrush.Dispose()
            _backgroundBrush = New SolidBrush(_backgroundColor)
            Invalidate()
        End Set
    End Property
    Property BorderColor As Color
        Get
            Return _borderPenColor
        End Get
        Set(value As Color)
            _borderPenColor = value
            _borderPen.Dispose()
            ' Rebuilt with the current _borderWidth, so a width set earlier survives a colour
            ' change.
            _borderPen = New Pen(ControlPaint.Light(_borderPenColor, 0), _borderWidth)
            Invalidate()
        End Set
    End Property
    Property BorderWidth As Single
        Get
            Return _borderWidth
        End Get
        Set(value As Single)
            _borderWidth = value
            _borderPen.Dispose()
            ' Rebuilt with the current colour, so a colour set earlier survives a width change.
            _borderPen = New Pen(ControlPaint.Light(_borderPenColor, 0), _borderWidth)
            Invalidate()
        End Set
    End Property
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics

        g.SmoothingMode = SmoothingMode.AntiAlias

        ' The background is filled before the border over the same rounded rectangle, so the
        ' whole pen stroke of BorderWidth stays visible.
        drawBackground(g)

        drawBorder(g)

    End Sub
    Private Sub drawBorder(g As Graphics)

        ' Inset 10 pixels on every side, regardless of Padding or BorderSize. For 200 x 25 this
        ' draws at (10,10) with size 180 x 5 and corner radius DSTRadius.
        g.DrawRoundedRectangle(_borderPen, 10, 10, Width - 20, Height - 20, DSTRadius)

    End Sub

    Private Sub drawBackground(g As Graphics)
        ' Uses the same rectangle as drawBorder, so the fill and the outline line up exactly.
        g.FillRoundedRectangle(_backgroundBrush, 10, 10, Width - 20, Height - 20, DSTRadius)


    End Sub

    Private Sub RoundControl_Load(sender As Object, e As EventArgs)

    End Sub
End Class
