Partial Public Class DSTBench
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(DSTBench))
        Dim ChartArea4 As New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea5 As New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series5 As New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series6 As New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.MLBL_ComputerSerial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_ComputerSerial.Location = New System.Drawing.Point(550, 5)
        Me.MLBL_ComputerSerial.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_ComputerSerial.Name = "MLBL_ComputerSerial"
        Me.MLBL_ComputerSerial.Size = New System.Drawing.Size(285, 41)
        Me.MLBL_ComputerSerial.TabIndex = 27
        Me.MLBL_ComputerSerial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MLBL_PPIP
        '
        Me.MLBL_PPIP.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MLBL_PPIP.Depth = 0
        Me.MLBL_PPIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_PPIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_PPIP.Location = New System.Drawing.Point(575, 32)
        Me.MLBL_PPIP.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_PPIP.Name = "MLBL_PPIP"
        Me.MLBL_PPIP.Size = New System.Drawing.Size(260, 41)
        Me.MLBL_PPIP.TabIndex = 29
        Me.MLBL_PPIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MaterialLabel4
        '
        Me.MaterialLabel4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.MaterialLabel4.Depth = 0
        Me.MaterialLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MaterialLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaterialLabel4.Location = New System.Drawing.Point(-5, 44)
        Me.MaterialLabel4.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialLabel4.Name = "MaterialLabel4"
        Me.MaterialLabel4.Size = New System.Drawing.Size(211, 29)
        Me.MaterialLabel4.TabIndex = 28
        Me.MaterialLabel4.Text = "  Pub / Priv IP:"
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.White
        Me.Panel16.Controls.Add(Me.MTXT_Pass)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel16.Location = New System.Drawing.Point(7, 135)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Padding = New System.Windows.Forms.Padding(0, 22, 0, 0)
        Me.Panel16.Size = New System.Drawing.Size(876, 44)
        Me.Panel16.TabIndex = 30
        '
        'MTXT_Pass
        '
        Me.MTXT_Pass.BackColor = System.Drawing.Color.Black
        Me.MTXT_Pass.Depth = 0
        Me.MTXT_Pass.Dock = System.Windows.Forms.DockStyle.Top
        Me.MTXT_Pass.Hint = " Enter password"
        Me.MTXT_Pass.Location = New System.Drawing.Point(0, 22)
        Me.MTXT_Pass.Margin = New System.Windows.Forms.Padding(7)
        Me.MTXT_Pass.MaxLength = 64
        Me.MTXT_Pass.MouseState = MaterialSkin.MouseState.HOVER
        Me.MTXT_Pass.Name = "MTXT_Pass"
        Me.MTXT_Pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.MTXT_Pass.SelectedText = ""
        Me.MTXT_Pass.SelectionLength = 0
        Me.MTXT_Pass.SelectionStart = 0
        Me.MTXT_Pass.Size = New System.Drawing.Size(876, 45)
        Me.MTXT_Pass.TabIndex = 26
        Me.MTXT_Pass.TabStop = False
        Me.MTXT_Pass.UseSystemPasswordChar = True
        '
        'MTXT_Email
        '
        Me.MTXT_Email.Depth = 0
        Me.MTXT_Email.Dock = System.Windows.Forms.DockStyle.Top
        Me.MTXT_Email.Hint = " Type your email or leave as is to use " & Global.Microsoft.VisualBasic.ChrW(34) & "AS GUEST" & Global.Microsoft.VisualBasic.ChrW(34)
        Me.MTXT_Email.Location = New System.Drawing.Point(7, 90)
        Me.MTXT_Email.Margin = New System.Windows.Forms.Padding(7)
        Me.MTXT_Email.MaxLength = 64
        Me.MTXT_Email.MouseState = MaterialSkin.MouseState.HOVER
        Me.MTXT_Email.Name = "MTXT_Email"
        Me.MTXT_Email.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.MTXT_Email.SelectedText = ""
        Me.MTXT_Email.SelectionLength = 0
        Me.MTXT_Email.SelectionStart = 0
        Me.MTXT_Email.Size = New System.Drawing.Size(876, 45)
        Me.MTXT_Email.TabIndex = 24
        Me.MTXT_Email.TabStop = False
        Me.MTXT_Email.UseSystemPasswordChar = False
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.White
        Me.Panel15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel15.Controls.Add(Me.Lbl_AutoLogin)
        Me.Panel15.Controls.Add(Me.MCHK_AlredyRegistrered)
        Me.Panel15.Controls.Add(Me.MBTN_GetLicense_Step1)
        Me.Panel15.Controls.Add(Me.materialProgressBar1)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel15.Location = New System.Drawing.Point(7, 284)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(876, 116)
        Me.Panel15.TabIndex = 23
        '
        'Lbl_AutoLogin
        '
        Me.Lbl_AutoLogin.AutoSize = True
        Me.Lbl_AutoLogin.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_AutoLogin.Location = New System.Drawing.Point(114, 27)
        Me.Lbl_AutoLogin.Name = "Lbl_AutoLogin"
        Me.Lbl_AutoLogin.Size = New System.Drawing.Size(377, 29)
        Me.Lbl_AutoLogin.TabIndex = 26
        Me.Lbl_AutoLogin.Text = "( AutoLogin enabled, please wait )"
        Me.Lbl_AutoLogin.Visible = False
        '
        'MCHK_AlredyRegistrered
        '
        Me.MCHK_AlredyRegistrered.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MCHK_AlredyRegistrered.AutoSize = True
        Me.MCHK_AlredyRegistrered.BackColor = System.Drawing.Color.White
        Me.MCHK_AlredyRegistrered.Cursor = System.Windows.Forms.Cursors.Default
        Me.MCHK_AlredyRegistrered.Depth = 0
        Me.MCHK_AlredyRegistrered.Font = New System.Drawing.Font("Roboto", 10.0!)
        Me.MCHK_AlredyRegistrered.Location = New System.Drawing.Point(517, 29)
        Me.MCHK_AlredyRegistrered.Margin = New System.Windows.Forms.Padding(0)
        Me.MCHK_AlredyRegistrered.MouseLocation = New System.Drawing.Point(-1, -1)
        Me.MCHK_AlredyRegistrered.MouseState = MaterialSkin.MouseState.HOVER
        Me.MCHK_AlredyRegistrered.Name = "MCHK_AlredyRegistrered"
        Me.MCHK_AlredyRegistrered.Ripple = True
        Me.MCHK_AlredyRegistrered.Size = New System.Drawing.Size(308, 30)
        Me.MCHK_AlredyRegistrered.TabIndex = 25
        Me.MCHK_AlredyRegistrered.Text = "Already Registrered"
        Me.MCHK_AlredyRegistrered.UseVisualStyleBackColor = False
        '
        'MBTN_GetLicense_Step1
        '
        Me.MBTN_GetLicense_Step1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MBTN_GetLicense_Step1.AutoSize = True
        Me.MBTN_GetLicense_Step1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MBTN_GetLicense_Step1.Depth = 0
        Me.MBTN_GetLicense_Step1.Icon = Nothing
        Me.MBTN_GetLicense_Step1.Location = New System.Drawing.Point(0, 23)
        Me.MBTN_GetLicense_Step1.Margin = New System.Windows.Forms.Padding(7)
        Me.MBTN_GetLicense_Step1.MouseState = MaterialSkin.MouseState.HOVER
        Me.MBTN_GetLicense_Step1.Name = "MBTN_GetLicense_Step1"
        Me.MBTN_GetLicense_Step1.Primary = True
        Me.MBTN_GetLicense_Step1.Size = New System.Drawing.Size(104, 36)
        Me.MBTN_GetLicense_Step1.TabIndex = 24
        Me.MBTN_GetLicense_Step1.Text = "Next"
        Me.MBTN_GetLicense_Step1.UseVisualStyleBackColor = True
        '
        'materialProgressBar1
        '
        Me.materialProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.materialProgressBar1.Depth = 0
        Me.materialProgressBar1.Location = New System.Drawing.Point(-7, 7)
        Me.materialProgressBar1.Margin = New System.Windows.Forms.Padding(7)
        Me.materialProgressBar1.MouseState = MaterialSkin.MouseState.HOVER
        Me.materialProgressBar1.Name = "materialProgressBar1"
        Me.materialProgressBar1.Size = New System.Drawing.Size(863, 5)
        Me.materialProgressBar1.TabIndex = 0
        Me.materialProgressBar1.Value = 25
        '
        'MLBL_Email
        '
        Me.MLBL_Email.BackColor = System.Drawing.Color.White
        Me.MLBL_Email.Depth = 0
        Me.MLBL_Email.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_Email.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Email.Location = New System.Drawing.Point(7, 79)
        Me.MLBL_Email.Margin = New System.Windows.Forms.Padding(3, 0, 7, 0)
        Me.MLBL_Email.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Email.Name = "MLBL_Email"
        Me.MLBL_Email.Padding = New System.Windows.Forms.Padding(0, 11, 0, 0)
        Me.MLBL_Email.Size = New System.Drawing.Size(876, 11)
        Me.MLBL_Email.TabIndex = 3
        '
        'MLBL_Email2
        '
        Me.MLBL_Email2.BackColor = System.Drawing.Color.PapayaWhip
        Me.MLBL_Email2.Depth = 0
        Me.MLBL_Email2.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Email2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MLBL_Email2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Email2.Location = New System.Drawing.Point(7, 43)
        Me.MLBL_Email2.Margin = New System.Windows.Forms.Padding(3, 0, 7, 0)
        Me.MLBL_Email2.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Email2.Name = "MLBL_Email2"
        Me.MLBL_Email2.Padding = New System.Windows.Forms.Padding(0, 11, 0, 0)
        Me.MLBL_Email2.Size = New System.Drawing.Size(876, 36)
        Me.MLBL_Email2.TabIndex = 3
        Me.MLBL_Email2.Text = "   You can use this software with no account (as guest), just click on NEXT"
        '
        'MLBL_Email3
        '
        Me.MLBL_Email3.BackColor = System.Drawing.Color.Transparent
        Me.MLBL_Email3.Depth = 0
        Me.MLBL_Email3.Dock = System.Windows.Forms.DockStyle.Top
        Me.MLBL_Email3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MLBL_Email3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MLBL_Email3.Location = New System.Drawing.Point(7, 7)
        Me.MLBL_Email3.Margin = New System.Windows.Forms.Padding(3, 0, 7, 0)
        Me.MLBL_Email3.MouseState = MaterialSkin.MouseState.HOVER
        Me.MLBL_Email3.Name = "MLBL_Email3"
        Me.MLBL_Email3.Padding = New System.Windows.Forms.Padding(0, 11, 0, 0)
        Me.MLBL_Email3.Size = New System.Drawing.Size(876, 36)
        Me.MLBL_Email3.TabIndex = 3
        Me.MLBL_Email3.Text = "In order to use this software with an account, you must SignUp to get a valid lic" & _
    "ense. "
        '
        'Panel_CC_Margin_Left
        '
        Me.Panel_CC_Margin_Left.BackColor = System.Drawing.Color.White
        Me.Panel_CC_Margin_Left.Controls.Add(Me.Panel_CC_Margin_Left_Bottom)
        Me.Panel_CC_Margin_Left.Controls.Add(Me.Panel_CC_Margin_Left_Bottom_Space)
        Me.Panel_CC_Margin_Left.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_CC_Margin_Left.Location = New System.Drawing.Point(0, 0)
        Me.Panel_CC_Margin_Left.Name = "Panel_CC_Margin_Left"
        Me.Panel_CC_Margin_Left.Size = New System.Drawing.Size(25, 464)
        Me.Panel_CC_Margin_Left.TabIndex = 0
        '
        'Panel_CC_Margin_Left_Bottom
        '
        Me.Panel_CC_Margin_Left_Bottom.BackColor = System.Drawing.Color.Transparent
        Me.Panel_CC_Margin_Left_Bottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_CC_Margin_Left_Bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_CC_Margin_Left_Bottom.Location = New System.Drawing.Point(0, 395)
        Me.Panel_CC_Margin_Left_Bottom.Name = "Panel_CC_Margin_Left_Bottom"
        Me.Panel_CC_Margin_Left_Bottom.Size = New System.Drawing.Size(25, 25)
        Me.Panel_CC_Margin_Left_Bottom.TabIndex = 2
        '
        'Panel_CC_Margin_Left_Bottom_Space
        '
        Me.Panel_CC_Margin_Left_Bottom_Space.BackColor = System.Drawing.Color.SeaGreen
        Me.Panel_CC_Margin_Left_Bottom_Space.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_CC_Margin_Left_Bottom_Space.Location = New System.Drawing.Point(0, 420)
        Me.Panel_CC_Margin_Left_Bottom_Space.Name = "Panel_CC_Margin_Left_Bottom_Space"
        Me.Panel_CC_Margin_Left_Bottom_Space.Size = New System.Drawing.Size(25, 44)
        Me.Panel_CC_Margin_Left_Bottom_Space.TabIndex = 1
        '
        'Pnl_Center_TopBar
        '
        Me.Pnl_Center_TopBar.Controls.Add(Me.MTSelector1)
        Me.Pnl_Center_TopBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_Center_TopBar.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Center_TopBar.Name = "Pnl_Center_TopBar"
        Me.Pnl_Center_TopBar.Size = New System.Drawing.Size(935, 56)
        Me.Pnl_Center_TopBar.TabIndex = 11
        '
        'MTSelector1
        '
        Me.MTSelector1.BackColor = System.Drawing.Color.Gainsboro
        Me.MTSelector1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MTSelector1.BaseTabControl = Me.MaterialTabs
        Me.MTSelector1.Depth = 0
        Me.MTSelector1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MTSelector1.Location = New System.Drawing.Point(0, 0)
        Me.MTSelector1.Margin = New System.Windows.Forms.Padding(7)
        Me.MTSelector1.MouseState = MaterialSkin.MouseState.HOVER
        Me.MTSelector1.Name = "MTSelector1"
        Me.MTSelector1.Size = New System.Drawing.Size(935, 59)
        Me.MTSelector1.TabIndex = 19
        Me.MTSelector1.Text = "MTSelector1"
        '
        'Pnl_Detail
        '
        Me.Pnl_Detail.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Pnl_Detail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pnl_Detail.Controls.Add(Me.Panel7)
        Me.Pnl_Detail.Controls.Add(Me.Panel6)
        Me.Pnl_Detail.Controls.Add(Me.Panel5)
        Me.Pnl_Detail.Controls.Add(Me.Panel4)
        Me.Pnl_Detail.Controls.Add(Me.Panel3)
        Me.Pnl_Detail.Dock = System.Windows.Forms.DockStyle.Right
        Me.Pnl_Detail.Location = New System.Drawing.Point(935, 0)
        Me.Pnl_Detail.Margin = New System.Windows.Forms.Padding(0)
        Me.Pnl_Detail.Name = "Pnl_Detail"
        Me.Pnl_Detail.Size = New System.Drawing.Size(333, 520)
        Me.Pnl_Detail.TabIndex = 10
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.Pnl_BENCH_Detail_Top)
        Me.Panel7.Controls.Add(Me.Btn_ShowFileSWriteMostActivityPerDisk)
        Me.Panel7.Controls.Add(Me.Btn_ShowFileSReadMostActivityPerDisk)
        Me.Panel7.Controls.Add(Me.Btn_ShowFileSWriteMostActivity)
        Me.Panel7.Controls.Add(Me.Btn_ShowFileSReadMostActivity)
        Me.Panel7.Controls.Add(Me.Pnl_Chart_Labels)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(333, 192)
        Me.Panel7.TabIndex = 18
        '
        'Pnl_BENCH_Detail_Top
        '
        Me.Pnl_BENCH_Detail_Top.AutoScroll = True
        Me.Pnl_BENCH_Detail_Top.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Pnl_BENCH_Detail_Top.Controls.Add(Me.lnkLbl_CheckpSLC)
        Me.Pnl_BENCH_Detail_Top.Controls.Add(Me.Lbl_DisableUSN)
        Me.Pnl_BENCH_Detail_Top.Controls.Add(Me.MCHK_DisableUSN)
        Me.Pnl_BENCH_Detail_Top.Controls.Add(Me.Lbl_Bench_UseCache)
        Me.Pnl_BENCH_Detail_Top.Controls.Add(Me.MCHK_Bench_UseCache)
        Me.Pnl_BENCH_Detail_Top.Controls.Add(Me.lLbl_Bench_pSLC)
        Me.Pnl_BENCH_Detail_Top.Controls.Add(Me.Chk_Bench_pSLC)
        Me.Pnl_BENCH_Detail_Top.Controls.Add(Me.CBI_Bench_Mode)
        Me.Pnl_BENCH_Detail_Top.Controls.Add(Me.CBI_Bench_Preset)
        Me.Pnl_BENCH_Detail_Top.Controls.Add(Me.CBI_Bench_Profile)
        Me.Pnl_BENCH_Detail_Top.Location = New System.Drawing.Point(19, 3)
        Me.Pnl_BENCH_Detail_Top.Name = "Pnl_BENCH_Detail_Top"
        Me.Pnl_BENCH_Detail_Top.Size = New System.Drawing.Size(290, 576)
        Me.Pnl_BENCH_Detail_Top.TabIndex = 34
        Me.Pnl_BENCH_Detail_Top.Visible = False
        '
        'lnkLbl_CheckpSLC
        '
        Me.lnkLbl_CheckpSLC.AutoSize = True
        Me.lnkLbl_CheckpSLC.Location = New System.Drawing.Point(23, 167)
        Me.lnkLbl_CheckpSLC.Name = "lnkLbl_CheckpSLC"
        Me.lnkLbl_CheckpSLC.Size = New System.Drawing.Size(519, 29)
        Me.lnkLbl_CheckpSLC.TabIndex = 26
        Me.lnkLbl_CheckpSLC.TabStop = True
        Me.lnkLbl_CheckpSLC.Text = "pSLC TEST :: Check how much pSLC drive has"
        Me.lnkLbl_CheckpSLC.Visible = False
        '
        'Lbl_DisableUSN
        '
        Me.Lbl_DisableUSN.AutoSize = True
        Me.Lbl_DisableUSN.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_DisableUSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_DisableUSN.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Lbl_DisableUSN.Location = New System.Drawing.Point(72, 144)
        Me.Lbl_DisableUSN.Name = "Lbl_DisableUSN"
        Me.Lbl_DisableUSN.Size = New System.Drawing.Size(420, 31)
        Me.Lbl_DisableUSN.TabIndex = 25
        Me.Lbl_DisableUSN.Text = "Disable USN Journal (NTFS only)"
        '
        'MCHK_DisableUSN
        '
        Me.MCHK_DisableUSN.AutoSize = True
        Me.MCHK_DisableUSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MCHK_DisableUSN.ForeColor = System.Drawing.Color.Blue
        Me.MCHK_DisableUSN.Location = New System.Drawing.Point(52, 147)
        Me.MCHK_DisableUSN.Margin = New System.Windows.Forms.Padding(0)
        Me.MCHK_DisableUSN.Name = "MCHK_DisableUSN"
        Me.MCHK_DisableUSN.Size = New System.Drawing.Size(28, 27)
        Me.MCHK_DisableUSN.TabIndex = 24
        Me.MCHK_DisableUSN.UseVisualStyleBackColor = True
        '
        'Lbl_Bench_UseCache
        '
        Me.Lbl_Bench_UseCache.AutoSize = True
        Me.Lbl_Bench_UseCache.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Bench_UseCache.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Bench_UseCache.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Lbl_Bench_UseCache.Location = New System.Drawing.Point(220, 112)
        Me.Lbl_Bench_UseCache.Name = "Lbl_Bench_UseCache"
        Me.Lbl_Bench_UseCache.Size = New System.Drawing.Size(149, 31)
        Me.Lbl_Bench_UseCache.TabIndex = 22
        Me.Lbl_Bench_UseCache.Text = "Use Cache"
        '
        'MCHK_Bench_UseCache
        '
        Me.MCHK_Bench_UseCache.AutoSize = True
        Me.MCHK_Bench_UseCache.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MCHK_Bench_UseCache.ForeColor = System.Drawing.Color.Blue
        Me.MCHK_Bench_UseCache.Location = New System.Drawing.Point(196, 114)
        Me.MCHK_Bench_UseCache.Margin = New System.Windows.Forms.Padding(0)
        Me.MCHK_Bench_UseCache.Name = "MCHK_Bench_UseCache"
        Me.MCHK_Bench_UseCache.Size = New System.Drawing.Size(28, 27)
        Me.MCHK_Bench_UseCache.TabIndex = 21
        Me.MCHK_Bench_UseCache.UseVisualStyleBackColor = True
        '
        'lLbl_Bench_pSLC
        '
        Me.lLbl_Bench_pSLC.AutoSize = True
        Me.lLbl_Bench_pSLC.BackColor = System.Drawing.Color.Transparent
        Me.lLbl_Bench_pSLC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lLbl_Bench_pSLC.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lLbl_Bench_pSLC.Location = New System.Drawing.Point(72, 112)
        Me.lLbl_Bench_pSLC.Name = "lLbl_Bench_pSLC"
        Me.lLbl_Bench_pSLC.Size = New System.Drawing.Size(283, 31)
        Me.lLbl_Bench_pSLC.TabIndex = 20
        Me.lLbl_Bench_pSLC.Text = "Inc. After pSLC Bench"
        '
        'Chk_Bench_pSLC
        '
        Me.Chk_Bench_pSLC.AutoSize = True
        Me.Chk_Bench_pSLC.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Chk_Bench_pSLC.ForeColor = System.Drawing.Color.Blue
        Me.Chk_Bench_pSLC.Location = New System.Drawing.Point(52, 114)
        Me.Chk_Bench_pSLC.Margin = New System.Windows.Forms.Padding(0)
        Me.Chk_Bench_pSLC.Name = "Chk_Bench_pSLC"
        Me.Chk_Bench_pSLC.Size = New System.Drawing.Size(28, 27)
        Me.Chk_Bench_pSLC.TabIndex = 19
        Me.Chk_Bench_pSLC.UseVisualStyleBackColor = True
        '
        'CBI_Bench_Mode
        '
        Me.CBI_Bench_Mode.BackColor = System.Drawing.Color.Transparent
        Me.CBI_Bench_Mode.BackgroundColor = System.Drawing.SystemColors.Control
        Me.CBI_Bench_Mode.BorderColor = System.Drawing.SystemColors.Control
        Me.CBI_Bench_Mode.BorderSize = 1
        Me.CBI_Bench_Mode.BorderWidth = 1.0!
        Me.CBI_Bench_Mode.ButtonIconImage = Nothing
        Me.CBI_Bench_Mode.Dock = System.Windows.Forms.DockStyle.Top
        Me.CBI_Bench_Mode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBI_Bench_Mode.DSTRadius = 10
        Me.CBI_Bench_Mode.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.CBI_Bench_Mode.ForeColor = System.Drawing.Color.DimGray
        Me.CBI_Bench_Mode.IconColor = System.Drawing.Color.Yellow
        Me.CBI_Bench_Mode.Items.AddRange(New Object() {"Read", "Write", "WriteAndRead"})
        Me.CBI_Bench_Mode.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CBI_Bench_Mode.ListTextColor = System.Drawing.Color.DimGray
        Me.CBI_Bench_Mode.Location = New System.Drawing.Point(0, 88)
        Me.CBI_Bench_Mode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CBI_Bench_Mode.MinimumSize = New System.Drawing.Size(267, 37)
        Me.CBI_Bench_Mode.Name = "CBI_Bench_Mode"
        Me.CBI_Bench_Mode.Padding = New System.Windows.Forms.Padding(1)
        Me.CBI_Bench_Mode.Size = New System.Drawing.Size(542, 44)
        Me.CBI_Bench_Mode.TabIndex = 18
        Me.CBI_Bench_Mode.Texts = "Select Mode"
        Me.CBI_Bench_Mode.Visible = False
        '
        'CBI_Bench_Preset
        '
        Me.CBI_Bench_Preset.BackColor = System.Drawing.Color.Transparent
        Me.CBI_Bench_Preset.BackgroundColor = System.Drawing.SystemColors.Control
        Me.CBI_Bench_Preset.BorderColor = System.Drawing.SystemColors.Control
        Me.CBI_Bench_Preset.BorderSize = 1
        Me.CBI_Bench_Preset.BorderWidth = 1.0!
        Me.CBI_Bench_Preset.ButtonIconImage = Nothing
        Me.CBI_Bench_Preset.Dock = System.Windows.Forms.DockStyle.Top
        Me.CBI_Bench_Preset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBI_Bench_Preset.DSTRadius = 10
        Me.CBI_Bench_Preset.Enabled = False
        Me.CBI_Bench_Preset.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.CBI_Bench_Preset.ForeColor = System.Drawing.Color.DimGray
        Me.CBI_Bench_Preset.IconColor = System.Drawing.Color.Yellow
        Me.CBI_Bench_Preset.Items.AddRange(New Object() {"Standard", "Office", "Gaming", "Files", "Design", "Developer", "Video", "Database", "Server", "DST_G_Type1_Direct_Small"})
        Me.CBI_Bench_Preset.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CBI_Bench_Preset.ListTextColor = System.Drawing.Color.DimGray
        Me.CBI_Bench_Preset.Location = New System.Drawing.Point(0, 44)
        Me.CBI_Bench_Preset.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CBI_Bench_Preset.MinimumSize = New System.Drawing.Size(267, 37)
        Me.CBI_Bench_Preset.Name = "CBI_Bench_Preset"
        Me.CBI_Bench_Preset.Padding = New System.Windows.Forms.Padding(1)
        Me.CBI_Bench_Preset.Size = New System.Drawing.Size(542, 44)
        Me.CBI_Bench_Preset.TabIndex = 12
        Me.CBI_Bench_Preset.Texts = "Select Preset"
        '
        'CBI_Bench_Profile
        '
        Me.CBI_Bench_Profile.BackColor = System.Drawing.Color.Transparent
        Me.CBI_Bench_Profile.BackgroundColor = System.Drawing.SystemColors.Control
        Me.CBI_Bench_Profile.BorderColor = System.Drawing.SystemColors.Control
        Me.CBI_Bench_Profile.BorderSize = 1
        Me.CBI_Bench_Profile.BorderWidth = 1.0!
        Me.CBI_Bench_Profile.ButtonIconImage = Nothing
        Me.CBI_Bench_Profile.Dock = System.Windows.Forms.DockStyle.Top
        Me.CBI_Bench_Profile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBI_Bench_Profile.DSTRadius = 10
        Me.CBI_Bench_Profile.Enabled = False
        Me.CBI_Bench_Profile.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.CBI_Bench_Profile.ForeColor = System.Drawing.Color.DimGray
        Me.CBI_Bench_Profile.IconColor = System.Drawing.Color.Yellow
        Me.CBI_Bench_Profile.Items.AddRange(New Object() {"General", "Pure", "Video", "Files", "Gaming", "Developer", "Database", "Server", "RAID", "Maximum_Theoretical_Speed", "Custom"})
        Me.CBI_Bench_Profile.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CBI_Bench_Profile.ListTextColor = System.Drawing.Color.DimGray
        Me.CBI_Bench_Profile.Location = New System.Drawing.Point(0, 0)
        Me.CBI_Bench_Profile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CBI_Bench_Profile.MinimumSize = New System.Drawing.Size(267, 37)
        Me.CBI_Bench_Profile.Name = "CBI_Bench_Profile"
        Me.CBI_Bench_Profile.Padding = New System.Windows.Forms.Padding(1)
        Me.CBI_Bench_Profile.Size = New System.Drawing.Size(542, 44)
        Me.CBI_Bench_Profile.TabIndex = 11
        Me.CBI_Bench_Profile.Texts = "Select Profile"
        '
        'Btn_ShowFileSWriteMostActivityPerDisk
        '
        Me.Btn_ShowFileSWriteMostActivityPerDisk.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_ShowFileSWriteMostActivityPerDisk.BackColor = System.Drawing.Color.Sienna
        Me.Btn_ShowFileSWriteMostActivityPerDisk.BackgroundImage = CType(resources.GetObject("Btn_ShowFileSWriteMostActivityPerDisk.BackgroundImage"), System.Drawing.Image)
        Me.Btn_ShowFileSWriteMostActivityPerDisk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ShowFileSWriteMostActivityPerDisk.Dock = System.Windows.Forms.DockStyle.Top
        Me.Btn_ShowFileSWriteMostActivityPerDisk.FlatAppearance.BorderSize = 0
        Me.Btn_ShowFileSWriteMostActivityPerDisk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Tan
        Me.Btn_ShowFileSWriteMostActivityPerDisk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.Btn_ShowFileSWriteMostActivityPerDisk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ShowFileSWriteMostActivityPerDisk.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Btn_ShowFileSWriteMostActivityPerDisk.ForeColor = System.Drawing.Color.White
        Me.Btn_ShowFileSWriteMostActivityPerDisk.Location = New System.Drawing.Point(0, 99)
        Me.Btn_ShowFileSWriteMostActivityPerDisk.Name = "Btn_ShowFileSWriteMostActivityPerDisk"
        Me.Btn_ShowFileSWriteMostActivityPerDisk.Size = New System.Drawing.Size(333, 33)
        Me.Btn_ShowFileSWriteMostActivityPerDisk.TabIndex = 33
        Me.Btn_ShowFileSWriteMostActivityPerDisk.Text = "Per Disk Write Activity   "
        Me.Btn_ShowFileSWriteMostActivityPerDisk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_ShowFileSWriteMostActivityPerDisk.UseVisualStyleBackColor = False
        '
        'Btn_ShowFileSReadMostActivityPerDisk
        '
        Me.Btn_ShowFileSReadMostActivityPerDisk.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_ShowFileSReadMostActivityPerDisk.BackColor = System.Drawing.Color.Teal
        Me.Btn_ShowFileSReadMostActivityPerDisk.BackgroundImage = CType(resources.GetObject("Btn_ShowFileSReadMostActivityPerDisk.BackgroundImage"), System.Drawing.Image)
        Me.Btn_ShowFileSReadMostActivityPerDisk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ShowFileSReadMostActivityPerDisk.Dock = System.Windows.Forms.DockStyle.Top
        Me.Btn_ShowFileSReadMostActivityPerDisk.FlatAppearance.BorderSize = 0
        Me.Btn_ShowFileSReadMostActivityPerDisk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Tan
        Me.Btn_ShowFileSReadMostActivityPerDisk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.Btn_ShowFileSReadMostActivityPerDisk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ShowFileSReadMostActivityPerDisk.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.23!)
        Me.Btn_ShowFileSReadMostActivityPerDisk.ForeColor = System.Drawing.Color.White
        Me.Btn_ShowFileSReadMostActivityPerDisk.Location = New System.Drawing.Point(0, 66)
        Me.Btn_ShowFileSReadMostActivityPerDisk.Name = "Btn_ShowFileSReadMostActivityPerDisk"
        Me.Btn_ShowFileSReadMostActivityPerDisk.Size = New System.Drawing.Size(333, 33)
        Me.Btn_ShowFileSReadMostActivityPerDisk.TabIndex = 32
        Me.Btn_ShowFileSReadMostActivityPerDisk.Text = "Per Disk Read Activity   "
        Me.Btn_ShowFileSReadMostActivityPerDisk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_ShowFileSReadMostActivityPerDisk.UseVisualStyleBackColor = False
        '
        'Btn_ShowFileSWriteMostActivity
        '
        Me.Btn_ShowFileSWriteMostActivity.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_ShowFileSWriteMostActivity.BackColor = System.Drawing.Color.Sienna
        Me.Btn_ShowFileSWriteMostActivity.BackgroundImage = CType(resources.GetObject("Btn_ShowFileSWriteMostActivity.BackgroundImage"), System.Drawing.Image)
        Me.Btn_ShowFileSWriteMostActivity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ShowFileSWriteMostActivity.Dock = System.Windows.Forms.DockStyle.Top
        Me.Btn_ShowFileSWriteMostActivity.FlatAppearance.BorderSize = 0
        Me.Btn_ShowFileSWriteMostActivity.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Tan
        Me.Btn_ShowFileSWriteMostActivity.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.Btn_ShowFileSWriteMostActivity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ShowFileSWriteMostActivity.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Btn_ShowFileSWriteMostActivity.ForeColor = System.Drawing.Color.White
        Me.Btn_ShowFileSWriteMostActivity.Location = New System.Drawing.Point(0, 33)
        Me.Btn_ShowFileSWriteMostActivity.Name = "Btn_ShowFileSWriteMostActivity"
        Me.Btn_ShowFileSWriteMostActivity.Size = New System.Drawing.Size(333, 33)
        Me.Btn_ShowFileSWriteMostActivity.TabIndex = 31
        Me.Btn_ShowFileSWriteMostActivity.Text = "General Disk Write Activity   "
        Me.Btn_ShowFileSWriteMostActivity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_ShowFileSWriteMostActivity.UseVisualStyleBackColor = False
        Me.Btn_ShowFileSWriteMostActivity.Visible = False
        '
        'Btn_ShowFileSReadMostActivity
        '
        Me.Btn_ShowFileSReadMostActivity.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_ShowFileSReadMostActivity.BackColor = System.Drawing.Color.Teal
        Me.Btn_ShowFileSReadMostActivity.BackgroundImage = CType(resources.GetObject("Btn_ShowFileSReadMostActivity.BackgroundImage"), System.Drawing.Image)
        Me.Btn_ShowFileSReadMostActivity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ShowFileSReadMostActivity.Dock = System.Windows.Forms.DockStyle.Top
        Me.Btn_ShowFileSReadMostActivity.FlatAppearance.BorderSize = 0
        Me.Btn_ShowFileSReadMostActivity.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Tan
        Me.Btn_ShowFileSReadMostActivity.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.Btn_ShowFileSReadMostActivity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ShowFileSReadMostActivity.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.23!)
        Me.Btn_ShowFileSReadMostActivity.ForeColor = System.Drawing.Color.White
        Me.Btn_ShowFileSReadMostActivity.Location = New System.Drawing.Point(0, 0)
        Me.Btn_ShowFileSReadMostActivity.Name = "Btn_ShowFileSReadMostActivity"
        Me.Btn_ShowFileSReadMostActivity.Size = New System.Drawing.Size(333, 33)
        Me.Btn_ShowFileSReadMostActivity.TabIndex = 30
        Me.Btn_ShowFileSReadMostActivity.Text = "General Disk Read Activity   "
        Me.Btn_ShowFileSReadMostActivity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_ShowFileSReadMostActivity.UseVisualStyleBackColor = False
        Me.Btn_ShowFileSReadMostActivity.Visible = False
        '
        'Pnl_Chart_Labels
        '
        Me.Pnl_Chart_Labels.Controls.Add(Me.Pnl_Info_Right_Row1)
        Me.Pnl_Chart_Labels.Controls.Add(Me.Pnl_Info_Right_Row2)
        Me.Pnl_Chart_Labels.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_Chart_Labels.Location = New System.Drawing.Point(0, 136)
        Me.Pnl_Chart_Labels.Name = "Pnl_Chart_Labels"
        Me.Pnl_Chart_Labels.Size = New System.Drawing.Size(333, 56)
        Me.Pnl_Chart_Labels.TabIndex = 0
        '
        'Pnl_Info_Right_Row1
        '
        Me.Pnl_Info_Right_Row1.BackColor = System.Drawing.Color.Transparent
        Me.Pnl_Info_Right_Row1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pnl_Info_Right_Row1.Controls.Add(Me.Lbl_Info_Right_Row1_Label2)
        Me.Pnl_Info_Right_Row1.Controls.Add(Me.Lbl_Info_Right_Row1_Label1)
        Me.Pnl_Info_Right_Row1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_Info_Right_Row1.Location = New System.Drawing.Point(0, 6)
        Me.Pnl_Info_Right_Row1.Name = "Pnl_Info_Right_Row1"
        Me.Pnl_Info_Right_Row1.Size = New System.Drawing.Size(333, 25)
        Me.Pnl_Info_Right_Row1.TabIndex = 1
        '
        'Lbl_Info_Right_Row1_Label2
        '
        Me.Lbl_Info_Right_Row1_Label2.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Info_Right_Row1_Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Lbl_Info_Right_Row1_Label2.Location = New System.Drawing.Point(189, 0)
        Me.Lbl_Info_Right_Row1_Label2.Name = "Lbl_Info_Right_Row1_Label2"
        Me.Lbl_Info_Right_Row1_Label2.Size = New System.Drawing.Size(144, 25)
        Me.Lbl_Info_Right_Row1_Label2.TabIndex = 1
        Me.Lbl_Info_Right_Row1_Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Info_Right_Row1_Label1
        '
        Me.Lbl_Info_Right_Row1_Label1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Info_Right_Row1_Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_Info_Right_Row1_Label1.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Info_Right_Row1_Label1.Name = "Lbl_Info_Right_Row1_Label1"
        Me.Lbl_Info_Right_Row1_Label1.Size = New System.Drawing.Size(166, 25)
        Me.Lbl_Info_Right_Row1_Label1.TabIndex = 0
        Me.Lbl_Info_Right_Row1_Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pnl_Info_Right_Row2
        '
        Me.Pnl_Info_Right_Row2.BackColor = System.Drawing.Color.Transparent
        Me.Pnl_Info_Right_Row2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pnl_Info_Right_Row2.Controls.Add(Me.Lbl_Info_Right_Row2_Label2)
        Me.Pnl_Info_Right_Row2.Controls.Add(Me.Lbl_Info_Right_Row2_Label1)
        Me.Pnl_Info_Right_Row2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_Info_Right_Row2.Location = New System.Drawing.Point(0, 31)
        Me.Pnl_Info_Right_Row2.Name = "Pnl_Info_Right_Row2"
        Me.Pnl_Info_Right_Row2.Size = New System.Drawing.Size(333, 25)
        Me.Pnl_Info_Right_Row2.TabIndex = 0
        '
        'Lbl_Info_Right_Row2_Label2
        '
        Me.Lbl_Info_Right_Row2_Label2.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Info_Right_Row2_Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Lbl_Info_Right_Row2_Label2.Location = New System.Drawing.Point(189, 0)
        Me.Lbl_Info_Right_Row2_Label2.Name = "Lbl_Info_Right_Row2_Label2"
        Me.Lbl_Info_Right_Row2_Label2.Size = New System.Drawing.Size(144, 25)
        Me.Lbl_Info_Right_Row2_Label2.TabIndex = 1
        Me.Lbl_Info_Right_Row2_Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Info_Right_Row2_Label1
        '
        Me.Lbl_Info_Right_Row2_Label1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Info_Right_Row2_Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_Info_Right_Row2_Label1.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Info_Right_Row2_Label1.Name = "Lbl_Info_Right_Row2_Label1"
        Me.Lbl_Info_Right_Row2_Label1.Size = New System.Drawing.Size(166, 25)
        Me.Lbl_Info_Right_Row2_Label1.TabIndex = 0
        Me.Lbl_Info_Right_Row2_Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.SlateGray
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 192)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(333, 30)
        Me.Panel6.TabIndex = 16
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.BackgroundImage = My.Resources.Resources.neophorm_center
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Controls.Add(Me.Chart1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 222)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(333, 165)
        Me.Panel5.TabIndex = 15
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Controls.Add(Me.Chart2)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(333, 165)
        Me.Panel8.TabIndex = 20
        Me.Panel8.Visible = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Chart3)
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(333, 160)
        Me.Panel9.TabIndex = 24
        '
        'Chart3
        '
        Me.Chart3.BackColor = System.Drawing.Color.Transparent
        Me.Chart3.BackImageTransparentColor = System.Drawing.Color.Transparent
        Me.Chart3.BackSecondaryColor = System.Drawing.Color.Transparent
        ChartArea4.BackColor = System.Drawing.Color.Transparent
        ChartArea4.Name = "ChartArea1"
        Me.Chart3.ChartAreas.Add(ChartArea4)
        Me.Chart3.Location = New System.Drawing.Point(0, 44)
        Me.Chart3.Margin = New System.Windows.Forms.Padding(0)
        Me.Chart3.Name = "Chart3"
        Me.Chart3.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Chocolate
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
        Series4.Label = "#PERCENT{P0}"
        Series4.Name = "Series1"
        Me.Chart3.Series.Add(Series4)
        Me.Chart3.Size = New System.Drawing.Size(333, 74)
        Me.Chart3.TabIndex = 23
        Me.Chart3.Text = "ChartInfo"
        Me.Chart3.Visible = False
        '
        'Chart2
        '
        Me.Chart2.BackColor = System.Drawing.Color.Transparent
        Me.Chart2.BackImageTransparentColor = System.Drawing.Color.Transparent
        Me.Chart2.BackSecondaryColor = System.Drawing.Color.Transparent
        Me.Chart2.BorderlineWidth = 0
        ChartArea5.BackColor = System.Drawing.Color.Transparent
        ChartArea5.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea5)
        Me.Chart2.Location = New System.Drawing.Point(0, 0)
        Me.Chart2.Margin = New System.Windows.Forms.Padding(0)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Berry
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
        Series5.Label = "#PERCENT{P0}"
        Series5.Name = "Series1"
        Me.Chart2.Series.Add(Series5)
        Me.Chart2.Size = New System.Drawing.Size(333, 96)
        Me.Chart2.TabIndex = 22
        Me.Chart2.Text = "ChartInfo"
        Me.Chart2.Visible = False
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        Me.Chart1.BackImageTransparentColor = System.Drawing.Color.Transparent
        Me.Chart1.BackSecondaryColor = System.Drawing.Color.Transparent
        Me.Chart1.BorderlineWidth = 0
        ChartArea6.BackColor = System.Drawing.Color.Transparent
        ChartArea6.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea6)
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(0)
        Me.Chart1.Name = "Chart1"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
        Series6.Label = "#PERCENT{P0}"
        Series6.Name = "Series1"
        Me.Chart1.Series.Add(Series6)
        Me.Chart1.Size = New System.Drawing.Size(333, 161)
        Me.Chart1.TabIndex = 19
        Me.Chart1.Text = "ChartInfo"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 387)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(333, 71)
        Me.Panel4.TabIndex = 14
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Btn_DisplayInfo)
        Me.Panel3.Controls.Add(Me.Pnl_Margin_Below_Btn_DisplayInfo)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 458)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(333, 62)
        Me.Panel3.TabIndex = 13
        '
        'Btn_DisplayInfo
        '
        Me.Btn_DisplayInfo.BackColor = System.Drawing.Color.Transparent
        Me.Btn_DisplayInfo.BackgroundImage = CType(resources.GetObject("Btn_DisplayInfo.BackgroundImage"), System.Drawing.Image)
        Me.Btn_DisplayInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_DisplayInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_DisplayInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btn_DisplayInfo.Enabled = False
        Me.Btn_DisplayInfo.FlatAppearance.BorderSize = 0
        Me.Btn_DisplayInfo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Tan
        Me.Btn_DisplayInfo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.Btn_DisplayInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_DisplayInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_DisplayInfo.Location = New System.Drawing.Point(0, -4)
        Me.Btn_DisplayInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.Btn_DisplayInfo.Name = "Btn_DisplayInfo"
        Me.Btn_DisplayInfo.Size = New System.Drawing.Size(333, 55)
        Me.Btn_DisplayInfo.TabIndex = 4
        Me.Btn_DisplayInfo.Text = "Display Selection Info"
        Me.Btn_DisplayInfo.UseVisualStyleBackColor = False
        '
        'Pnl_Margin_Below_Btn_DisplayInfo
        '
        Me.Pnl_Margin_Below_Btn_DisplayInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_Margin_Below_Btn_DisplayInfo.Location = New System.Drawing.Point(0, 51)
        Me.Pnl_Margin_Below_Btn_DisplayInfo.Name = "Pnl_Margin_Below_Btn_DisplayInfo"
        Me.Pnl_Margin_Below_Btn_DisplayInfo.Size = New System.Drawing.Size(333, 11)
        Me.Pnl_Margin_Below_Btn_DisplayInfo.TabIndex = 1
        '
        'Pnl_BottomCnt
        '
        Me.Pnl_BottomCnt.BackColor = System.Drawing.Color.DimGray
        Me.Pnl_BottomCnt.Controls.Add(Me.Pic_BottomCntI)
        Me.Pnl_BottomCnt.Controls.Add(Me.Pic_BottomCntD)
        Me.Pnl_BottomCnt.Controls.Add(Me.FLP_DriveList)
        Me.Pnl_BottomCnt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_BottomCnt.Location = New System.Drawing.Point(0, 680)
        Me.Pnl_BottomCnt.Name = "Pnl_BottomCnt"
        Me.Pnl_BottomCnt.Size = New System.Drawing.Size(1268, 100)
        Me.Pnl_BottomCnt.TabIndex = 0
        '
        'Pic_BottomCntI
        '
        Me.Pic_BottomCntI.BackColor = System.Drawing.Color.Transparent
        Me.Pic_BottomCntI.BackgroundImage = My.Resources.Resources.Pic_BottomCntI
        Me.Pic_BottomCntI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pic_BottomCntI.Dock = System.Windows.Forms.DockStyle.Right
        Me.Pic_BottomCntI.Location = New System.Drawing.Point(1168, 0)
        Me.Pic_BottomCntI.Name = "Pic_BottomCntI"
        Me.Pic_BottomCntI.Size = New System.Drawing.Size(50, 100)
        Me.Pic_BottomCntI.TabIndex = 6
        Me.Pic_BottomCntI.TabStop = False
        '
        'Pic_BottomCntD
        '
        Me.Pic_BottomCntD.BackColor = System.Drawing.Color.Transparent
        Me.Pic_BottomCntD.BackgroundImage = My.Resources.Resources.Pic_BottomCntD
        Me.Pic_BottomCntD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pic_BottomCntD.Dock = System.Windows.Forms.DockStyle.Right
        Me.Pic_BottomCntD.Location = New System.Drawing.Point(1218, 0)
        Me.Pic_BottomCntD.Name = "Pic_BottomCntD"
        Me.Pic_BottomCntD.Size = New System.Drawing.Size(50, 100)
        Me.Pic_BottomCntD.TabIndex = 5
        Me.Pic_BottomCntD.TabStop = False
        '
        'FLP_DriveList
        '
        Me.FLP_DriveList.AutoScroll = True
        Me.FLP_DriveList.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FLP_DriveList.BackColor = System.Drawing.Color.Transparent
        Me.FLP_DriveList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FLP_DriveList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FLP_DriveList.Location = New System.Drawing.Point(0, 0)
        Me.FLP_DriveList.Name = "FLP_DriveList"
        Me.FLP_DriveList.Padding = New System.Windows.Forms.Padding(9)
        Me.FLP_DriveList.Size = New System.Drawing.Size(1268, 100)
        Me.FLP_DriveList.TabIndex = 4
        '
        'SSLog
        '
        Me.SSLog.AutoSize = False
        Me.SSLog.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.SSLog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusProgressBar, Me.TSSL})
        Me.SSLog.Location = New System.Drawing.Point(0, 780)
        Me.SSLog.Name = "SSLog"
        Me.SSLog.Size = New System.Drawing.Size(1268, 22)
        Me.SSLog.TabIndex = 0
        Me.SSLog.Text = "StatusStrip1"
        '
        'StatusProgressBar
        '
        Me.StatusProgressBar.Margin = New System.Windows.Forms.Padding(1, 3, 9, 3)
        Me.StatusProgressBar.Name = "StatusProgressBar"
        Me.StatusProgressBar.Size = New System.Drawing.Size(333, 16)
        Me.StatusProgressBar.Step = 3
        Me.StatusProgressBar.Value = 10
        '
        'TSSL
        '
        Me.TSSL.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.TSSL.Name = "TSSL"
        Me.TSSL.Size = New System.Drawing.Size(363, 17)
        Me.TSSL.Text = "Starting. Wait while loading .."
        '
        'Lbl_SelectAll
        '
        Me.Lbl_SelectAll.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_SelectAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_SelectAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_SelectAll.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_SelectAll.Name = "Lbl_SelectAll"
        Me.Lbl_SelectAll.Size = New System.Drawing.Size(166, 22)
        Me.Lbl_SelectAll.TabIndex = 14
        Me.Lbl_SelectAll.Text = "   Unselect All"
        Me.Lbl_SelectAll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pnl_DriveList_Bar
        '
        Me.Pnl_DriveList_Bar.AutoScroll = True
        Me.Pnl_DriveList_Bar.BackColor = System.Drawing.Color.DarkGray
        Me.Pnl_DriveList_Bar.Controls.Add(Me.LBL_DisplayInfoOfSelected)
        Me.Pnl_DriveList_Bar.Controls.Add(Me.Lbl_SelectAll)
        Me.Pnl_DriveList_Bar.Controls.Add(Me.Btn_ListDrives_Maximize)
        Me.Pnl_DriveList_Bar.Controls.Add(Me.Btn_ListDrives_Collapse)
        Me.Pnl_DriveList_Bar.Controls.Add(Me.Btn_ListDrives_Space)
        Me.Pnl_DriveList_Bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_DriveList_Bar.Location = New System.Drawing.Point(0, 658)
        Me.Pnl_DriveList_Bar.Name = "Pnl_DriveList_Bar"
        Me.Pnl_DriveList_Bar.Size = New System.Drawing.Size(1268, 22)
        Me.Pnl_DriveList_Bar.TabIndex = 8
        '
        'Btn_ListDrives_Maximize
        '
        Me.Btn_ListDrives_Maximize.AutoSize = True
        Me.Btn_ListDrives_Maximize.BackColor = System.Drawing.Color.Transparent
        Me.Btn_ListDrives_Maximize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ListDrives_Maximize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_ListDrives_Maximize.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_ListDrives_Maximize.FlatAppearance.BorderSize = 0
        Me.Btn_ListDrives_Maximize.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control
        Me.Btn_ListDrives_Maximize.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.Btn_ListDrives_Maximize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ListDrives_Maximize.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ListDrives_Maximize.Image = CType(resources.GetObject("Btn_ListDrives_Maximize.Image"), System.Drawing.Image)
        Me.Btn_ListDrives_Maximize.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ListDrives_Maximize.Location = New System.Drawing.Point(1213, 0)
        Me.Btn_ListDrives_Maximize.Margin = New System.Windows.Forms.Padding(33, 3, 33, 3)
        Me.Btn_ListDrives_Maximize.Name = "Btn_ListDrives_Maximize"
        Me.Btn_ListDrives_Maximize.Size = New System.Drawing.Size(22, 22)
        Me.Btn_ListDrives_Maximize.TabIndex = 13
        Me.Btn_ListDrives_Maximize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ListDrives_Maximize.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_ListDrives_Maximize.UseVisualStyleBackColor = False
        Me.Btn_ListDrives_Maximize.Visible = False
        '
        'Btn_ListDrives_Collapse
        '
        Me.Btn_ListDrives_Collapse.AutoSize = True
        Me.Btn_ListDrives_Collapse.BackColor = System.Drawing.Color.Transparent
        Me.Btn_ListDrives_Collapse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ListDrives_Collapse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_ListDrives_Collapse.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_ListDrives_Collapse.FlatAppearance.BorderSize = 0
        Me.Btn_ListDrives_Collapse.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control
        Me.Btn_ListDrives_Collapse.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.Btn_ListDrives_Collapse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ListDrives_Collapse.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ListDrives_Collapse.Image = CType(resources.GetObject("Btn_ListDrives_Collapse.Image"), System.Drawing.Image)
        Me.Btn_ListDrives_Collapse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ListDrives_Collapse.Location = New System.Drawing.Point(1235, 0)
        Me.Btn_ListDrives_Collapse.Name = "Btn_ListDrives_Collapse"
        Me.Btn_ListDrives_Collapse.Size = New System.Drawing.Size(22, 22)
        Me.Btn_ListDrives_Collapse.TabIndex = 12
        Me.Btn_ListDrives_Collapse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ListDrives_Collapse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    End Sub

End Class
