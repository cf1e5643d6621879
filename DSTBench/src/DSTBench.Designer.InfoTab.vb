Partial Public Class DSTBench
    Inherits Form


#Region "Designer Code part 2"
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        '
        'MaterialLabel5
        '
        MaterialLabel5.TabIndex = 6
        MaterialLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PslcLabel
        '
        PslcLabel.BackColor = System.Drawing.Color.Transparent
        Me.PslcLabel.Depth = 0
        Me.PslcLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.PslcLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PslcLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PslcLabel.Location = New System.Drawing.Point(0, 100)
        Me.PslcLabel.MouseState = MaterialSkin.MouseState.HOVER
        Me.PslcLabel.Name = "MLBL_pSLC"
        Me.PslcLabel.Size = New System.Drawing.Size(148, 25)
        Me.PslcLabel.TabIndex = 5
        Me.PslcLabel.Text = "PSLC"
        Me.PslcLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Special8_Val
        '
        Me.MLBL_Special8_Val.Depth = 0
        Me.MLBL_Special8_Val.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Special8_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Special8_Val.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Special8_Val.Location = New System.Drawing.Point(0, 75)
        Me.MLBL_Special8_Val.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Special8_Val.Name = "MLBL_Special8_Val"
        Me.MLBL_Special8_Val.Size = New System.Drawing.Size(148, 25)
        Me.MLBL_Special8_Val.TabIndex = 4
        Me.MLBL_Special8_Val.Text = "MaterialLabel12"
        Me.MLBL_Special8_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Special7_Val
        '
        Me.MLBL_Special7_Val.Depth = 0
        Me.MLBL_Special7_Val.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Special7_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Special7_Val.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Special7_Val.Location = New System.Drawing.Point(0, 50)
        Me.MLBL_Special7_Val.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Special7_Val.Name = "MLBL_Special7_Val"
        Me.MLBL_Special7_Val.Size = New System.Drawing.Size(148, 25)
        Me.MLBL_Special7_Val.TabIndex = 3
        Me.MLBL_Special7_Val.Text = "MaterialLabel12"
        Me.MLBL_Special7_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Special6_Val
        '
        Me.MLBL_Special6_Val.Depth = 0
        Me.MLBL_Special6_Val.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Special6_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Special6_Val.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Special6_Val.Location = New System.Drawing.Point(0, 25)
        Me.MLBL_Special6_Val.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Special6_Val.Name = "MLBL_Special6_Val"
        Me.MLBL_Special6_Val.Size = New System.Drawing.Size(148, 25)
        Me.MLBL_Special6_Val.TabIndex = 2
        Me.MLBL_Special6_Val.Text = "MaterialLabel12"
        Me.MLBL_Special6_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Special5_Val
        '
        Me.MLBL_Special5_Val.Depth = 0
        Me.MLBL_Special5_Val.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Special5_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Special5_Val.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Special5_Val.Location = New System.Drawing.Point(0, 0)
        Me.MLBL_Special5_Val.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Special5_Val.Name = "MLBL_Special5_Val"
        Me.MLBL_Special5_Val.Size = New System.Drawing.Size(148, 25)
        Me.MLBL_Special5_Val.TabIndex = 1
        Me.MLBL_Special5_Val.Text = "MaterialLabel6"
        Me.MLBL_Special5_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pnl_Col3
        '
        Me.Pnl_Col3.Controls.Add(Me.MaterialLabel6)
        Me.Pnl_Col3.Controls.Add(Me.MLBL_FutureUse)
        Me.Pnl_Col3.Controls.Add(Me.MaterialLabel8)
        Me.Pnl_Col3.Controls.Add(Me.MaterialLabel2)
        Me.Pnl_Col3.Controls.Add(Me.MaterialLabel1)
        Me.Pnl_Col3.Controls.Add(Me.MaterialLabel10)
        Me.Pnl_Col3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pnl_Col3.Location = New System.Drawing.Point(250, 0)
        Me.Pnl_Col3.Name = "Pnl_Col3"
        Me.Pnl_Col3.Size = New System.Drawing.Size(153, 23)
        Me.Pnl_Col3.TabIndex = 18
        '
        'MaterialLabel6
        '
        Me.MaterialLabel6.Depth = 0
        Me.MaterialLabel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MaterialLabel6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaterialLabel6.Location = New System.Drawing.Point(0, 125)
        Me.MaterialLabel6.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialLabel6.Name = "MaterialLabel6"
        Me.MaterialLabel6.Size = New System.Drawing.Size(153, 10)
        Me.MaterialLabel6.TabIndex = 7
        Me.MaterialLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_FutureUse
        '
        Me.MLBL_FutureUse.BackColor = System.Drawing.Color.Transparent
        Me.MLBL_FutureUse.Depth = 0
        Me.MLBL_FutureUse.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_FutureUse.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_FutureUse.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_FutureUse.Location = New System.Drawing.Point(0, 100)
        Me.MLBL_FutureUse.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_FutureUse.Name = "MLBL_FutureUse"
        Me.MLBL_FutureUse.Size = New System.Drawing.Size(153, 25)
        Me.MLBL_FutureUse.TabIndex = 5
        Me.MLBL_FutureUse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MaterialLabel8
        '
        Me.MaterialLabel8.Depth = 0
        Me.MaterialLabel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MaterialLabel8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaterialLabel8.Location = New System.Drawing.Point(0, 75)
        Me.MaterialLabel8.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialLabel8.Name = "MaterialLabel8"
        Me.MaterialLabel8.Size = New System.Drawing.Size(153, 25)
        Me.MaterialLabel8.TabIndex = 4
        Me.MaterialLabel8.Text = "Host Write Commands"
        Me.MaterialLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MaterialLabel2
        '
        Me.MaterialLabel2.Depth = 0
        Me.MaterialLabel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MaterialLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaterialLabel2.Location = New System.Drawing.Point(0, 50)
        Me.MaterialLabel2.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialLabel2.Name = "MaterialLabel2"
        Me.MaterialLabel2.Size = New System.Drawing.Size(153, 25)
        Me.MaterialLabel2.TabIndex = 3
        Me.MaterialLabel2.Text = "Host Read Commands"
        Me.MaterialLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MaterialLabel1
        '
        Me.MaterialLabel1.Depth = 0
        Me.MaterialLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MaterialLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaterialLabel1.Location = New System.Drawing.Point(0, 25)
        Me.MaterialLabel1.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialLabel1.Name = "MaterialLabel1"
        Me.MaterialLabel1.Size = New System.Drawing.Size(153, 25)
        Me.MaterialLabel1.TabIndex = 2
        Me.MaterialLabel1.Text = "Data Units Written"
        Me.MaterialLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MaterialLabel10
        '
        Me.MaterialLabel10.Depth = 0
        Me.MaterialLabel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MaterialLabel10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaterialLabel10.Location = New System.Drawing.Point(0, 0)
        Me.MaterialLabel10.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialLabel10.Name = "MaterialLabel10"
        Me.MaterialLabel10.Size = New System.Drawing.Size(153, 25)
        Me.MaterialLabel10.TabIndex = 1
        Me.MaterialLabel10.Text = "Data Units Read"
        Me.MaterialLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pnl_Col2
        '
        Me.Pnl_Col2.Controls.Add(Me.MLBL_Format)
        Me.Pnl_Col2.Controls.Add(Me.MLBL_Special4_val)
        Me.Pnl_Col2.Controls.Add(Me.MLBL_Special3_Val)
        Me.Pnl_Col2.Controls.Add(Me.MLBL_Special2_Val)
        Me.Pnl_Col2.Controls.Add(Me.MLBL_Special1_Val)
        Me.Pnl_Col2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pnl_Col2.Location = New System.Drawing.Point(148, 0)
        Me.Pnl_Col2.Name = "Pnl_Col2"
        Me.Pnl_Col2.Size = New System.Drawing.Size(102, 23)
        Me.Pnl_Col2.TabIndex = 17
        '
        'MLBL_Format
        '
        Me.MLBL_Format.Depth = 0
        Me.MLBL_Format.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Format.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Format.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Format.Location = New System.Drawing.Point(0, 100)
        Me.MLBL_Format.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Format.Name = "MLBL_Format"
        Me.MLBL_Format.Size = New System.Drawing.Size(102, 25)
        Me.MLBL_Format.TabIndex = 20
        Me.MLBL_Format.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Special4_val
        '
        Me.MLBL_Special4_val.Depth = 0
        Me.MLBL_Special4_val.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Special4_val.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Special4_val.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Special4_val.Location = New System.Drawing.Point(0, 75)
        Me.MLBL_Special4_val.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Special4_val.Name = "MLBL_Special4_val"
        Me.MLBL_Special4_val.Size = New System.Drawing.Size(102, 25)
        Me.MLBL_Special4_val.TabIndex = 19
        Me.MLBL_Special4_val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Special3_Val
        '
        Me.MLBL_Special3_Val.Depth = 0
        Me.MLBL_Special3_Val.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Special3_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Special3_Val.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Special3_Val.Location = New System.Drawing.Point(0, 50)
        Me.MLBL_Special3_Val.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Special3_Val.Name = "MLBL_Special3_Val"
        Me.MLBL_Special3_Val.Size = New System.Drawing.Size(102, 25)
        Me.MLBL_Special3_Val.TabIndex = 18
        Me.MLBL_Special3_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Special2_Val
        '
        Me.MLBL_Special2_Val.Depth = 0
        Me.MLBL_Special2_Val.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Special2_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Special2_Val.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Special2_Val.Location = New System.Drawing.Point(0, 25)
        Me.MLBL_Special2_Val.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Special2_Val.Name = "MLBL_Special2_Val"
        Me.MLBL_Special2_Val.Size = New System.Drawing.Size(102, 25)
        Me.MLBL_Special2_Val.TabIndex = 17
        Me.MLBL_Special2_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Special1_Val
        '
        Me.MLBL_Special1_Val.Depth = 0
        Me.MLBL_Special1_Val.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Special1_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Special1_Val.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Special1_Val.Location = New System.Drawing.Point(0, 0)
        Me.MLBL_Special1_Val.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Special1_Val.Name = "MLBL_Special1_Val"
        Me.MLBL_Special1_Val.Size = New System.Drawing.Size(102, 25)
        Me.MLBL_Special1_Val.TabIndex = 16
        Me.MLBL_Special1_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pnl_Col1
        '
        Me.Pnl_Col1.Controls.Add(Me.MaterialLabel3)
        Me.Pnl_Col1.Controls.Add(Me.MaterialLabel7)
        Me.Pnl_Col1.Controls.Add(Me.MLBL_Special3)
        Me.Pnl_Col1.Controls.Add(Me.MLBL_Special2)
        Me.Pnl_Col1.Controls.Add(Me.MLBL_Special1)
        Me.Pnl_Col1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pnl_Col1.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Col1.Name = "Pnl_Col1"
        Me.Pnl_Col1.Size = New System.Drawing.Size(148, 23)
        Me.Pnl_Col1.TabIndex = 16
        '
        'MaterialLabel3
        '
        Me.MaterialLabel3.Depth = 0
        Me.MaterialLabel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MaterialLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaterialLabel3.Location = New System.Drawing.Point(0, 100)
        Me.MaterialLabel3.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialLabel3.Name = "MaterialLabel3"
        Me.MaterialLabel3.Size = New System.Drawing.Size(148, 25)
        Me.MaterialLabel3.TabIndex = 4
        Me.MaterialLabel3.Text = "Format"
        Me.MaterialLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MaterialLabel7
        '
        Me.MaterialLabel7.Depth = 0
        Me.MaterialLabel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MaterialLabel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaterialLabel7.Location = New System.Drawing.Point(0, 75)
        Me.MaterialLabel7.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialLabel7.Name = "MaterialLabel7"
        Me.MaterialLabel7.Size = New System.Drawing.Size(148, 25)
        Me.MaterialLabel7.TabIndex = 3
        Me.MaterialLabel7.Text = "Busy Time"
        Me.MaterialLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Special3
        '
        Me.MLBL_Special3.Depth = 0
        Me.MLBL_Special3.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Special3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Special3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Special3.Location = New System.Drawing.Point(0, 50)
        Me.MLBL_Special3.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Special3.Name = "MLBL_Special3"
        Me.MLBL_Special3.Size = New System.Drawing.Size(148, 25)
        Me.MLBL_Special3.TabIndex = 2
        Me.MLBL_Special3.Text = "Unsafe shutdowns"
        Me.MLBL_Special3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Special2
        '
        Me.MLBL_Special2.Depth = 0
        Me.MLBL_Special2.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Special2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Special2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Special2.Location = New System.Drawing.Point(0, 25)
        Me.MLBL_Special2.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Special2.Name = "MLBL_Special2"
        Me.MLBL_Special2.Size = New System.Drawing.Size(148, 25)
        Me.MLBL_Special2.TabIndex = 1
        Me.MLBL_Special2.Text = "Power Cycle"
        Me.MLBL_Special2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Special1
        '
        Me.MLBL_Special1.Depth = 0
        Me.MLBL_Special1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Special1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Special1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Special1.Location = New System.Drawing.Point(0, 0)
        Me.MLBL_Special1.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Special1.Name = "MLBL_Special1"
        Me.MLBL_Special1.Size = New System.Drawing.Size(148, 25)
        Me.MLBL_Special1.TabIndex = 0
        Me.MLBL_Special1.Text = "PowerOn Hours"
        Me.MLBL_Special1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SsdSpaceTopPanel
        '
        Me.SsdSpaceTopPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SsdSpaceTopPanel.Location = New System.Drawing.Point(0, 0)
        Me.SsdSpaceTopPanel.Name = "pNL_ssd_sPACEtOP"
        Me.SsdSpaceTopPanel.Size = New System.Drawing.Size(876, 16)
        Me.SsdSpaceTopPanel.TabIndex = 0
        '
        'Pnl_SSD_Title
        '
        Me.Pnl_SSD_Title.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Pnl_SSD_Title.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_SSD_Title.Controls.Add(Me.Label16)
        Me.Pnl_SSD_Title.Controls.Add(Me.Label3)
        Me.Pnl_SSD_Title.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_SSD_Title.Location = New System.Drawing.Point(0, 194)
        Me.Pnl_SSD_Title.Name = "Pnl_SSD_Title"
        Me.Pnl_SSD_Title.Size = New System.Drawing.Size(876, 15)
        Me.Pnl_SSD_Title.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(736, -3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 39)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Advanced"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, -6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(251, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "/ NVME /"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pnl_DetailedInfoCenter
        '
        Me.Pnl_DetailedInfoCenter.Controls.Add(Me.Pnl_DeviceImg)
        Me.Pnl_DetailedInfoCenter.Controls.Add(Me.Pnl_Details_Col6)
        Me.Pnl_DetailedInfoCenter.Controls.Add(Me.Panel21)
        Me.Pnl_DetailedInfoCenter.Controls.Add(Me.Panel25)
        Me.Pnl_DetailedInfoCenter.Controls.Add(Me.Panel22)
        Me.Pnl_DetailedInfoCenter.Controls.Add(Me.Panel20)
        Me.Pnl_DetailedInfoCenter.Controls.Add(Me.Panel14)
        Me.Pnl_DetailedInfoCenter.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_DetailedInfoCenter.Location = New System.Drawing.Point(0, 55)
        Me.Pnl_DetailedInfoCenter.Name = "Pnl_DetailedInfoCenter"
        Me.Pnl_DetailedInfoCenter.Size = New System.Drawing.Size(876, 139)
        Me.Pnl_DetailedInfoCenter.TabIndex = 7
        '
        'Pnl_DeviceImg
        '
        Me.Pnl_DeviceImg.BackColor = System.Drawing.Color.Transparent
        Me.Pnl_DeviceImg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pnl_DeviceImg.Dock = System.Windows.Forms.DockStyle.Right
        Me.Pnl_DeviceImg.Location = New System.Drawing.Point(736, 0)
        Me.Pnl_DeviceImg.Name = "Pnl_DeviceImg"
        Me.Pnl_DeviceImg.Size = New System.Drawing.Size(140, 139)
        Me.Pnl_DeviceImg.TabIndex = 21
        '
        'Pnl_Details_Col6
        '
        Me.Pnl_Details_Col6.BackColor = System.Drawing.Color.Transparent
        Me.Pnl_Details_Col6.Controls.Add(Me.Pnl_Container_Letters)
        Me.Pnl_Details_Col6.Controls.Add(Me.Pnl_Container_Partitions)
        Me.Pnl_Details_Col6.Controls.Add(Me.Pnl_Container_Volumes)
        Me.Pnl_Details_Col6.Controls.Add(Me.MLBL_Smart)
        Me.Pnl_Details_Col6.Controls.Add(Me.MLBL_Adapter)
        Me.Pnl_Details_Col6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Details_Col6.Location = New System.Drawing.Point(541, 0)
        Me.Pnl_Details_Col6.Name = "Pnl_Details_Col6"
        Me.Pnl_Details_Col6.Size = New System.Drawing.Size(335, 139)
        Me.Pnl_Details_Col6.TabIndex = 19
        '
        'Pnl_Container_Letters
        '
        Me.Pnl_Container_Letters.Controls.Add(Me.CMB_Letters)
        Me.Pnl_Container_Letters.Controls.Add(Me.MLBL_Letters)
        Me.Pnl_Container_Letters.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_Container_Letters.Location = New System.Drawing.Point(0, 110)
        Me.Pnl_Container_Letters.Name = "Pnl_Container_Letters"
        Me.Pnl_Container_Letters.Size = New System.Drawing.Size(335, 33)
        Me.Pnl_Container_Letters.TabIndex = 23
        '
        'CMB_Letters
        '
        Me.CMB_Letters.BackColor = System.Drawing.Color.Transparent
        Me.CMB_Letters.BackgroundColor = System.Drawing.Color.Transparent
        Me.CMB_Letters.BorderColor = System.Drawing.Color.White
        Me.CMB_Letters.BorderSize = CType(1, Short)
        Me.CMB_Letters.BorderWidth = 1.0!
        Me.CMB_Letters.ButtonIconImage = Nothing
        Me.CMB_Letters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CMB_Letters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Letters.DSTRadius = 10
        Me.CMB_Letters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.CMB_Letters.ForeColor = System.Drawing.Color.DimGray
        Me.CMB_Letters.IconColor = System.Drawing.Color.Yellow
        Me.CMB_Letters.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CMB_Letters.ListTextColor = System.Drawing.Color.DimGray
        Me.CMB_Letters.Location = New System.Drawing.Point(179, 0)
        Me.CMB_Letters.MinimumSize = New System.Drawing.Size(233, 29)
        Me.CMB_Letters.Name = "CMB_Letters"
        Me.CMB_Letters.Padding = New System.Windows.Forms.Padding(1)
        Me.CMB_Letters.Size = New System.Drawing.Size(233, 33)
        Me.CMB_Letters.TabIndex = 27
        Me.CMB_Letters.Texts = ""
        '
        'MLBL_Letters
        '
        Me.MLBL_Letters.Depth = 0
        Me.MLBL_Letters.Dock = System.Windows.Forms.DockStyle.Left
        Me.MLBL_Letters.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.MLBL_Letters.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Letters.Location = New System.Drawing.Point(0, 0)
        Me.MLBL_Letters.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Letters.Name = "MLBL_Letters"
        Me.MLBL_Letters.Size = New System.Drawing.Size(179, 33)
        Me.MLBL_Letters.TabIndex = 25
        Me.MLBL_Letters.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pnl_Container_Partitions
        '
        Me.Pnl_Container_Partitions.Controls.Add(Me.CMB_Partitions)
        Me.Pnl_Container_Partitions.Controls.Add(Me.MLBL_Partitions)
        Me.Pnl_Container_Partitions.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_Container_Partitions.Location = New System.Drawing.Point(0, 77)
        Me.Pnl_Container_Partitions.Name = "Pnl_Container_Partitions"
        Me.Pnl_Container_Partitions.Size = New System.Drawing.Size(335, 33)
        Me.Pnl_Container_Partitions.TabIndex = 22
        '
        'CMB_Partitions
        '
        Me.CMB_Partitions.BackColor = System.Drawing.Color.Transparent
        Me.CMB_Partitions.BackgroundColor = System.Drawing.Color.Transparent
        Me.CMB_Partitions.BorderColor = System.Drawing.Color.White
        Me.CMB_Partitions.BorderSize = CType(1, Short)
        Me.CMB_Partitions.BorderWidth = 1.0!
        Me.CMB_Partitions.ButtonIconImage = Nothing
        Me.CMB_Partitions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CMB_Partitions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Partitions.DSTRadius = 10
        Me.CMB_Partitions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.CMB_Partitions.ForeColor = System.Drawing.Color.DimGray
        Me.CMB_Partitions.IconColor = System.Drawing.Color.Yellow
        Me.CMB_Partitions.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CMB_Partitions.ListTextColor = System.Drawing.Color.DimGray
        Me.CMB_Partitions.Location = New System.Drawing.Point(179, 0)
        Me.CMB_Partitions.MinimumSize = New System.Drawing.Size(233, 29)
        Me.CMB_Partitions.Name = "CMB_Partitions"
        Me.CMB_Partitions.Padding = New System.Windows.Forms.Padding(1)
        Me.CMB_Partitions.Size = New System.Drawing.Size(233, 33)
        Me.CMB_Partitions.TabIndex = 27
        Me.CMB_Partitions.Texts = ""
        '
        'MLBL_Partitions
        '
        Me.MLBL_Partitions.Depth = 0
        Me.MLBL_Partitions.Dock = System.Windows.Forms.DockStyle.Left
        Me.MLBL_Partitions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.MLBL_Partitions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Partitions.Location = New System.Drawing.Point(0, 0)
        Me.MLBL_Partitions.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Partitions.Name = "MLBL_Partitions"
        Me.MLBL_Partitions.Size = New System.Drawing.Size(179, 33)
        Me.MLBL_Partitions.TabIndex = 25
        Me.MLBL_Partitions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pnl_Container_Volumes
        '
        Me.Pnl_Container_Volumes.Controls.Add(Me.CMB_Volumes)
        Me.Pnl_Container_Volumes.Controls.Add(Me.MLBL_Volumes)
        Me.Pnl_Container_Volumes.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_Container_Volumes.Location = New System.Drawing.Point(0, 44)
        Me.Pnl_Container_Volumes.Name = "Pnl_Container_Volumes"
        Me.Pnl_Container_Volumes.Size = New System.Drawing.Size(335, 33)
        Me.Pnl_Container_Volumes.TabIndex = 21
        '
        'CMB_Volumes
        '
        Me.CMB_Volumes.BackColor = System.Drawing.Color.Transparent
        Me.CMB_Volumes.BackgroundColor = System.Drawing.Color.Transparent
        Me.CMB_Volumes.BorderColor = System.Drawing.Color.White
        Me.CMB_Volumes.BorderSize = CType(1, Short)
        Me.CMB_Volumes.BorderWidth = 1.0!
        Me.CMB_Volumes.ButtonIconImage = Nothing
        Me.CMB_Volumes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CMB_Volumes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Volumes.DSTRadius = 10
        Me.CMB_Volumes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.CMB_Volumes.ForeColor = System.Drawing.Color.DimGray
        Me.CMB_Volumes.IconColor = System.Drawing.Color.Yellow
        Me.CMB_Volumes.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CMB_Volumes.ListTextColor = System.Drawing.Color.DimGray
        Me.CMB_Volumes.Location = New System.Drawing.Point(179, 0)
        Me.CMB_Volumes.MinimumSize = New System.Drawing.Size(233, 29)
        Me.CMB_Volumes.Name = "CMB_Volumes"
        Me.CMB_Volumes.Padding = New System.Windows.Forms.Padding(1)
        Me.CMB_Volumes.Size = New System.Drawing.Size(233, 33)
        Me.CMB_Volumes.TabIndex = 27
        Me.CMB_Volumes.Texts = ""
        '
        'MLBL_Volumes
        '
        Me.MLBL_Volumes.Depth = 0
        Me.MLBL_Volumes.Dock = System.Windows.Forms.DockStyle.Left
        Me.MLBL_Volumes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.MLBL_Volumes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Volumes.Location = New System.Drawing.Point(0, 0)
        Me.MLBL_Volumes.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Volumes.Name = "MLBL_Volumes"
        Me.MLBL_Volumes.Size = New System.Drawing.Size(179, 33)
        Me.MLBL_Volumes.TabIndex = 25
        Me.MLBL_Volumes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MLBL_Smart
        '
        Me.MLBL_Smart.Depth = 0
        Me.MLBL_Smart.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Smart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_Smart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Smart.Location = New System.Drawing.Point(0, 22)
        Me.MLBL_Smart.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Smart.Name = "MLBL_Smart"
        Me.MLBL_Smart.Size = New System.Drawing.Size(335, 22)
        Me.MLBL_Smart.TabIndex = 20
        '
        'MLBL_Adapter
        '
        Me.MLBL_Adapter.Depth = 0
        Me.MLBL_Adapter.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Adapter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.MLBL_Adapter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Adapter.Location = New System.Drawing.Point(0, 0)
        Me.MLBL_Adapter.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Adapter.Name = "MLBL_Adapter"
        Me.MLBL_Adapter.Size = New System.Drawing.Size(335, 22)
        Me.MLBL_Adapter.TabIndex = 19
        Me.MLBL_Adapter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.Label17)
        Me.Panel21.Controls.Add(Me.Label18)
        Me.Panel21.Controls.Add(Me.Label19)
        Me.Panel21.Controls.Add(Me.Label20)
        Me.Panel21.Controls.Add(Me.Label21)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel21.Location = New System.Drawing.Point(491, 0)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(50, 139)
        Me.Panel21.TabIndex = 18
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Location = New System.Drawing.Point(0, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 22)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Letters"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label18.Location = New System.Drawing.Point(0, 66)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 22)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Partitions"
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label19.Location = New System.Drawing.Point(0, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 22)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Volumes"
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label20.Location = New System.Drawing.Point(0, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 22)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "SMART"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 22)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Adapter"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.MLBL_Temp)
        Me.Panel25.Controls.Add(Me.MLBL_Health)
        Me.Panel25.Controls.Add(Me.MLBL_Medium)
        Me.Panel25.Controls.Add(Me.MLBL_Bus)
        Me.Panel25.Controls.Add(Me.MLBL_FormFactor)
        Me.Panel25.Controls.Add(Me.MLBL_DeviceType)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel25.Location = New System.Drawing.Point(325, 0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(166, 139)
        Me.Panel25.TabIndex = 17
        '
        'MLBL_Temp
        '
        Me.MLBL_Temp.Depth = 0
        Me.MLBL_Temp.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_Temp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Temp.Location = New System.Drawing.Point(0, 110)
        Me.MLBL_Temp.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Temp.Name = "MLBL_Temp"
        Me.MLBL_Temp.Size = New System.Drawing.Size(166, 22)
        Me.MLBL_Temp.TabIndex = 24
        '
        'MLBL_Health
        '
        Me.MLBL_Health.Depth = 0
        Me.MLBL_Health.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Health.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_Health.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Health.Location = New System.Drawing.Point(0, 88)
        Me.MLBL_Health.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Health.Name = "MLBL_Health"
        Me.MLBL_Health.Size = New System.Drawing.Size(166, 22)
        Me.MLBL_Health.TabIndex = 23
        '
        'MLBL_Medium
        '
        Me.MLBL_Medium.Depth = 0
        Me.MLBL_Medium.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Medium.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_Medium.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Medium.Location = New System.Drawing.Point(0, 66)
        Me.MLBL_Medium.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Medium.Name = "MLBL_Medium"
        Me.MLBL_Medium.Size = New System.Drawing.Size(166, 22)
        Me.MLBL_Medium.TabIndex = 22
        '
        'MLBL_Bus
        '
        Me.MLBL_Bus.Depth = 0
        Me.MLBL_Bus.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Bus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_Bus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Bus.Location = New System.Drawing.Point(0, 44)
        Me.MLBL_Bus.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Bus.Name = "MLBL_Bus"
        Me.MLBL_Bus.Size = New System.Drawing.Size(166, 22)
        Me.MLBL_Bus.TabIndex = 21
        '
        'MLBL_FormFactor
        '
        Me.MLBL_FormFactor.Depth = 0
        Me.MLBL_FormFactor.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_FormFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_FormFactor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_FormFactor.Location = New System.Drawing.Point(0, 22)
        Me.MLBL_FormFactor.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_FormFactor.Name = "MLBL_FormFactor"
        Me.MLBL_FormFactor.Size = New System.Drawing.Size(166, 22)
        Me.MLBL_FormFactor.TabIndex = 20
        '
        'MLBL_DeviceType
        '
        Me.MLBL_DeviceType.Depth = 0
        Me.MLBL_DeviceType.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_DeviceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_DeviceType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_DeviceType.Location = New System.Drawing.Point(0, 0)
        Me.MLBL_DeviceType.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_DeviceType.Name = "MLBL_DeviceType"
        Me.MLBL_DeviceType.Size = New System.Drawing.Size(166, 22)
        Me.MLBL_DeviceType.TabIndex = 19
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.Label10)
        Me.Panel22.Controls.Add(Me.Label11)
        Me.Panel22.Controls.Add(Me.Label12)
        Me.Panel22.Controls.Add(Me.Label13)
        Me.Panel22.Controls.Add(Me.Label14)
        Me.Panel22.Controls.Add(Me.Label15)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel22.Location = New System.Drawing.Point(250, 0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(75, 139)
        Me.Panel22.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Location = New System.Drawing.Point(0, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 22)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Temp"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.Location = New System.Drawing.Point(0, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 22)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Health"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.Location = New System.Drawing.Point(0, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 22)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Medium"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.Location = New System.Drawing.Point(0, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 22)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Bus"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.Location = New System.Drawing.Point(0, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 22)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Form Factor"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 22)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Device Type"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.MLBL_CommandQueuing)
        Me.Panel20.Controls.Add(Me.MLBL_Removable)
        Me.Panel20.Controls.Add(Me.MLBL_SerialNumber)
        Me.Panel20.Controls.Add(Me.MLBL_Revision)
        Me.Panel20.Controls.Add(Me.MLBL_Product)
        Me.Panel20.Controls.Add(Me.MLBL_Vendor)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel20.Location = New System.Drawing.Point(90, 0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(160, 139)
        Me.Panel20.TabIndex = 12
        '
        'MLBL_CommandQueuing
        '
        Me.MLBL_CommandQueuing.Depth = 0
        Me.MLBL_CommandQueuing.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_CommandQueuing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_CommandQueuing.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_CommandQueuing.Location = New System.Drawing.Point(0, 110)
        Me.MLBL_CommandQueuing.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_CommandQueuing.Name = "MLBL_CommandQueuing"
        Me.MLBL_CommandQueuing.Size = New System.Drawing.Size(160, 22)
        Me.MLBL_CommandQueuing.TabIndex = 21
        '
        'MLBL_Removable
        '
        Me.MLBL_Removable.Depth = 0
        Me.MLBL_Removable.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Removable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_Removable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Removable.Location = New System.Drawing.Point(0, 88)
        Me.MLBL_Removable.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Removable.Name = "MLBL_Removable"
        Me.MLBL_Removable.Size = New System.Drawing.Size(160, 22)
        Me.MLBL_Removable.TabIndex = 20
        '
        'MLBL_SerialNumber
        '
        Me.MLBL_SerialNumber.Depth = 0
        Me.MLBL_SerialNumber.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_SerialNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_SerialNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_SerialNumber.Location = New System.Drawing.Point(0, 66)
        Me.MLBL_SerialNumber.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_SerialNumber.Name = "MLBL_SerialNumber"
        Me.MLBL_SerialNumber.Size = New System.Drawing.Size(160, 22)
        Me.MLBL_SerialNumber.TabIndex = 19
        '
        'MLBL_Revision
        '
        Me.MLBL_Revision.Depth = 0
        Me.MLBL_Revision.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Revision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_Revision.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Revision.Location = New System.Drawing.Point(0, 44)
        Me.MLBL_Revision.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Revision.Name = "MLBL_Revision"
        Me.MLBL_Revision.Size = New System.Drawing.Size(160, 22)
        Me.MLBL_Revision.TabIndex = 18
        '
        'MLBL_Product
        '
        Me.MLBL_Product.Depth = 0
        Me.MLBL_Product.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Product.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_Product.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Product.Location = New System.Drawing.Point(0, 22)
        Me.MLBL_Product.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Product.Name = "MLBL_Product"
        Me.MLBL_Product.Size = New System.Drawing.Size(160, 22)
        Me.MLBL_Product.TabIndex = 17
        '
        'MLBL_Vendor
        '
        Me.MLBL_Vendor.Depth = 0
        Me.MLBL_Vendor.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Vendor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_Vendor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Vendor.Location = New System.Drawing.Point(0, 0)
        Me.MLBL_Vendor.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Vendor.Name = "MLBL_Vendor"
        Me.MLBL_Vendor.Size = New System.Drawing.Size(160, 22)
        Me.MLBL_Vendor.TabIndex = 16
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Label9)
        Me.Panel14.Controls.Add(Me.Label8)
        Me.Panel14.Controls.Add(Me.Label7)
        Me.Panel14.Controls.Add(Me.Label6)
        Me.Panel14.Controls.Add(Me.Label5)
        Me.Panel14.Controls.Add(Me.Label4)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(90, 139)
        Me.Panel14.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Location = New System.Drawing.Point(0, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 22)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "CMD Queueing"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Location = New System.Drawing.Point(0, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 22)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Removable"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Location = New System.Drawing.Point(0, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 22)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Serial"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Location = New System.Drawing.Point(0, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 22)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Revision"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Location = New System.Drawing.Point(0, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 22)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Product"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 22)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Vendor"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.PB_WriteCache)
        Me.Panel10.Controls.Add(Me.Lbl_WriteCache)

    End Sub

#End Region

End Class
