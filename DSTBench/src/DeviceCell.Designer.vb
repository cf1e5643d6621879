<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceCell
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceCell))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Lbl_Group1_Right = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Lbl_Group1_Left = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Lbl_Gorup3 = New System.Windows.Forms.Label()
        Me.Lbl_Letters = New System.Windows.Forms.Label()
        Me.Lbl_Partitions = New System.Windows.Forms.Label()
        Me.Lbl_Volumes = New System.Windows.Forms.Label()
        Me.Lbl_FormFactor = New System.Windows.Forms.Label()
        Me.Lbl_RMV = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Ti_Lbl_Scroll = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Lbl_Group2_Left = New System.Windows.Forms.Label()
        Me.PicKnob = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.KNOB = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Pic_BAR_UsedSpace = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Lbl_Group2_Right_Bottom = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Lbl_Group2_Center = New System.Windows.Forms.Label()
        Me.Lbl_Group2_Right = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicKnob, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.KNOB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.Pic_BAR_UsedSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Lbl_Group1_Right)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.Lbl_Group1_Left)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(756, 65)
        Me.Panel1.TabIndex = 17
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.iop
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(7, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(73, 65)
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'Lbl_Group1_Right
        '
        Me.Lbl_Group1_Right.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Group1_Right.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Group1_Right.ForeColor = System.Drawing.Color.White
        Me.Lbl_Group1_Right.Location = New System.Drawing.Point(164, 13)
        Me.Lbl_Group1_Right.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Group1_Right.Name = "Lbl_Group1_Right"
        Me.Lbl_Group1_Right.Size = New System.Drawing.Size(290, 50)
        Me.Lbl_Group1_Right.TabIndex = 22
        Me.Lbl_Group1_Right.Text = "Physical Device"
        '
        'CheckBox1
        '
        Me.CheckBox1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.CheckBox1.FlatAppearance.BorderSize = 3
        Me.CheckBox1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Beige
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Location = New System.Drawing.Point(699, 16)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(32, 32)
        Me.CheckBox1.TabIndex = 21
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Lbl_Group1_Left
        '
        Me.Lbl_Group1_Left.AutoSize = True
        Me.Lbl_Group1_Left.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Group1_Left.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Group1_Left.ForeColor = System.Drawing.Color.White
        Me.Lbl_Group1_Left.Location = New System.Drawing.Point(88, 18)
        Me.Lbl_Group1_Left.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Group1_Left.Name = "Lbl_Group1_Left"
        Me.Lbl_Group1_Left.Size = New System.Drawing.Size(77, 40)
        Me.Lbl_Group1_Left.TabIndex = 20
        Me.Lbl_Group1_Left.Text = "001"
        Me.Lbl_Group1_Left.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Lbl_Gorup3)
        Me.Panel3.Controls.Add(Me.Lbl_Letters)
        Me.Panel3.Controls.Add(Me.Lbl_Partitions)
        Me.Panel3.Controls.Add(Me.Lbl_Volumes)
        Me.Panel3.Controls.Add(Me.Lbl_FormFactor)
        Me.Panel3.Controls.Add(Me.Lbl_RMV)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 136)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(756, 29)
        Me.Panel3.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label7.Location = New System.Drawing.Point(732, 0)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 29)
        Me.Label7.TabIndex = 49
        '
        'Lbl_Gorup3
        '
        Me.Lbl_Gorup3.AutoSize = True
        Me.Lbl_Gorup3.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Gorup3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gorup3.ForeColor = System.Drawing.Color.Cyan
        Me.Lbl_Gorup3.Location = New System.Drawing.Point(306, 0)
        Me.Lbl_Gorup3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Gorup3.Name = "Lbl_Gorup3"
        Me.Lbl_Gorup3.Size = New System.Drawing.Size(188, 29)
        Me.Lbl_Gorup3.TabIndex = 48
        Me.Lbl_Gorup3.Text = "INTEL OPTANE"
        Me.Lbl_Gorup3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Letters
        '
        Me.Lbl_Letters.AutoSize = True
        Me.Lbl_Letters.BackColor = System.Drawing.Color.DarkCyan
        Me.Lbl_Letters.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_Letters.Location = New System.Drawing.Point(245, 0)
        Me.Lbl_Letters.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Letters.Name = "Lbl_Letters"
        Me.Lbl_Letters.Size = New System.Drawing.Size(61, 29)
        Me.Lbl_Letters.TabIndex = 47
        Me.Lbl_Letters.Text = "CD+"
        Me.Lbl_Letters.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Partitions
        '
        Me.Lbl_Partitions.AutoSize = True
        Me.Lbl_Partitions.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Partitions.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_Partitions.Location = New System.Drawing.Point(188, 0)
        Me.Lbl_Partitions.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Partitions.Name = "Lbl_Partitions"
        Me.Lbl_Partitions.Size = New System.Drawing.Size(57, 29)
        Me.Lbl_Partitions.TabIndex = 46
        Me.Lbl_Partitions.Text = "VP1"
        Me.Lbl_Partitions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Lbl_Partitions, "Volume Partitions")
        '
        'Lbl_Volumes
        '
        Me.Lbl_Volumes.AutoSize = True
        Me.Lbl_Volumes.BackColor = System.Drawing.Color.Cyan
        Me.Lbl_Volumes.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_Volumes.Location = New System.Drawing.Point(134, 0)
        Me.Lbl_Volumes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Volumes.Name = "Lbl_Volumes"
        Me.Lbl_Volumes.Size = New System.Drawing.Size(54, 29)
        Me.Lbl_Volumes.TabIndex = 45
        Me.Lbl_Volumes.Text = "LV1"
        Me.Lbl_Volumes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Lbl_Volumes, "Logical Volumes")
        '
        'Lbl_FormFactor
        '
        Me.Lbl_FormFactor.AutoSize = True
        Me.Lbl_FormFactor.BackColor = System.Drawing.Color.Cornsilk
        Me.Lbl_FormFactor.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_FormFactor.Location = New System.Drawing.Point(89, 0)
        Me.Lbl_FormFactor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_FormFactor.Name = "Lbl_FormFactor"
        Me.Lbl_FormFactor.Size = New System.Drawing.Size(45, 29)
        Me.Lbl_FormFactor.TabIndex = 44
        Me.Lbl_FormFactor.Text = "2.5"
        Me.Lbl_FormFactor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Lbl_FormFactor, "Form Factor")
        '
        'Lbl_RMV
        '
        Me.Lbl_RMV.AutoSize = True
        Me.Lbl_RMV.BackColor = System.Drawing.Color.Coral
        Me.Lbl_RMV.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_RMV.Location = New System.Drawing.Point(24, 0)
        Me.Lbl_RMV.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_RMV.Name = "Lbl_RMV"
        Me.Lbl_RMV.Size = New System.Drawing.Size(65, 29)
        Me.Lbl_RMV.TabIndex = 43
        Me.Lbl_RMV.Text = "RMV"
        Me.Lbl_RMV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Lbl_RMV, "Removable")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 29)
        Me.Label1.TabIndex = 38
        '
        'PictureBox3
        '
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(35, 71)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox4.Location = New System.Drawing.Point(721, 0)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(35, 71)
        Me.PictureBox4.TabIndex = 1
        Me.PictureBox4.TabStop = False
        '
        'Lbl_Group2_Left
        '
        Me.Lbl_Group2_Left.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Group2_Left.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Group2_Left.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Group2_Left.ForeColor = System.Drawing.Color.White
        Me.Lbl_Group2_Left.Location = New System.Drawing.Point(35, 0)
        Me.Lbl_Group2_Left.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Group2_Left.Name = "Lbl_Group2_Left"
        Me.Lbl_Group2_Left.Size = New System.Drawing.Size(686, 71)
        Me.Lbl_Group2_Left.TabIndex = 61
        Me.Lbl_Group2_Left.Text = "SN:"
        Me.Lbl_Group2_Left.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicKnob
        '
        Me.PicKnob.BackColor = System.Drawing.Color.Brown
        Me.PicKnob.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicKnob.Location = New System.Drawing.Point(461, 0)
        Me.PicKnob.Margin = New System.Windows.Forms.Padding(7)
        Me.PicKnob.Name = "PicKnob"
        Me.PicKnob.Size = New System.Drawing.Size(30, 71)
        Me.PicKnob.TabIndex = 66
        Me.PicKnob.TabStop = False
        Me.PicKnob.Visible = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.KNOB)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(361, -24)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(7)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(110, 163)
        Me.FlowLayoutPanel1.TabIndex = 67
        '
        'KNOB
        '
        Me.KNOB.BackColor = System.Drawing.Color.Transparent
        Me.KNOB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.KNOB.Location = New System.Drawing.Point(7, 7)
        Me.KNOB.Margin = New System.Windows.Forms.Padding(7)
        Me.KNOB.Name = "KNOB"
        Me.KNOB.Size = New System.Drawing.Size(94, 90)
        Me.KNOB.TabIndex = 67
        Me.KNOB.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PicKnob)
        Me.Panel2.Controls.Add(Me.Pic_BAR_UsedSpace)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel2.Controls.Add(Me.Lbl_Group2_Left)
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 65)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(756, 71)
        Me.Panel2.TabIndex = 18
        '
        'Pic_BAR_UsedSpace
        '
        Me.Pic_BAR_UsedSpace.BackColor = System.Drawing.Color.SpringGreen
        Me.Pic_BAR_UsedSpace.Location = New System.Drawing.Point(461, 0)
        Me.Pic_BAR_UsedSpace.Name = "Pic_BAR_UsedSpace"
        Me.Pic_BAR_UsedSpace.Size = New System.Drawing.Size(43, 78)
        Me.Pic_BAR_UsedSpace.TabIndex = 69
        Me.Pic_BAR_UsedSpace.TabStop = False
        Me.Pic_BAR_UsedSpace.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(501, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(220, 71)
        Me.Panel4.TabIndex = 68
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.Lbl_Group2_Right_Bottom)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.Location = New System.Drawing.Point(0, 44)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(220, 27)
        Me.Panel6.TabIndex = 1
        '
        'Lbl_Group2_Right_Bottom
        '
        Me.Lbl_Group2_Right_Bottom.AutoSize = True
        Me.Lbl_Group2_Right_Bottom.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_Group2_Right_Bottom.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Group2_Right_Bottom.Name = "Lbl_Group2_Right_Bottom"
        Me.Lbl_Group2_Right_Bottom.Size = New System.Drawing.Size(86, 29)
        Me.Lbl_Group2_Right_Bottom.TabIndex = 0
        Me.Lbl_Group2_Right_Bottom.Text = "Label2"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.Lbl_Group2_Center)
        Me.Panel5.Controls.Add(Me.Lbl_Group2_Right)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(220, 39)
        Me.Panel5.TabIndex = 0
        '
        'Lbl_Group2_Center
        '
        Me.Lbl_Group2_Center.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Group2_Center.Dock = System.Windows.Forms.DockStyle.Right
        Me.Lbl_Group2_Center.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Group2_Center.ForeColor = System.Drawing.Color.White
        Me.Lbl_Group2_Center.Location = New System.Drawing.Point(14, 0)
        Me.Lbl_Group2_Center.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Group2_Center.Name = "Lbl_Group2_Center"
        Me.Lbl_Group2_Center.Size = New System.Drawing.Size(52, 39)
        Me.Lbl_Group2_Center.TabIndex = 73
        Me.Lbl_Group2_Center.Text = " OK"
        '
        'Lbl_Group2_Right
        '
        Me.Lbl_Group2_Right.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Group2_Right.Dock = System.Windows.Forms.DockStyle.Right
        Me.Lbl_Group2_Right.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Group2_Right.ForeColor = System.Drawing.Color.White
        Me.Lbl_Group2_Right.Location = New System.Drawing.Point(66, 0)
        Me.Lbl_Group2_Right.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Group2_Right.Name = "Lbl_Group2_Right"
        Me.Lbl_Group2_Right.Size = New System.Drawing.Size(154, 39)
        Me.Lbl_Group2_Right.TabIndex = 72
        Me.Lbl_Group2_Right.Text = "Physical "
        '
        'DeviceCell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "DeviceCell"
        Me.Size = New System.Drawing.Size(756, 181)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicKnob, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.KNOB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.Pic_BAR_UsedSpace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Lbl_Group1_Right As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Lbl_Group1_Left As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Lbl_Letters As Label
    Friend WithEvents Lbl_Partitions As Label
    Friend WithEvents Lbl_Volumes As Label
    Friend WithEvents Lbl_FormFactor As Label
    Friend WithEvents Lbl_RMV As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Lbl_Gorup3 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Ti_Lbl_Scroll As Timer
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Lbl_Group2_Left As Label
    Friend WithEvents PicKnob As PictureBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents KNOB As PictureBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Lbl_Group2_Center As Label
    Friend WithEvents Lbl_Group2_Right As Label
    Friend WithEvents Lbl_Group2_Right_Bottom As Label
    Friend WithEvents Pic_BAR_UsedSpace As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
End Class
