Partial Class DSTBench
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DSTBench))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Panel10.Controls.Add(Label31)
        Panel10.Controls.Add(Pic_Medium)
        Panel10.Controls.Add(CMB_PhysicalIndex)
        Panel10.Controls.Add(LBL_DetailsOf)
        Panel10.Dock = DockStyle.Top
        Panel10.Location = New Point(0, 5)
        Panel10.Name = "Panel10"
        Panel10.Size = New Size(876, 50)
        Panel10.TabIndex = 5
        'PB_WriteCache
        Me.PB_WriteCache.BackColor = System.Drawing.Color.White
        Me.PB_WriteCache.Location = New System.Drawing.Point(613, 16)
        Me.PB_WriteCache.Name = "PB_WriteCache"
        Me.PB_WriteCache.Size = New System.Drawing.Size(132, 26)
        Me.PB_WriteCache.TabIndex = 8
        Me.PB_WriteCache.Visible = False
        'Lbl_WriteCache
        Me.Lbl_WriteCache.Location = New System.Drawing.Point(523, 18)
        Me.Lbl_WriteCache.Name = "Lbl_WriteCache"
        Me.Lbl_WriteCache.Size = New System.Drawing.Size(100, 24)
        Me.Lbl_WriteCache.TabIndex = 7
        Me.Lbl_WriteCache.Text = "?? GB"
        Me.Lbl_WriteCache.Visible = False
        'Label31
        Me.Label31.Location = New System.Drawing.Point(458, 18)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 29)
        Me.Label31.TabIndex = 6
        Me.Label31.Text = "Write cache"
        Me.Label31.Visible = False
        'Pic_Medium
        Pic_Medium.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Pic_Medium.BackgroundImage = CType(resources.GetObject("Pic_Medium.BackgroundImage"), System.Drawing.Image)
        Pic_Medium.BackgroundImageLayout = ImageLayout.Stretch
        Pic_Medium.Location = New Point(761, -2)
        Pic_Medium.Name = "Pic_Medium"
        Pic_Medium.Padding = New Padding(0, 0, 3, 0)
        Pic_Medium.Size = New Size(58, 50)
        Pic_Medium.TabIndex = 5
        Pic_Medium.TabStop = False
        'CMB_PhysicalIndex
        Me.CMB_PhysicalIndex.BackColor = System.Drawing.Color.Transparent
        Me.CMB_PhysicalIndex.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.CMB_PhysicalIndex.BorderColor = System.Drawing.Color.White
        Me.CMB_PhysicalIndex.BorderSize = 1
        Me.CMB_PhysicalIndex.BorderWidth = 1.0!
        Me.CMB_PhysicalIndex.ButtonIconImage = Nothing
        CMB_PhysicalIndex.Cursor = Cursors.Hand
        Me.CMB_PhysicalIndex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_PhysicalIndex.DSTRadius = 10
        Me.CMB_PhysicalIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CMB_PhysicalIndex.ForeColor = System.Drawing.Color.DimGray
        Me.CMB_PhysicalIndex.IconColor = System.Drawing.Color.Yellow
        Me.CMB_PhysicalIndex.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CMB_PhysicalIndex.ListTextColor = System.Drawing.Color.DimGray
        CMB_PhysicalIndex.Location = New Point(72, 12)
        CMB_PhysicalIndex.Margin = New Padding(4, 3, 4, 3)
        CMB_PhysicalIndex.MinimumSize = New Size(266, 31)
        CMB_PhysicalIndex.Name = "CMB_PhysicalIndex"
        CMB_PhysicalIndex.Padding = New Padding(1)
        CMB_PhysicalIndex.Size = New Size(380, 39)
        CMB_PhysicalIndex.TabIndex = 3
        Me.CMB_PhysicalIndex.Texts = ""
        'LBL_DetailsOf
        Me.LBL_DetailsOf.Location = New System.Drawing.Point(5, 19)
        Me.LBL_DetailsOf.Name = "LBL_DetailsOf"
        Me.LBL_DetailsOf.Size = New System.Drawing.Size(60, 29)
        Me.LBL_DetailsOf.TabIndex = 4
        Me.LBL_DetailsOf.Text = "Details of"
        'MaterialProgressBar2
        Me.MaterialProgressBar2.Depth = 0
        Me.MaterialProgressBar2.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialProgressBar2.Location = New System.Drawing.Point(0, 0)
        Me.MaterialProgressBar2.Margin = New System.Windows.Forms.Padding(7)
        Me.MaterialProgressBar2.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialProgressBar2.Name = "MaterialProgressBar2"
        Me.MaterialProgressBar2.Size = New System.Drawing.Size(876, 5)
        Me.MaterialProgressBar2.TabIndex = 2
        Me.MaterialProgressBar2.Value = 100
        'Pnl_MGrid
        Pnl_MGrid.BackColor = Color.Red
        Pnl_MGrid.Controls.Add(MGrid)
        Pnl_MGrid.Dock = DockStyle.Top
        Pnl_MGrid.Location = New Point(0, 45)
        Pnl_MGrid.Name = "Pnl_MGrid"
        Pnl_MGrid.Size = New Size(876, 100)
        Pnl_MGrid.TabIndex = 4
        'MGrid
        Me.MGrid.BackgroundImageTiled = True
        Me.MGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MGrid.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.MCol_Descriptor, Me.MCol_Units, Me.MCol_Childs, Me.MCol_Size, Me.MCol_Used, Me.MCol_Free, Me.MCol_PercentFree})
        Me.MGrid.Depth = 0
        Me.MGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.MGrid.FullRowSelect = True
        Me.MGrid.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.MGrid.Location = New System.Drawing.Point(0, 0)
        Me.MGrid.Margin = New System.Windows.Forms.Padding(7)
        Me.MGrid.MouseLocation = New System.Drawing.Point(-1, -1)
        Me.MGrid.MouseState = MaterialSkin.MouseState.OUT
        Me.MGrid.Name = "MGrid"
        Me.MGrid.OwnerDraw = True
        Me.MGrid.Size = New System.Drawing.Size(876, 100)
        Me.MGrid.TabIndex = 17
        Me.MGrid.UseCompatibleStateImageBehavior = False
        Me.MGrid.View = System.Windows.Forms.View.Details
        'MCol_Descriptor
        Me.MCol_Descriptor.Text = ""
        Me.MCol_Descriptor.Width = 133
        'MCol_Units
        Me.MCol_Units.Text = "Units"
        Me.MCol_Units.Width = 101
        'MCol_Childs
        Me.MCol_Childs.Text = "Childs"
        'MCol_Size
        Me.MCol_Size.Text = "Size"
        Me.MCol_Size.Width = 94
        'MCol_Used
        Me.MCol_Used.Text = "Used"
        Me.MCol_Used.Width = 154
        'MCol_Free
        Me.MCol_Free.Text = "Free"
        'MCol_PercentFree
        Me.MCol_PercentFree.Text = "% Free"
        Me.MCol_PercentFree.Width = 77
        'Panel19
        Me.Panel19.Controls.Add(Me.Lbl_Hiddens)
        Me.Panel19.Controls.Add(Me.MLBL_Info_1)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel19.Location = New System.Drawing.Point(0, 0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(876, 45)
        Me.Panel19.TabIndex = 0
        'Lbl_Hiddens
        Me.Lbl_Hiddens.Location = New System.Drawing.Point(0, 30)
        Me.Lbl_Hiddens.Name = "Lbl_Hiddens"
        Me.Lbl_Hiddens.Size = New System.Drawing.Size(796, 22)
        Me.Lbl_Hiddens.TabIndex = 2
        Me.Lbl_Hiddens.Text = "Hiddens"
        'MLBL_Info_1
        Me.MLBL_Info_1.Depth = 0
        Me.MLBL_Info_1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Info_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Info_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Info_1.Location = New System.Drawing.Point(0, 0)
        Me.MLBL_Info_1.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Info_1.Name = "MLBL_Info_1"
        Me.MLBL_Info_1.Size = New System.Drawing.Size(876, 30)
        Me.MLBL_Info_1.TabIndex = 1
        Me.MLBL_Info_1.Text = "Selected and Total Devices"
        'materialRaisedButton1
        Me.materialRaisedButton1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.materialRaisedButton1.AutoSize = True
        Me.materialRaisedButton1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.materialRaisedButton1.Depth = 0
        Me.materialRaisedButton1.Icon = Nothing
        Me.materialRaisedButton1.Location = New System.Drawing.Point(985, 410)
        Me.materialRaisedButton1.Margin = New System.Windows.Forms.Padding(7)
        Me.materialRaisedButton1.MouseState = MaterialSkin.MouseState.HOVER
        Me.materialRaisedButton1.Name = "materialRaisedButton1"
        Me.materialRaisedButton1.Primary = True
        Me.materialRaisedButton1.Size = New System.Drawing.Size(387, 36)
        Me.materialRaisedButton1.TabIndex = 21
        Me.materialRaisedButton1.Text = "Change color scheme"
        Me.materialRaisedButton1.UseVisualStyleBackColor = True
        'TPBench
        Me.TPBench.BackColor = System.Drawing.Color.White
        Me.TPBench.Controls.Add(Me.Chart_Bench_Realtime)
        Me.TPBench.Controls.Add(Me.Panel23)
        Me.TPBench.Controls.Add(Me.MaterialProgressBar3)
        Me.TPBench.Controls.Add(Me.Pnl_TabBench_Grid)
        Me.TPBench.Controls.Add(Me.Pnl_TabBench_Top_Labels)
        Me.TPBench.Location = New System.Drawing.Point(10, 47)
        Me.TPBench.Margin = New System.Windows.Forms.Padding(7)
        Me.TPBench.Name = "TPBench"
        Me.TPBench.Padding = New System.Windows.Forms.Padding(7)
        Me.TPBench.Size = New System.Drawing.Size(890, 407)
        Me.TPBench.TabIndex = 1
        Me.TPBench.Text = "Device Bench"
        'Chart_Bench_Realtime
        Me.Chart_Bench_Realtime.BackColor = System.Drawing.Color.Transparent
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.Name = "ChartArea1"
        Me.Chart_Bench_Realtime.ChartAreas.Add(ChartArea1)
        Me.Chart_Bench_Realtime.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.BackColor = System.Drawing.Color.Transparent
        Legend1.BorderWidth = 4
        Legend1.Name = "Legend1"
        Me.Chart_Bench_Realtime.Legends.Add(Legend1)
        Me.Chart_Bench_Realtime.Location = New System.Drawing.Point(7, 107)
        Me.Chart_Bench_Realtime.Name = "Chart_Bench_Realtime"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart_Bench_Realtime.Series.Add(Series1)
        Me.Chart_Bench_Realtime.Size = New System.Drawing.Size(876, 38)
        Me.Chart_Bench_Realtime.TabIndex = 27
        Me.Chart_Bench_Realtime.Text = "Chart4"
        'Panel23
        Me.Panel23.BackColor = System.Drawing.Color.Transparent
        Me.Panel23.Controls.Add(Me.Lbl_ChartSelector)
        Me.Panel23.Controls.Add(Me.CMB_ChartModel)
        Me.Panel23.Controls.Add(Me.Chk_Bench_Realtime)
        Me.Panel23.Controls.Add(Me.CMB_Cores)
        Me.Panel23.Controls.Add(Me.Label27)
        Me.Panel23.Controls.Add(Me.CMB_Threads)
        Me.Panel23.Controls.Add(Me.Label26)
        Me.Panel23.Controls.Add(Me.CMB_Queue)
        Me.Panel23.Controls.Add(Me.Label25)
        Me.Panel23.Controls.Add(Me.Label22)
        Me.Panel23.Controls.Add(Me.CMB_Size)
        Me.Panel23.Controls.Add(Me.Label24)
        Me.Panel23.Controls.Add(Me.CMB_Drives)
        Me.Panel23.Controls.Add(Me.Label23)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel23.Location = New System.Drawing.Point(7, 57)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(876, 50)
        Me.Panel23.TabIndex = 7
        'Lbl_ChartSelector
        Me.Lbl_ChartSelector.Location = New System.Drawing.Point(911, 15)
        Me.Lbl_ChartSelector.Name = "Lbl_ChartSelector"
        Me.Lbl_ChartSelector.Size = New System.Drawing.Size(105, 15)
        Me.Lbl_ChartSelector.TabIndex = 27
        Me.Lbl_ChartSelector.Text = "Chart selector"
        'CMB_ChartModel
        Me.CMB_ChartModel.BackColor = System.Drawing.Color.Transparent
        Me.CMB_ChartModel.BackgroundColor = System.Drawing.Color.Transparent
        Me.CMB_ChartModel.BorderColor = System.Drawing.Color.White
        Me.CMB_ChartModel.BorderSize = 1
        Me.CMB_ChartModel.BorderWidth = 1.0!
        Me.CMB_ChartModel.ButtonIconImage = Nothing
        CMB_ChartModel.Cursor = Cursors.Hand
        Me.CMB_ChartModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_ChartModel.DSTRadius = 6
        Me.CMB_ChartModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.CMB_ChartModel.ForeColor = System.Drawing.Color.DimGray
        Me.CMB_ChartModel.IconColor = System.Drawing.Color.Yellow
        Me.CMB_ChartModel.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CMB_ChartModel.ListTextColor = System.Drawing.Color.DimGray
        CMB_ChartModel.Location = New Point(793, 3)
        CMB_ChartModel.Margin = New Padding(4, 4, 4, 4)
        CMB_ChartModel.MinimumSize = New Size(243, 31)
        CMB_ChartModel.Name = "CMB_ChartModel"
        CMB_ChartModel.Padding = New Padding(1)
        CMB_ChartModel.Size = New Size(243, 39)
        CMB_ChartModel.TabIndex = 17
        Me.CMB_ChartModel.Texts = ""
        'Chk_Bench_Realtime
        Me.Chk_Bench_Realtime.AutoSize = True
        Me.Chk_Bench_Realtime.Location = New System.Drawing.Point(731, 16)
        Me.Chk_Bench_Realtime.Name = "Chk_Bench_Realtime"
        Me.Chk_Bench_Realtime.Size = New System.Drawing.Size(159, 33)
        Me.Chk_Bench_Realtime.TabIndex = 26
        Me.Chk_Bench_Realtime.Text = "Real-Time"
        Me.Chk_Bench_Realtime.UseVisualStyleBackColor = True
        'CMB_Cores
        Me.CMB_Cores.BackColor = System.Drawing.Color.Transparent
        Me.CMB_Cores.BackgroundColor = System.Drawing.Color.Transparent
        Me.CMB_Cores.BorderColor = System.Drawing.Color.White
        Me.CMB_Cores.BorderSize = 1
        Me.CMB_Cores.BorderWidth = 1.0!
        Me.CMB_Cores.ButtonIconImage = Nothing
        CMB_Cores.Cursor = Cursors.Hand
        Me.CMB_Cores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Cores.DSTRadius = 6
        Me.CMB_Cores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CMB_Cores.ForeColor = System.Drawing.Color.DimGray
        Me.CMB_Cores.IconColor = System.Drawing.Color.Yellow
        Me.CMB_Cores.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CMB_Cores.ListTextColor = System.Drawing.Color.DimGray
        CMB_Cores.Location = New Point(652, 3)
        CMB_Cores.Margin = New Padding(4, 3, 4, 3)
        CMB_Cores.MinimumSize = New Size(229, 27)
        CMB_Cores.Name = "CMB_Cores"
        CMB_Cores.Padding = New Padding(1)
        CMB_Cores.Size = New Size(229, 39)
        CMB_Cores.TabIndex = 25
        Me.CMB_Cores.Texts = ""
        'Label27
        Me.Label27.Location = New System.Drawing.Point(623, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 29)
        Me.Label27.TabIndex = 24
        Me.Label27.Text = "Cores"
        'CMB_Threads
        Me.CMB_Threads.BackColor = System.Drawing.Color.Transparent
        Me.CMB_Threads.BackgroundColor = System.Drawing.Color.Transparent
        Me.CMB_Threads.BorderColor = System.Drawing.Color.White
        Me.CMB_Threads.BorderSize = 1
        Me.CMB_Threads.BorderWidth = 1.0!
        Me.CMB_Threads.ButtonIconImage = Nothing
        CMB_Threads.Cursor = Cursors.Hand
        Me.CMB_Threads.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Threads.DSTRadius = 6
        Me.CMB_Threads.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CMB_Threads.ForeColor = System.Drawing.Color.DimGray
        Me.CMB_Threads.IconColor = System.Drawing.Color.Yellow
        Me.CMB_Threads.Items.AddRange(New Object() {"default", "1", "2", "4", "8", "16", "32", "64", "128", "255"})
        Me.CMB_Threads.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CMB_Threads.ListTextColor = System.Drawing.Color.DimGray
        CMB_Threads.Location = New Point(565, 3)
        CMB_Threads.Margin = New Padding(4, 3, 4, 3)
        CMB_Threads.MinimumSize = New Size(229, 27)
        CMB_Threads.Name = "CMB_Threads"
        CMB_Threads.Padding = New Padding(1)
        CMB_Threads.Size = New Size(229, 39)
        CMB_Threads.TabIndex = 23
        Me.CMB_Threads.Texts = ""
        'Label26
        Me.Label26.Location = New System.Drawing.Point(525, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(55, 29)
        Me.Label26.TabIndex = 22
        Me.Label26.Text = "Threads"
        'CMB_Queue
        Me.CMB_Queue.BackColor = System.Drawing.Color.Transparent
        Me.CMB_Queue.BackgroundColor = System.Drawing.Color.Transparent
        Me.CMB_Queue.BorderColor = System.Drawing.Color.White
        Me.CMB_Queue.BorderSize = 1
        Me.CMB_Queue.BorderWidth = 1.0!
        Me.CMB_Queue.ButtonIconImage = Nothing
        CMB_Queue.Cursor = Cursors.Hand
        Me.CMB_Queue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Queue.DSTRadius = 6
        Me.CMB_Queue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CMB_Queue.ForeColor = System.Drawing.Color.Black
        Me.CMB_Queue.IconColor = System.Drawing.Color.Yellow
        Me.CMB_Queue.Items.AddRange(New Object() {"default", "1", "2", "4", "8", "16", "32", "64", "128", "255"})
        Me.CMB_Queue.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CMB_Queue.ListTextColor = System.Drawing.Color.DimGray
        CMB_Queue.Location = New Point(461, 3)
        CMB_Queue.Margin = New Padding(4, 3, 4, 3)
        CMB_Queue.MinimumSize = New Size(229, 27)
        CMB_Queue.Name = "CMB_Queue"
        CMB_Queue.Padding = New Padding(1)
        CMB_Queue.Size = New Size(229, 39)
        CMB_Queue.TabIndex = 21
        Me.CMB_Queue.Texts = ""
        'Label25
        Me.Label25.Location = New System.Drawing.Point(425, 15)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 29)
        Me.Label25.TabIndex = 20
        Me.Label25.Text = "Queue"
        'Label22
        Me.Label22.Location = New System.Drawing.Point(338, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 29)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "Size"
        'CMB_Size
        Me.CMB_Size.BackColor = System.Drawing.Color.Transparent
        Me.CMB_Size.BackgroundColor = System.Drawing.Color.Transparent
        Me.CMB_Size.BorderColor = System.Drawing.Color.White
        Me.CMB_Size.BorderSize = 1
        Me.CMB_Size.BorderWidth = 1.0!
        Me.CMB_Size.ButtonIconImage = Nothing
        CMB_Size.Cursor = Cursors.Hand
        Me.CMB_Size.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Size.DSTRadius = 6
        Me.CMB_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CMB_Size.ForeColor = System.Drawing.Color.Black
        Me.CMB_Size.IconColor = System.Drawing.Color.Yellow
        Me.CMB_Size.Items.AddRange(New Object() {"default", "1 GB", "3 GB", "5 GB", "10 GB", "33 GB", "66 GB", "100 GB", "200 GB", "333 GB", "custom"})
        Me.CMB_Size.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CMB_Size.ListTextColor = System.Drawing.Color.DimGray
        CMB_Size.Location = New Point(357, 3)
        CMB_Size.Margin = New Padding(4, 3, 4, 3)
        CMB_Size.MinimumSize = New Size(229, 27)
        CMB_Size.Name = "CMB_Size"
        CMB_Size.Padding = New Padding(1)
        CMB_Size.Size = New Size(229, 39)
        CMB_Size.TabIndex = 18
        Me.CMB_Size.Texts = ""
        'Label24
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label24.Location = New System.Drawing.Point(788, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(88, 50)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "   Export"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CMB_Drives
        Me.CMB_Drives.BackColor = System.Drawing.Color.Transparent
        Me.CMB_Drives.BackgroundColor = System.Drawing.Color.Transparent
        Me.CMB_Drives.BorderColor = System.Drawing.Color.White
        Me.CMB_Drives.BorderSize = 1
        Me.CMB_Drives.BorderWidth = 1.0!
        Me.CMB_Drives.ButtonIconImage = Nothing
        CMB_Drives.Cursor = Cursors.Hand
        Me.CMB_Drives.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Drives.DSTRadius = 6
        Me.CMB_Drives.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CMB_Drives.ForeColor = System.Drawing.Color.Black
        Me.CMB_Drives.IconColor = System.Drawing.Color.Yellow
        Me.CMB_Drives.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CMB_Drives.ListTextColor = System.Drawing.Color.DimGray
        CMB_Drives.Location = New Point(72, 3)
        CMB_Drives.Margin = New Padding(4, 3, 4, 3)
        CMB_Drives.MinimumSize = New Size(229, 27)
        CMB_Drives.Name = "CMB_Drives"
        CMB_Drives.Padding = New Padding(1)
        CMB_Drives.Size = New Size(272, 39)
        CMB_Drives.TabIndex = 3
        Me.CMB_Drives.Texts = ""
        'Label23
        Me.Label23.Location = New System.Drawing.Point(5, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(81, 29)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Choose Letter"
        'MaterialProgressBar3
        Me.MaterialProgressBar3.Depth = 0
        Me.MaterialProgressBar3.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialProgressBar3.Location = New System.Drawing.Point(7, 52)
        Me.MaterialProgressBar3.Margin = New System.Windows.Forms.Padding(7)
        Me.MaterialProgressBar3.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialProgressBar3.Name = "MaterialProgressBar3"
        Me.MaterialProgressBar3.Size = New System.Drawing.Size(876, 5)
        Me.MaterialProgressBar3.TabIndex = 6
        Me.MaterialProgressBar3.Value = 100
        'Pnl_TabBench_Grid
        Me.Pnl_TabBench_Grid.AutoScroll = True
        Me.Pnl_TabBench_Grid.Controls.Add(Me.DGV_L)
        Me.Pnl_TabBench_Grid.Controls.Add(Me.MGrid_Bench_Right)
        Me.Pnl_TabBench_Grid.Controls.Add(Me.MGrid_Bench_Left)
        Me.Pnl_TabBench_Grid.Controls.Add(Me.MaterialProgressBar4)
        Me.Pnl_TabBench_Grid.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_TabBench_Grid.Location = New System.Drawing.Point(7, 145)
        Me.Pnl_TabBench_Grid.MaximumSize = New System.Drawing.Size(0, 266)
        Me.Pnl_TabBench_Grid.Name = "Pnl_TabBench_Grid"
        Me.Pnl_TabBench_Grid.Size = New System.Drawing.Size(876, 255)
        Me.Pnl_TabBench_Grid.TabIndex = 5
        'DGV_L
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DGV_L.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_L.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_L.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_L.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_L.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.COL_CommandName, Me.COL_BlockSize, Me.COL_FileSize, Me.COL_MeasuredSize, Me.COL_Loops, Me.COL_QDepth, Me.COL_MTExecutions, Me.COL_MTCores, Me.COL_Direct, Me.COL_Buffered, Me.COL_ACP, Me.COL_Latency, Me.COL_IOPS, Me.COL_Speed, Me.COL_Mode})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_L.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_L.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_L.Location = New System.Drawing.Point(0, 5)
        Me.DGV_L.Name = "DGV_L"
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_L.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_L.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV_L.Size = New System.Drawing.Size(934, 212)
        Me.DGV_L.TabIndex = 22
        'COL_CommandName
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.COL_CommandName.DefaultCellStyle = DataGridViewCellStyle5
        Me.COL_CommandName.HeaderText = "CommandName"
        Me.COL_CommandName.Name = "COL_CommandName"
        Me.COL_CommandName.ReadOnly = True
        Me.COL_CommandName.Width = 230
        'COL_BlockSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.COL_BlockSize.DefaultCellStyle = DataGridViewCellStyle6
        Me.COL_BlockSize.HeaderText = "BlockSize"
        Me.COL_BlockSize.Name = "COL_BlockSize"
        Me.COL_BlockSize.ReadOnly = True
        Me.COL_BlockSize.Width = 65
        'COL_FileSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.COL_FileSize.DefaultCellStyle = DataGridViewCellStyle7
        Me.COL_FileSize.HeaderText = "File Size"
        Me.COL_FileSize.Name = "COL_FileSize"
        Me.COL_FileSize.ReadOnly = True
        Me.COL_FileSize.Width = 80
        'COL_MeasuredSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COL_MeasuredSize.DefaultCellStyle = DataGridViewCellStyle8
        Me.COL_MeasuredSize.HeaderText = "Measured Size"
        Me.COL_MeasuredSize.Name = "COL_MeasuredSize"
        Me.COL_MeasuredSize.ReadOnly = True
        Me.COL_MeasuredSize.Width = 110
        'COL_Loops
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.COL_Loops.DefaultCellStyle = DataGridViewCellStyle9
        Me.COL_Loops.HeaderText = "Loops"
        Me.COL_Loops.Name = "COL_Loops"
        Me.COL_Loops.ReadOnly = True
        Me.COL_Loops.Width = 50
        'COL_QDepth
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.COL_QDepth.DefaultCellStyle = DataGridViewCellStyle10
        Me.COL_QDepth.HeaderText = "QDepth"
        Me.COL_QDepth.Name = "COL_QDepth"
        Me.COL_QDepth.ReadOnly = True
        Me.COL_QDepth.Width = 60
        'COL_MTExecutions
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.COL_MTExecutions.DefaultCellStyle = DataGridViewCellStyle11
        Me.COL_MTExecutions.HeaderText = "Threads"
        Me.COL_MTExecutions.Name = "COL_MTExecutions"
        Me.COL_MTExecutions.ReadOnly = True
        Me.COL_MTExecutions.Width = 60
        'COL_MTCores
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.COL_MTCores.DefaultCellStyle = DataGridViewCellStyle12
        Me.COL_MTCores.HeaderText = "Cores"
        Me.COL_MTCores.Name = "COL_MTCores"
        Me.COL_MTCores.ReadOnly = True
        Me.COL_MTCores.Width = 55
        'COL_Direct
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.COL_Direct.DefaultCellStyle = DataGridViewCellStyle13
        Me.COL_Direct.HeaderText = "Direct"
        Me.COL_Direct.Name = "COL_Direct"
        Me.COL_Direct.ReadOnly = True
        Me.COL_Direct.Width = 60
        'COL_Buffered
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.COL_Buffered.DefaultCellStyle = DataGridViewCellStyle14
        Me.COL_Buffered.HeaderText = "Buffered"
        Me.COL_Buffered.Name = "COL_Buffered"
        Me.COL_Buffered.ReadOnly = True
        Me.COL_Buffered.Width = 65
        'COL_ACP
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.COL_ACP.DefaultCellStyle = DataGridViewCellStyle15
        Me.COL_ACP.HeaderText = "ACP"
        Me.COL_ACP.LinkColor = System.Drawing.Color.MediumTurquoise
        Me.COL_ACP.Name = "COL_ACP"
        Me.COL_ACP.ReadOnly = True
        Me.COL_ACP.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.COL_ACP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.COL_ACP.Width = 95
        'COL_Latency
        Me.COL_Latency.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.COL_Latency.DefaultCellStyle = DataGridViewCellStyle16
        Me.COL_Latency.HeaderText = "Latency"
        Me.COL_Latency.Name = "COL_Latency"
        Me.COL_Latency.ReadOnly = True
        'COL_IOPS
        Me.COL_IOPS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.COL_IOPS.DefaultCellStyle = DataGridViewCellStyle17
        Me.COL_IOPS.HeaderText = "IOPS"
        Me.COL_IOPS.Name = "COL_IOPS"
        Me.COL_IOPS.ReadOnly = True
        'COL_Speed
        Me.COL_Speed.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.COL_Speed.DefaultCellStyle = DataGridViewCellStyle18
        Me.COL_Speed.HeaderText = "Bandwidth"
        Me.COL_Speed.Name = "COL_Speed"
        Me.COL_Speed.ReadOnly = True
        'COL_Mode
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.COL_Mode.DefaultCellStyle = DataGridViewCellStyle19
        Me.COL_Mode.HeaderText = "MODE"
        Me.COL_Mode.Name = "COL_Mode"
        Me.COL_Mode.ReadOnly = True
        Me.COL_Mode.Width = 70
        'MGrid_Bench_Right
        Me.MGrid_Bench_Right.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MGrid_Bench_Right.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17})
        Me.MGrid_Bench_Right.Depth = 0
        Me.MGrid_Bench_Right.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.MGrid_Bench_Right.FullRowSelect = True
        Me.MGrid_Bench_Right.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.MGrid_Bench_Right.Location = New System.Drawing.Point(632, 5)
        Me.MGrid_Bench_Right.Margin = New System.Windows.Forms.Padding(7)
        Me.MGrid_Bench_Right.MouseLocation = New System.Drawing.Point(-1, -1)
        Me.MGrid_Bench_Right.MouseState = MaterialSkin.MouseState.OUT
        Me.MGrid_Bench_Right.Name = "MGrid_Bench_Right"
        Me.MGrid_Bench_Right.OwnerDraw = True
        Me.MGrid_Bench_Right.Size = New System.Drawing.Size(302, 166)
        Me.MGrid_Bench_Right.TabIndex = 21
        Me.MGrid_Bench_Right.UseCompatibleStateImageBehavior = False
        Me.MGrid_Bench_Right.View = System.Windows.Forms.View.Details
        'ColumnHeader5
        Me.ColumnHeader5.Text = ""
        Me.ColumnHeader5.Width = 133
        'ColumnHeader12
        Me.ColumnHeader12.Text = "Units"
        Me.ColumnHeader12.Width = 101
        'ColumnHeader13
        Me.ColumnHeader13.Text = "Childs"
        'ColumnHeader14
        Me.ColumnHeader14.Text = "Size"
        Me.ColumnHeader14.Width = 94
        'ColumnHeader15
        Me.ColumnHeader15.Text = "Used"
        Me.ColumnHeader15.Width = 154
        'ColumnHeader16
        Me.ColumnHeader16.Text = "Free"
        'ColumnHeader17
        Me.ColumnHeader17.Text = "% Free"
        Me.ColumnHeader17.Width = 77
        'MGrid_Bench_Left
        Me.MGrid_Bench_Left.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MGrid_Bench_Left.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH_Preset_Procedure, Me.CH_Read_BlocSize, Me.CH_Read_MeasuredTotalFileSize, Me.CH_Read_Iterations, Me.CH_Read_Latency, Me.CH_Read_IOPS, Me.CH_Read_Throughput_Speed, Me.CH_Read_ProcedureExecutionTime})
        Me.MGrid_Bench_Left.Depth = 0
        Me.MGrid_Bench_Left.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.MGrid_Bench_Left.FullRowSelect = True
        Me.MGrid_Bench_Left.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.MGrid_Bench_Left.Location = New System.Drawing.Point(0, 5)
        Me.MGrid_Bench_Left.Margin = New System.Windows.Forms.Padding(7)
        Me.MGrid_Bench_Left.MouseLocation = New System.Drawing.Point(-1, -1)
        Me.MGrid_Bench_Left.MouseState = MaterialSkin.MouseState.OUT
        Me.MGrid_Bench_Left.Name = "MGrid_Bench_Left"
        Me.MGrid_Bench_Left.OwnerDraw = True
        Me.MGrid_Bench_Left.Size = New System.Drawing.Size(194, 166)
        Me.MGrid_Bench_Left.TabIndex = 20
        Me.MGrid_Bench_Left.UseCompatibleStateImageBehavior = False
        Me.MGrid_Bench_Left.View = System.Windows.Forms.View.Details
        'CH_Preset_Procedure
        Me.CH_Preset_Procedure.Text = "  Procedure"
        Me.CH_Preset_Procedure.Width = 133
        'CH_Read_BlocSize
        Me.CH_Read_BlocSize.Text = "Block Size"
        Me.CH_Read_BlocSize.Width = 66
        'CH_Read_MeasuredTotalFileSize
        Me.CH_Read_MeasuredTotalFileSize.Text = "File Size"
        Me.CH_Read_MeasuredTotalFileSize.Width = 66
        'CH_Read_Iterations
        Me.CH_Read_Iterations.Text = "Iterations"
        Me.CH_Read_Iterations.Width = 66
        'CH_Read_Latency
        Me.CH_Read_Latency.Text = "Latency"
        Me.CH_Read_Latency.Width = 133
        'CH_Read_IOPS
        Me.CH_Read_IOPS.Text = "IOPS"
        Me.CH_Read_IOPS.Width = 133
        'CH_Read_Throughput_Speed
        Me.CH_Read_Throughput_Speed.Text = "Speed"
        Me.CH_Read_Throughput_Speed.Width = 133
        'MaterialProgressBar4
        Me.MaterialProgressBar4.Depth = 0
        Me.MaterialProgressBar4.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialProgressBar4.Location = New System.Drawing.Point(0, 0)
        Me.MaterialProgressBar4.Margin = New System.Windows.Forms.Padding(7)
        Me.MaterialProgressBar4.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialProgressBar4.Name = "MaterialProgressBar4"
        Me.MaterialProgressBar4.Size = New System.Drawing.Size(934, 5)
        Me.MaterialProgressBar4.TabIndex = 19
        Me.MaterialProgressBar4.Value = 100
        'Pnl_TabBench_Top_Labels
        Me.Pnl_TabBench_Top_Labels.BackColor = System.Drawing.Color.Transparent
        Me.Pnl_TabBench_Top_Labels.Controls.Add(Me.LnkLbl_PresetEditor)
        Me.Pnl_TabBench_Top_Labels.Controls.Add(Me.MaterialLabel9)
        Me.Pnl_TabBench_Top_Labels.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_TabBench_Top_Labels.Location = New System.Drawing.Point(7, 7)
        Me.Pnl_TabBench_Top_Labels.Name = "Pnl_TabBench_Top_Labels"
        Me.Pnl_TabBench_Top_Labels.Size = New System.Drawing.Size(876, 45)
        Me.Pnl_TabBench_Top_Labels.TabIndex = 1
        'LnkLbl_PresetEditor
        Me.LnkLbl_PresetEditor.AutoSize = True
        Me.LnkLbl_PresetEditor.BackColor = System.Drawing.Color.Transparent
        Me.LnkLbl_PresetEditor.Location = New System.Drawing.Point(4, 23)
        Me.LnkLbl_PresetEditor.Name = "LnkLbl_PresetEditor"
        Me.LnkLbl_PresetEditor.Size = New System.Drawing.Size(236, 29)
        Me.LnkLbl_PresetEditor.TabIndex = 2
        Me.LnkLbl_PresetEditor.TabStop = True
        Me.LnkLbl_PresetEditor.Text = "Launch Preset Editor"
        'MaterialLabel9
        Me.MaterialLabel9.BackColor = System.Drawing.Color.Transparent
        Me.MaterialLabel9.Depth = 0
        Me.MaterialLabel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MaterialLabel9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaterialLabel9.Location = New System.Drawing.Point(0, 0)
        Me.MaterialLabel9.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialLabel9.Name = "MaterialLabel9"
        Me.MaterialLabel9.Size = New System.Drawing.Size(876, 30)
        Me.MaterialLabel9.TabIndex = 1
        Me.MaterialLabel9.Text = "Selected and Total Devices"
        'TPOptimize
        Me.TPOptimize.Controls.Add(Me.LinkLabel4)
        Me.TPOptimize.Controls.Add(Me.Label30)
        Me.TPOptimize.Location = New System.Drawing.Point(10, 47)
        Me.TPOptimize.Name = "TPOptimize"
        Me.TPOptimize.Size = New System.Drawing.Size(890, 407)
        Me.TPOptimize.TabIndex = 5
        Me.TPOptimize.Text = "Optimize"
        Me.TPOptimize.UseVisualStyleBackColor = True
        'LinkLabel4
        Me.LinkLabel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LinkLabel4.Location = New System.Drawing.Point(0, 308)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(890, 99)
        Me.LinkLabel4.TabIndex = 3
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Obtain a license  (FREE OR PAID) on www.diskmeter.example"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label30
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Firebrick
        Me.Label30.Location = New System.Drawing.Point(0, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(890, 407)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "SOON"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'TPUSN
        Me.TPUSN.Controls.Add(Me.SplitContainer1)
        Me.TPUSN.Controls.Add(Me.Pnl_USN_Bottom)
        Me.TPUSN.Controls.Add(Me.Pnl_USN_Top)
        Me.TPUSN.Location = New System.Drawing.Point(10, 47)
        Me.TPUSN.Name = "TPUSN"
        Me.TPUSN.Size = New System.Drawing.Size(890, 407)
        Me.TPUSN.TabIndex = 6
        Me.TPUSN.Text = "USN Journal"
        Me.TPUSN.UseVisualStyleBackColor = True
        'SplitContainer1
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 58)
        Me.SplitContainer1.Name = "SplitContainer1"
        'SplitContainer1.Panel2
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(890, 200)
        Me.SplitContainer1.SplitterDistance = 295
        Me.SplitContainer1.TabIndex = 2
        'ListView1
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.COL_USN_Name, Me.COL_USN_Type, Me.COL_USN_LastModified})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(591, 200)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        'COL_USN_Name
        Me.COL_USN_Name.Text = "Name"
        Me.COL_USN_Name.Width = 333
        'COL_USN_Type
        Me.COL_USN_Type.Text = "Type"
        Me.COL_USN_Type.Width = 177
        'COL_USN_LastModified
        Me.COL_USN_LastModified.Text = "LastModified"
        Me.COL_USN_LastModified.Width = 234
        'Pnl_USN_Bottom
        Me.Pnl_USN_Bottom.Controls.Add(Me.DGV_USN)
        Me.Pnl_USN_Bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_USN_Bottom.Location = New System.Drawing.Point(0, 258)
        Me.Pnl_USN_Bottom.Name = "Pnl_USN_Bottom"
        Me.Pnl_USN_Bottom.Size = New System.Drawing.Size(890, 149)
        Me.Pnl_USN_Bottom.TabIndex = 1
        'DGV_USN
        Me.DGV_USN.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DGV_USN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_USN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_USN.Location = New System.Drawing.Point(0, 0)
        Me.DGV_USN.Name = "DGV_USN"
        Me.DGV_USN.RowTemplate.Height = 33
        Me.DGV_USN.Size = New System.Drawing.Size(890, 149)
        Me.DGV_USN.TabIndex = 0
        'Pnl_USN_Top
        Me.Pnl_USN_Top.Controls.Add(Me.MaterialLabel11)
        Me.Pnl_USN_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_USN_Top.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_USN_Top.Name = "Pnl_USN_Top"
        Me.Pnl_USN_Top.Size = New System.Drawing.Size(890, 58)
        Me.Pnl_USN_Top.TabIndex = 0
        'MaterialLabel11
        Me.MaterialLabel11.Depth = 0
        Me.MaterialLabel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MaterialLabel11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaterialLabel11.Location = New System.Drawing.Point(0, 0)
        Me.MaterialLabel11.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialLabel11.Name = "MaterialLabel11"
        Me.MaterialLabel11.Size = New System.Drawing.Size(890, 30)
        Me.MaterialLabel11.TabIndex = 2
        Me.MaterialLabel11.Text = "Select a file to see its changes (recorded on USN Journal) Only NTFS letters"
        'TPStats
        Me.TPStats.BackColor = System.Drawing.Color.White
        Me.TPStats.Controls.Add(Me.LinkLabel3)
        Me.TPStats.Controls.Add(Me.Label29)
        Me.TPStats.Location = New System.Drawing.Point(10, 47)
        Me.TPStats.Margin = New System.Windows.Forms.Padding(7)
        Me.TPStats.Name = "TPStats"
        Me.TPStats.Padding = New System.Windows.Forms.Padding(7)
        Me.TPStats.Size = New System.Drawing.Size(890, 407)
        Me.TPStats.TabIndex = 2
        Me.TPStats.Text = "Stats"
        'LinkLabel3
        Me.LinkLabel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LinkLabel3.Location = New System.Drawing.Point(7, 301)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(876, 99)
        Me.LinkLabel3.TabIndex = 3
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Obtain a license  (FREE OR PAID) on www.diskmeter.example"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label29
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Firebrick
        Me.Label29.Location = New System.Drawing.Point(7, 7)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(876, 393)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "SOON"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'TPRanking
        Me.TPRanking.Controls.Add(Me.LinkLabel2)
        Me.TPRanking.Location = New System.Drawing.Point(10, 47)
        Me.TPRanking.Margin = New System.Windows.Forms.Padding(7)
        Me.TPRanking.Name = "TPRanking"
        Me.TPRanking.Padding = New System.Windows.Forms.Padding(7)
        Me.TPRanking.Size = New System.Drawing.Size(890, 407)
        Me.TPRanking.TabIndex = 3
        Me.TPRanking.Text = "Ranking"
        Me.TPRanking.UseVisualStyleBackColor = True
        'LinkLabel2
        Me.LinkLabel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LinkLabel2.Location = New System.Drawing.Point(7, 301)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(876, 99)
        Me.LinkLabel2.TabIndex = 1
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "visit www.diskmeter.example"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'TPLicense
        Me.TPLicense.BackColor = System.Drawing.Color.White
        Me.TPLicense.Controls.Add(Me.Pnl_License_MarginTop)
        Me.TPLicense.Controls.Add(Me.LBL_Error)
        Me.TPLicense.Controls.Add(Me.LBL_Advert)
        Me.TPLicense.Controls.Add(Me.Panel17)
        Me.TPLicense.Controls.Add(Me.Panel16)
        Me.TPLicense.Controls.Add(Me.MTXT_Email)
        Me.TPLicense.Controls.Add(Me.Panel15)
        Me.TPLicense.Controls.Add(Me.MLBL_Email)
        Me.TPLicense.Controls.Add(Me.MLBL_Email2)
        Me.TPLicense.Controls.Add(Me.MLBL_Email3)
        Me.TPLicense.Location = New System.Drawing.Point(10, 47)
        Me.TPLicense.Margin = New System.Windows.Forms.Padding(7)
        Me.TPLicense.Name = "TPLicense"
        Me.TPLicense.Padding = New System.Windows.Forms.Padding(7)
        Me.TPLicense.Size = New System.Drawing.Size(890, 407)
        Me.TPLicense.TabIndex = 4
        Me.TPLicense.Text = "License"
        'Pnl_License_MarginTop
        Me.Pnl_License_MarginTop.BackColor = System.Drawing.Color.Black
        Me.Pnl_License_MarginTop.Location = New System.Drawing.Point(-4, -1)
        Me.Pnl_License_MarginTop.Name = "Pnl_License_MarginTop"
        Me.Pnl_License_MarginTop.Size = New System.Drawing.Size(3515, 10)
        Me.Pnl_License_MarginTop.TabIndex = 34
        'LBL_Error
        Me.LBL_Error.AutoSize = True
        Me.LBL_Error.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LBL_Error.ForeColor = System.Drawing.Color.Red
        Me.LBL_Error.Location = New System.Drawing.Point(7, 226)
        Me.LBL_Error.Name = "LBL_Error"
        Me.LBL_Error.Size = New System.Drawing.Size(0, 29)
        Me.LBL_Error.TabIndex = 33
        'LBL_Advert
        Me.LBL_Advert.AutoSize = True
        Me.LBL_Advert.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LBL_Advert.ForeColor = System.Drawing.Color.Coral
        Me.LBL_Advert.Location = New System.Drawing.Point(7, 255)
        Me.LBL_Advert.Name = "LBL_Advert"
        Me.LBL_Advert.Size = New System.Drawing.Size(0, 29)
        Me.LBL_Advert.TabIndex = 32
        'Panel17
        Me.Panel17.BackColor = System.Drawing.Color.White
        Me.Panel17.Controls.Add(Me.MLBL_ComputerUniqueID)
        Me.Panel17.Controls.Add(Me.MLBL_ComputerSerial)
        Me.Panel17.Controls.Add(Me.MLBL_PPIP)
        Me.Panel17.Controls.Add(Me.MaterialLabel4)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(7, 179)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Padding = New System.Windows.Forms.Padding(0, 22, 0, 0)
        Me.Panel17.Size = New System.Drawing.Size(876, 81)
        Me.Panel17.TabIndex = 31
        'MLBL_ComputerUniqueID
        Me.MLBL_ComputerUniqueID.Anchor = Global.System.Windows.Forms.AnchorStyles.Left
        Me.MLBL_ComputerUniqueID.Depth = 0
        Me.MLBL_ComputerUniqueID.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_ComputerUniqueID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_ComputerUniqueID.Location = New System.Drawing.Point(-5, 17)
        Me.MLBL_ComputerUniqueID.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_ComputerUniqueID.Name = "MLBL_ComputerUniqueID"
        Me.MLBL_ComputerUniqueID.Size = New System.Drawing.Size(109, 29)
        Me.MLBL_ComputerUniqueID.TabIndex = 26
        Me.MLBL_ComputerUniqueID.Text = "  PC U.ID: "
        'MLBL_ComputerSerial
        Me.MLBL_ComputerSerial.Anchor = Global.System.Windows.Forms.AnchorStyles.Right
        Me.MLBL_ComputerSerial.Depth = 0
        Me.MLBL_ComputerSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
    End Sub

End Class
