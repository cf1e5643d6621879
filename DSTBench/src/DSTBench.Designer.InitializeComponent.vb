Partial Public Class DSTBench
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DSTBench))
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.ImageListTapControlTop = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTipCTCTop = New System.Windows.Forms.ToolTip(Me.components)
        Me.MediumTypeButton0 = New System.Windows.Forms.Button()
        Me.MediumTypeButton1 = New System.Windows.Forms.Button()
        Me.MediumTypeButton2 = New System.Windows.Forms.Button()
        Me.MediumTypeButton3 = New System.Windows.Forms.Button()
        Me.MediumTypeButton4 = New System.Windows.Forms.Button()
        Me.MediumTypeButton5 = New System.Windows.Forms.Button()
        Me.MediumTypeButton6 = New System.Windows.Forms.Button()
        Me.SmptButton7 = New System.Windows.Forms.Button()
        Me.SmptButton8 = New System.Windows.Forms.Button()
        Me.SmptButton240 = New System.Windows.Forms.Button()
        Me.FormFactorButton0 = New System.Windows.Forms.Button()
        Me.FormFactorButton1 = New System.Windows.Forms.Button()
        Me.FormFactorButton2 = New System.Windows.Forms.Button()
        Me.FormFactorButton3 = New System.Windows.Forms.Button()
        Me.FormFactorButton4 = New System.Windows.Forms.Button()
        Me.FormFactorButton5 = New System.Windows.Forms.Button()
        Me.FormFactorButton6 = New System.Windows.Forms.Button()
        Me.FormFactorButton7 = New System.Windows.Forms.Button()
        Me.FormFactorButton8 = New System.Windows.Forms.Button()
        Me.FormFactorButton9 = New System.Windows.Forms.Button()
        Me.FormFactorButton10 = New System.Windows.Forms.Button()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.Btn_ListDrives_Space = New System.Windows.Forms.Button()
        Me.LBL_DisplayInfoOfSelected = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Pnl_Main = New System.Windows.Forms.Panel()
        Me.Pnl_Center_Bottom = New System.Windows.Forms.Panel()
        Me.Pnl_Center_Bottom_Margin_Left = New System.Windows.Forms.Panel()
        Me.Pnl_Center_Center = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.MaterialTabs = New MaterialSkin.Controls.MaterialTabControl()
        Me.TPInfo = New System.Windows.Forms.TabPage()
        Me.pnl_HideInfo = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Pnl_Centro_Centro = New System.Windows.Forms.Panel()
        Me.Pnl_SSD = New System.Windows.Forms.Panel()
        Me.Pnl_SSD_sub = New System.Windows.Forms.Panel()
        Me.Pnl_Sub_ChartRT = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Chart_RealTime = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Pnl_Col4 = New System.Windows.Forms.Panel()
        Me.MaterialLabel5 = New MaterialSkin.Controls.MaterialLabel()
        Me.PslcLabel = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Special8_Val = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Special7_Val = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Special6_Val = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Special5_Val = New MaterialSkin.Controls.MaterialLabel()
        Me.Pnl_Col3 = New System.Windows.Forms.Panel()
        Me.MaterialLabel6 = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_FutureUse = New MaterialSkin.Controls.MaterialLabel()
        Me.MaterialLabel8 = New MaterialSkin.Controls.MaterialLabel()
        Me.MaterialLabel2 = New MaterialSkin.Controls.MaterialLabel()
        Me.MaterialLabel1 = New MaterialSkin.Controls.MaterialLabel()
        Me.MaterialLabel10 = New MaterialSkin.Controls.MaterialLabel()
        Me.Pnl_Col2 = New System.Windows.Forms.Panel()
        Me.MLBL_Format = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Special4_val = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Special3_Val = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Special2_Val = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Special1_Val = New MaterialSkin.Controls.MaterialLabel()
        Me.Pnl_Col1 = New System.Windows.Forms.Panel()
        Me.MaterialLabel3 = New MaterialSkin.Controls.MaterialLabel()
        Me.MaterialLabel7 = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Special3 = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Special2 = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Special1 = New MaterialSkin.Controls.MaterialLabel()
        Me.SsdSpaceTopPanel = New System.Windows.Forms.Panel()
        Me.Pnl_SSD_Title = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Pnl_DetailedInfoCenter = New System.Windows.Forms.Panel()
        Me.Pnl_DeviceImg = New System.Windows.Forms.Panel()
        Me.Pnl_Details_Col6 = New System.Windows.Forms.Panel()
        Me.Pnl_Container_Letters = New System.Windows.Forms.Panel()
        Me.CMB_Letters = New ComboBoxInet.ComboBoxInet()
        Me.MLBL_Letters = New MaterialSkin.Controls.MaterialLabel()
        Me.Pnl_Container_Partitions = New System.Windows.Forms.Panel()
        Me.CMB_Partitions = New ComboBoxInet.ComboBoxInet()
        Me.MLBL_Partitions = New MaterialSkin.Controls.MaterialLabel()
        Me.Pnl_Container_Volumes = New System.Windows.Forms.Panel()
        Me.CMB_Volumes = New ComboBoxInet.ComboBoxInet()
        Me.MLBL_Volumes = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Smart = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Adapter = New MaterialSkin.Controls.MaterialLabel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.MLBL_Temp = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Health = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Medium = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Bus = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_FormFactor = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_DeviceType = New MaterialSkin.Controls.MaterialLabel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.MLBL_CommandQueuing = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Removable = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_SerialNumber = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Revision = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Product = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Vendor = New MaterialSkin.Controls.MaterialLabel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.PB_WriteCache = New System.Windows.Forms.ProgressBar()
        Me.Lbl_WriteCache = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Pic_Medium = New System.Windows.Forms.PictureBox()
        Me.CMB_PhysicalIndex = New ComboBoxInet.ComboBoxInet()
        Me.LBL_DetailsOf = New System.Windows.Forms.Label()
        Me.MaterialProgressBar2 = New MaterialSkin.Controls.MaterialProgressBar()
        Me.Pnl_MGrid = New System.Windows.Forms.Panel()
        Me.MGrid = New MaterialSkin.Controls.MaterialListView()
        Me.MCol_Descriptor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MCol_Units = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MCol_Childs = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MCol_Size = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MCol_Used = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MCol_Free = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MCol_PercentFree = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Lbl_Hiddens = New System.Windows.Forms.Label()
        Me.MLBL_Info_1 = New MaterialSkin.Controls.MaterialLabel()
        Me.materialRaisedButton1 = New MaterialSkin.Controls.MaterialRaisedButton()
        Me.TPBench = New System.Windows.Forms.TabPage()
        Me.Chart_Bench_Realtime = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Lbl_ChartSelector = New System.Windows.Forms.Label()
        Me.CMB_ChartModel = New ComboBoxInet.ComboBoxInet()
        Me.Chk_Bench_Realtime = New System.Windows.Forms.CheckBox()
        Me.CMB_Cores = New ComboBoxInet.ComboBoxInet()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CMB_Threads = New ComboBoxInet.ComboBoxInet()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CMB_Queue = New ComboBoxInet.ComboBoxInet()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CMB_Size = New ComboBoxInet.ComboBoxInet()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CMB_Drives = New ComboBoxInet.ComboBoxInet()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.MaterialProgressBar3 = New MaterialSkin.Controls.MaterialProgressBar()
        Me.Pnl_TabBench_Grid = New System.Windows.Forms.Panel()
        Me.DGV_L = New System.Windows.Forms.DataGridView()
        Me.COL_CommandName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_BlockSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_FileSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_MeasuredSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_Loops = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_QDepth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_MTExecutions = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_MTCores = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_Direct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_Buffered = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_ACP = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.COL_Latency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_IOPS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_Speed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_Mode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MGrid_Bench_Right = New MaterialSkin.Controls.MaterialListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MGrid_Bench_Left = New MaterialSkin.Controls.MaterialListView()
        Me.CH_Preset_Procedure = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH_Read_BlocSize = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH_Read_MeasuredTotalFileSize = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH_Read_Iterations = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH_Read_Latency = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH_Read_IOPS = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH_Read_Throughput_Speed = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH_Read_ProcedureExecutionTime = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MaterialProgressBar4 = New MaterialSkin.Controls.MaterialProgressBar()
        Me.Pnl_TabBench_Top_Labels = New System.Windows.Forms.Panel()
        Me.LnkLbl_PresetEditor = New System.Windows.Forms.LinkLabel()
        Me.MaterialLabel9 = New MaterialSkin.Controls.MaterialLabel()
        Me.TPOptimize = New System.Windows.Forms.TabPage()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TPUSN = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.COL_USN_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.COL_USN_Type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.COL_USN_LastModified = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Pnl_USN_Bottom = New System.Windows.Forms.Panel()
        Me.DGV_USN = New System.Windows.Forms.DataGridView()
        Me.Pnl_USN_Top = New System.Windows.Forms.Panel()
        Me.MaterialLabel11 = New MaterialSkin.Controls.MaterialLabel()
        Me.TPStats = New System.Windows.Forms.TabPage()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TPRanking = New System.Windows.Forms.TabPage()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.TPLicense = New System.Windows.Forms.TabPage()
        Me.Pnl_License_MarginTop = New System.Windows.Forms.Panel()
        Me.LBL_Error = New System.Windows.Forms.Label()
        Me.LBL_Advert = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.MLBL_ComputerUniqueID = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_ComputerSerial = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_PPIP = New MaterialSkin.Controls.MaterialLabel()
        Me.MaterialLabel4 = New MaterialSkin.Controls.MaterialLabel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.MTXT_Pass = New MaterialSkin.Controls.MaterialSingleLineTextField()
        Me.MTXT_Email = New MaterialSkin.Controls.MaterialSingleLineTextField()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Lbl_AutoLogin = New System.Windows.Forms.Label()
        Me.MCHK_AlredyRegistrered = New MaterialSkin.Controls.MaterialCheckBox()
        Me.MBTN_GetLicense_Step1 = New MaterialSkin.Controls.MaterialRaisedButton()
        Me.materialProgressBar1 = New MaterialSkin.Controls.MaterialProgressBar()
        Me.MLBL_Email = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Email2 = New MaterialSkin.Controls.MaterialLabel()
        Me.MLBL_Email3 = New MaterialSkin.Controls.MaterialLabel()
        Me.Panel_CC_Margin_Left = New System.Windows.Forms.Panel()
        Me.Panel_CC_Margin_Left_Bottom = New System.Windows.Forms.Panel()
        Me.Panel_CC_Margin_Left_Bottom_Space = New System.Windows.Forms.Panel()
        Me.Pnl_Center_TopBar = New System.Windows.Forms.Panel()
        Me.MTSelector1 = New MaterialSkin.Controls.MaterialTabSelector()
        Me.Pnl_Detail = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Pnl_BENCH_Detail_Top = New System.Windows.Forms.Panel()
        Me.lnkLbl_CheckpSLC = New System.Windows.Forms.LinkLabel()
        Me.Lbl_DisableUSN = New System.Windows.Forms.Label()
        Me.MCHK_DisableUSN = New System.Windows.Forms.CheckBox()
        Me.Lbl_Bench_UseCache = New System.Windows.Forms.Label()
        Me.MCHK_Bench_UseCache = New System.Windows.Forms.CheckBox()
        Me.lLbl_Bench_pSLC = New System.Windows.Forms.Label()
        Me.Chk_Bench_pSLC = New System.Windows.Forms.CheckBox()
        Me.CBI_Bench_Mode = New ComboBoxInet.ComboBoxInet()
        Me.CBI_Bench_Preset = New ComboBoxInet.ComboBoxInet()
        Me.CBI_Bench_Profile = New ComboBoxInet.ComboBoxInet()
        Me.Btn_ShowFileSWriteMostActivityPerDisk = New System.Windows.Forms.Button()
        Me.Btn_ShowFileSReadMostActivityPerDisk = New System.Windows.Forms.Button()
        Me.Btn_ShowFileSWriteMostActivity = New System.Windows.Forms.Button()
        Me.Btn_ShowFileSReadMostActivity = New System.Windows.Forms.Button()
        Me.Pnl_Chart_Labels = New System.Windows.Forms.Panel()
        Me.Pnl_Info_Right_Row1 = New System.Windows.Forms.Panel()
        Me.Lbl_Info_Right_Row1_Label2 = New System.Windows.Forms.Label()
        Me.Lbl_Info_Right_Row1_Label1 = New System.Windows.Forms.Label()
        Me.Pnl_Info_Right_Row2 = New System.Windows.Forms.Panel()
        Me.Lbl_Info_Right_Row2_Label2 = New System.Windows.Forms.Label()
        Me.Lbl_Info_Right_Row2_Label1 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Btn_DisplayInfo = New System.Windows.Forms.Button()
        Me.Pnl_Margin_Below_Btn_DisplayInfo = New System.Windows.Forms.Panel()
        Me.Pnl_BottomCnt = New System.Windows.Forms.Panel()
        Me.Pic_BottomCntI = New System.Windows.Forms.PictureBox()
        Me.Pic_BottomCntD = New System.Windows.Forms.PictureBox()
        Me.FLP_DriveList = New System.Windows.Forms.FlowLayoutPanel()
        Me.SSLog = New System.Windows.Forms.StatusStrip()
        Me.StatusProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.TSSL = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Lbl_SelectAll = New System.Windows.Forms.Label()
        Me.Pnl_DriveList_Bar = New System.Windows.Forms.Panel()
        Me.Btn_ListDrives_Maximize = New System.Windows.Forms.Button()
        Me.Btn_ListDrives_Collapse = New System.Windows.Forms.Button()
        Me.tiHideMGridScrollBar = New System.Windows.Forms.Timer(Me.components)
        Me.CTCTop = New System.Windows.Forms.CustomTabControl()
        Me.TabPageMediumType = New System.Windows.Forms.TabPage()
        Me.TabPageMediumType_FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPageMediumType_PanelRight = New System.Windows.Forms.Panel()
        Me.Lnk_Clear_MediumType = New System.Windows.Forms.LinkLabel()
        Me.Lnk_Reload_MediumType = New System.Windows.Forms.LinkLabel()
        Me.TabPageFormFactor = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Lnk_Clear_FormFactor = New System.Windows.Forms.LinkLabel()
        Me.Lnk_Reload_FormFactor = New System.Windows.Forms.LinkLabel()
        Me.TabPageBusType = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.BusSelectButton0 = New System.Windows.Forms.Button()
        Me.BusSelectButton1 = New System.Windows.Forms.Button()
        Me.BusSelectButton2 = New System.Windows.Forms.Button()
        Me.BusSelectButton3 = New System.Windows.Forms.Button()
        Me.BusSelectButton4 = New System.Windows.Forms.Button()
        Me.BusSelectButton5 = New System.Windows.Forms.Button()
        Me.BusSelectButton6 = New System.Windows.Forms.Button()
        Me.BusSelectButton7 = New System.Windows.Forms.Button()
        Me.BusSelectButton8 = New System.Windows.Forms.Button()
        Me.BusSelectButton9 = New System.Windows.Forms.Button()
        Me.BusSelectButton10 = New System.Windows.Forms.Button()
        Me.BusSelectButton11 = New System.Windows.Forms.Button()
        Me.BusSelectButton12 = New System.Windows.Forms.Button()
        Me.BusSelectButton13 = New System.Windows.Forms.Button()
        Me.BusSelectButton14 = New System.Windows.Forms.Button()
        Me.BusSelectButton15 = New System.Windows.Forms.Button()
        Me.BusSelectButton16 = New System.Windows.Forms.Button()
        Me.BusSelectButton17 = New System.Windows.Forms.Button()
        Me.BusSelectButton18 = New System.Windows.Forms.Button()
        Me.BusSelectButton19 = New System.Windows.Forms.Button()
        Me.BusSelectButton20 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Lnk_Clear_Bus = New System.Windows.Forms.LinkLabel()
        Me.Lnk_Reload_Bus = New System.Windows.Forms.LinkLabel()
        Me.TabPageDeviceNumber = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabPageLogicalVolume = New System.Windows.Forms.TabPage()
        Me.TabPagePartition = New System.Windows.Forms.TabPage()
        Me.TabPageLetter = New System.Windows.Forms.TabPage()
        Me.TabPageSearch = New System.Windows.Forms.TabPage()
        Me.TabPageNetwork = New System.Windows.Forms.TabPage()
        Me.TabPageCMD = New System.Windows.Forms.TabPage()
        Me.Pnl_CMD = New System.Windows.Forms.Panel()
        Me.TabPageCFG = New System.Windows.Forms.TabPage()
        Me.Btn_SetSkin = New System.Windows.Forms.Button()
        Me.Chk_Cfg_LastPositionAndSize = New System.Windows.Forms.CheckBox()
        Me.Chk_Cfg_AutoSkin = New System.Windows.Forms.CheckBox()
        Me.Chk_Cfg_AutoLogin = New System.Windows.Forms.CheckBox()
        Me.PicSkin = New System.Windows.Forms.PictureBox()
        Me.Pic_BottomCntRight = New System.Windows.Forms.PictureBox()
        Me.Pnl_Main.SuspendLayout()
        Me.Pnl_Center_Bottom.SuspendLayout()
        Me.Pnl_Center_Center.SuspendLayout()
        Me.MaterialTabs.SuspendLayout()
        Me.TPInfo.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Pnl_Centro_Centro.SuspendLayout()
        Me.Pnl_SSD.SuspendLayout()
        Me.Pnl_SSD_sub.SuspendLayout()
        Me.Pnl_Sub_ChartRT.SuspendLayout()
        CType(Me.Chart_RealTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_Col4.SuspendLayout()
        Me.Pnl_Col3.SuspendLayout()
        Me.Pnl_Col2.SuspendLayout()
        Me.Pnl_Col1.SuspendLayout()
        Me.Pnl_SSD_Title.SuspendLayout()
        Me.Pnl_DetailedInfoCenter.SuspendLayout()
        Me.Pnl_Details_Col6.SuspendLayout()
        Me.Pnl_Container_Letters.SuspendLayout()
        Me.Pnl_Container_Partitions.SuspendLayout()
        Me.Pnl_Container_Volumes.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.Pic_Medium, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_MGrid.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.TPBench.SuspendLayout()
        CType(Me.Chart_Bench_Realtime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        Me.Pnl_TabBench_Grid.SuspendLayout()
        CType(Me.DGV_L, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_TabBench_Top_Labels.SuspendLayout()
        Me.TPOptimize.SuspendLayout()
        Me.TPUSN.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Pnl_USN_Bottom.SuspendLayout()
        CType(Me.DGV_USN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_USN_Top.SuspendLayout()
        Me.TPStats.SuspendLayout()
        Me.TPRanking.SuspendLayout()
        Me.TPLicense.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel_CC_Margin_Left.SuspendLayout()
        Me.Pnl_Center_TopBar.SuspendLayout()
        Me.Pnl_Detail.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Pnl_BENCH_Detail_Top.SuspendLayout()
        Me.Pnl_Chart_Labels.SuspendLayout()
        Me.Pnl_Info_Right_Row1.SuspendLayout()
        Me.Pnl_Info_Right_Row2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Pnl_BottomCnt.SuspendLayout()
        CType(Me.Pic_BottomCntI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_BottomCntD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSLog.SuspendLayout()
        Me.Pnl_DriveList_Bar.SuspendLayout()
        Me.CTCTop.SuspendLayout()
        Me.TabPageMediumType.SuspendLayout()
        Me.TabPageMediumType_FlowLayoutPanel.SuspendLayout()
        Me.TabPageMediumType_PanelRight.SuspendLayout()
        Me.TabPageFormFactor.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.TabPageBusType.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPageDeviceNumber.SuspendLayout()
        Me.TabPageCMD.SuspendLayout()
        Me.TabPageCFG.SuspendLayout()
        CType(Me.PicSkin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_BottomCntRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageListTapControlTop
        '
        Me.ImageListTapControlTop.Images.AddStrip(CType(resources.GetObject("ImageListTapControlTop.ImageStrip"), System.Drawing.Image))
        Me.ImageListTapControlTop.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTapControlTop.Images.SetKeyName(0, "rich_text_bold.png")
        Me.ImageListTapControlTop.Images.SetKeyName(1, "zoom.png")
        Me.ImageListTapControlTop.Images.SetKeyName(2, "disk_black.png")
        Me.ImageListTapControlTop.Images.SetKeyName(3, "application_osx_terminal.png")
        Me.ImageListTapControlTop.Images.SetKeyName(4, "drive_cd_empty.png")
        Me.ImageListTapControlTop.Images.SetKeyName(5, "hammer_screwdriver.png")
        Me.ImageListTapControlTop.Images.SetKeyName(6, "tag_blue.png")
        Me.ImageListTapControlTop.Images.SetKeyName(7, "computer_add.png")
        Me.ImageListTapControlTop.Images.SetKeyName(8, "ticket.png")
        Me.ImageListTapControlTop.Images.SetKeyName(9, "device_number.png")
        Me.ImageListTapControlTop.Images.SetKeyName(10, "database_pencil.png")
        '
        'MediumTypeButton0
        '
        Me.MediumTypeButton0.BackColor = System.Drawing.Color.White
        Me.MediumTypeButton0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MediumTypeButton0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MediumTypeButton0.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.MediumTypeButton0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MediumTypeButton0.Image = CType(resources.GetObject("SMPT_0.Image"), System.Drawing.Image)
        Me.MediumTypeButton0.Location = New System.Drawing.Point(3, 3)
        Me.MediumTypeButton0.Name = "SMPT_0"
        Me.MediumTypeButton0.Size = New System.Drawing.Size(77, 69)
        Me.MediumTypeButton0.TabIndex = 0
        Me.ToolTipCTCTop.SetToolTip(Me.MediumTypeButton0, "Other kind of devices not listed in the other icons (usually hard drives, etc.). " &
                "Including e.g. 3D X Point tech from Intel / Micron (Intel Optane).")
        Me.MediumTypeButton0.UseVisualStyleBackColor = False
        '
        'MediumTypeButton1
        '
        Me.MediumTypeButton1.BackColor = System.Drawing.Color.White
        Me.MediumTypeButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MediumTypeButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MediumTypeButton1.FlatAppearance.BorderColor = System.Drawing.Color.DarkSeaGreen
        Me.MediumTypeButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MediumTypeButton1.Image = CType(resources.GetObject("SMPT_1.Image"), System.Drawing.Image)
        Me.MediumTypeButton1.Location = New System.Drawing.Point(86, 3)
        Me.MediumTypeButton1.Name = "SMPT_1"
        Me.MediumTypeButton1.Size = New System.Drawing.Size(77, 69)
        Me.MediumTypeButton1.TabIndex = 1
        Me.ToolTipCTCTop.SetToolTip(Me.MediumTypeButton1, "Succesor of earliest Compact Flash uses Serial ATA. MLC and TLC with pseudoSLC.")
        Me.MediumTypeButton1.UseVisualStyleBackColor = False
        '
        'MediumTypeButton2
        '
        Me.MediumTypeButton2.BackColor = System.Drawing.Color.White
        Me.MediumTypeButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MediumTypeButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MediumTypeButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MediumTypeButton2.Image = CType(resources.GetObject("SMPT_2.Image"), System.Drawing.Image)
        Me.MediumTypeButton2.Location = New System.Drawing.Point(169, 3)
        Me.MediumTypeButton2.Name = "SMPT_2"
        Me.MediumTypeButton2.Size = New System.Drawing.Size(77, 69)
        Me.MediumTypeButton2.TabIndex = 2
        Me.ToolTipCTCTop.SetToolTip(Me.MediumTypeButton2, "Compact Flash. Industrial were and still a few are SLC (Single Layer Cell, small c" &
                "apacity), then DLC.")
        Me.MediumTypeButton2.UseVisualStyleBackColor = False
        '
        'MediumTypeButton3
        '
        Me.MediumTypeButton3.BackColor = System.Drawing.SystemColors.Window
        Me.MediumTypeButton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MediumTypeButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MediumTypeButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MediumTypeButton3.Image = CType(resources.GetObject("SMPT_3.Image"), System.Drawing.Image)
        Me.MediumTypeButton3.Location = New System.Drawing.Point(252, 3)
        Me.MediumTypeButton3.Name = "SMPT_3"
        Me.MediumTypeButton3.Size = New System.Drawing.Size(77, 69)
        Me.MediumTypeButton3.TabIndex = 3
        Me.ToolTipCTCTop.SetToolTip(Me.MediumTypeButton3, "Memory Stick. Oldest are SLC (1998 - 2003 up to 128 MB aprox.), then DLC (2003 - 2" &
                "010) and then TLC and so on...")
        Me.MediumTypeButton3.UseVisualStyleBackColor = False
        '
        'MediumTypeButton4
        '
        Me.MediumTypeButton4.BackColor = System.Drawing.Color.White
        Me.MediumTypeButton4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MediumTypeButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MediumTypeButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MediumTypeButton4.Image = CType(resources.GetObject("SMPT_4.Image"), System.Drawing.Image)
        Me.MediumTypeButton4.Location = New System.Drawing.Point(335, 3)
        Me.MediumTypeButton4.Name = "SMPT_4"
        Me.MediumTypeButton4.Size = New System.Drawing.Size(77, 69)
        Me.MediumTypeButton4.TabIndex = 4
        Me.ToolTipCTCTop.SetToolTip(Me.MediumTypeButton4, "MMC, which stands for Multi Media Card. Oldest are Dual Layer Cell, then became T" &
                "LC and even QLC, as more layers as worst.")
        Me.MediumTypeButton4.UseVisualStyleBackColor = False
        '
        'MediumTypeButton5
        '
        Me.MediumTypeButton5.BackColor = System.Drawing.Color.White
        Me.MediumTypeButton5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MediumTypeButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MediumTypeButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MediumTypeButton5.Image = CType(resources.GetObject("SMPT_5.Image"), System.Drawing.Image)
        Me.MediumTypeButton5.Location = New System.Drawing.Point(418, 3)
        Me.MediumTypeButton5.Name = "SMPT_5"
        Me.MediumTypeButton5.Size = New System.Drawing.Size(77, 69)
        Me.MediumTypeButton5.TabIndex = 5
        Me.ToolTipCTCTop.SetToolTip(Me.MediumTypeButton5, "SD Card storage device. Are TLC.")
        Me.MediumTypeButton5.UseVisualStyleBackColor = False
        '
        'MediumTypeButton6
        '
        Me.MediumTypeButton6.BackColor = System.Drawing.Color.White
        Me.MediumTypeButton6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MediumTypeButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MediumTypeButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MediumTypeButton6.Image = CType(resources.GetObject("SMPT_6.Image"), System.Drawing.Image)
        Me.MediumTypeButton6.Location = New System.Drawing.Point(501, 3)
        Me.MediumTypeButton6.Name = "SMPT_6"
        Me.MediumTypeButton6.Size = New System.Drawing.Size(77, 69)
        Me.MediumTypeButton6.TabIndex = 6
        Me.ToolTipCTCTop.SetToolTip(Me.MediumTypeButton6, "XQD SCSI PCIe cards developed by Sony, Nikon and SanDisk.  Often called pSLC.")
        Me.MediumTypeButton6.UseVisualStyleBackColor = False
        '
        'SmptButton7
        '
        Me.SmptButton7.BackColor = System.Drawing.Color.White
        Me.SmptButton7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SmptButton7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SmptButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SmptButton7.Image = CType(resources.GetObject("SMPT_7.Image"), System.Drawing.Image)
        Me.SmptButton7.Location = New System.Drawing.Point(584, 3)
        Me.SmptButton7.Name = "SMPT_7"
        Me.SmptButton7.Size = New System.Drawing.Size(77, 69)
        Me.SmptButton7.TabIndex = 7
        Me.ToolTipCTCTop.SetToolTip(Me.SmptButton7, "eUFS (embeeded) / eUFS (external).")
        Me.SmptButton7.UseVisualStyleBackColor = False
        '
        'SmptButton8
        '
        Me.SmptButton8.BackColor = System.Drawing.Color.White
        Me.SmptButton8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SmptButton8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SmptButton8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SmptButton8.Image = CType(resources.GetObject("SMPT_8.Image"), System.Drawing.Image)
        Me.SmptButton8.Location = New System.Drawing.Point(667, 3)
        Me.SmptButton8.Name = "SMPT_8"
        Me.SmptButton8.Size = New System.Drawing.Size(77, 69)
        Me.SmptButton8.TabIndex = 8
        Me.ToolTipCTCTop.SetToolTip(Me.SmptButton8, "SD Express (SDE) | CXL Storage (Compute Express Link) | NVDIMM-N / NVDIMM-P | Opti" &
                "cal Holographyc or Magneto Optical next gen. devices.")
        Me.SmptButton8.UseVisualStyleBackColor = False
        '
        'SmptButton240
        '
        Me.SmptButton240.BackColor = System.Drawing.Color.White
        Me.SmptButton240.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SmptButton240.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SmptButton240.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SmptButton240.Image = CType(resources.GetObject("SMPT_240.Image"), System.Drawing.Image)
        Me.SmptButton240.Location = New System.Drawing.Point(750, 3)
        Me.SmptButton240.Name = "SMPT_240"
        Me.SmptButton240.Size = New System.Drawing.Size(77, 69)
        Me.SmptButton240.TabIndex = 12
        Me.ToolTipCTCTop.SetToolTip(Me.SmptButton240, "Experimental")
        Me.SmptButton240.UseVisualStyleBackColor = False
        '
        'FormFactorButton0
        '
        Me.FormFactorButton0.BackColor = System.Drawing.Color.Transparent
        Me.FormFactorButton0.BackgroundImage = My.Resources.Resources.FF_0
        Me.FormFactorButton0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormFactorButton0.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.FormFactorButton0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormFactorButton0.Location = New System.Drawing.Point(3, 3)
        Me.FormFactorButton0.Name = "SFF_0"
        Me.FormFactorButton0.Size = New System.Drawing.Size(77, 69)
        Me.FormFactorButton0.TabIndex = 0
        Me.ToolTipCTCTop.SetToolTip(Me.FormFactorButton0, "Unknow / Not defined")
        Me.FormFactorButton0.UseVisualStyleBackColor = False
        '
        'FormFactorButton1
        '
        Me.FormFactorButton1.BackColor = System.Drawing.Color.Transparent
        Me.FormFactorButton1.BackgroundImage = My.Resources.Resources.FF_1
        Me.FormFactorButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormFactorButton1.FlatAppearance.BorderColor = System.Drawing.Color.DarkSeaGreen
        Me.FormFactorButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormFactorButton1.Location = New System.Drawing.Point(86, 3)
        Me.FormFactorButton1.Name = "SFF_1"
        Me.FormFactorButton1.Size = New System.Drawing.Size(77, 69)
        Me.FormFactorButton1.TabIndex = 1
        Me.ToolTipCTCTop.SetToolTip(Me.FormFactorButton1, "3.5""")
        Me.FormFactorButton1.UseVisualStyleBackColor = False
        '
        'FormFactorButton2
        '
        Me.FormFactorButton2.BackColor = System.Drawing.Color.Transparent
        Me.FormFactorButton2.BackgroundImage = My.Resources.Resources.FF_2
        Me.FormFactorButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormFactorButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormFactorButton2.Location = New System.Drawing.Point(169, 3)
        Me.FormFactorButton2.Name = "SFF_2"
        Me.FormFactorButton2.Size = New System.Drawing.Size(77, 69)
        Me.FormFactorButton2.TabIndex = 2
        Me.ToolTipCTCTop.SetToolTip(Me.FormFactorButton2, "2.5""")
        Me.FormFactorButton2.UseVisualStyleBackColor = False
        '
        'FormFactorButton3
        '
        Me.FormFactorButton3.BackColor = System.Drawing.Color.Transparent
        Me.FormFactorButton3.BackgroundImage = CType(resources.GetObject("SFF_3.BackgroundImage"), System.Drawing.Image)
        Me.FormFactorButton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormFactorButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormFactorButton3.Location = New System.Drawing.Point(252, 3)
        Me.FormFactorButton3.Name = "SFF_3"
        Me.FormFactorButton3.Size = New System.Drawing.Size(77, 69)
        Me.FormFactorButton3.TabIndex = 3
        Me.ToolTipCTCTop.SetToolTip(Me.FormFactorButton3, "1.8""")
        Me.FormFactorButton3.UseVisualStyleBackColor = False
        '
        'FormFactorButton4
        '
        Me.FormFactorButton4.BackColor = System.Drawing.Color.Transparent
        Me.FormFactorButton4.BackgroundImage = CType(resources.GetObject("SFF_4.BackgroundImage"), System.Drawing.Image)
        Me.FormFactorButton4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormFactorButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormFactorButton4.Location = New System.Drawing.Point(335, 3)
        Me.FormFactorButton4.Name = "SFF_4"
        Me.FormFactorButton4.Size = New System.Drawing.Size(77, 69)
        Me.FormFactorButton4.TabIndex = 4
        Me.ToolTipCTCTop.SetToolTip(Me.FormFactorButton4, "1.8"" less")
        Me.FormFactorButton4.UseVisualStyleBackColor = False
        '
        'FormFactorButton5
        '
        Me.FormFactorButton5.BackColor = System.Drawing.Color.Transparent
        Me.FormFactorButton5.BackgroundImage = My.Resources.Resources.FF_5
        Me.FormFactorButton5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormFactorButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormFactorButton5.Location = New System.Drawing.Point(418, 3)
        Me.FormFactorButton5.Name = "SFF_5"
        Me.FormFactorButton5.Size = New System.Drawing.Size(77, 69)
        Me.FormFactorButton5.TabIndex = 5
        Me.ToolTipCTCTop.SetToolTip(Me.FormFactorButton5, "Embedded")
        Me.FormFactorButton5.UseVisualStyleBackColor = False
        '
        'FormFactorButton6
        '
        Me.FormFactorButton6.BackColor = System.Drawing.Color.Transparent
        Me.FormFactorButton6.BackgroundImage = CType(resources.GetObject("SFF_6.BackgroundImage"), System.Drawing.Image)
        Me.FormFactorButton6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormFactorButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormFactorButton6.Location = New System.Drawing.Point(501, 3)
        Me.FormFactorButton6.Name = "SFF_6"
        Me.FormFactorButton6.Size = New System.Drawing.Size(77, 69)
        Me.FormFactorButton6.TabIndex = 6
        Me.ToolTipCTCTop.SetToolTip(Me.FormFactorButton6, "MemoryCard")
        Me.FormFactorButton6.UseVisualStyleBackColor = False
        '
        'FormFactorButton7
        '
        Me.FormFactorButton7.BackColor = System.Drawing.Color.Transparent
        Me.FormFactorButton7.BackgroundImage = CType(resources.GetObject("SFF_7.BackgroundImage"), System.Drawing.Image)
        Me.FormFactorButton7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormFactorButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormFactorButton7.Location = New System.Drawing.Point(584, 3)
        Me.FormFactorButton7.Name = "SFF_7"
        Me.FormFactorButton7.Size = New System.Drawing.Size(77, 69)
        Me.FormFactorButton7.TabIndex = 7
        Me.ToolTipCTCTop.SetToolTip(Me.FormFactorButton7, "mSata")
        Me.FormFactorButton7.UseVisualStyleBackColor = False
        '
        'FormFactorButton8
        '
        Me.FormFactorButton8.BackColor = System.Drawing.Color.Transparent
        Me.FormFactorButton8.BackgroundImage = CType(resources.GetObject("SFF_8.BackgroundImage"), System.Drawing.Image)
        Me.FormFactorButton8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormFactorButton8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormFactorButton8.Location = New System.Drawing.Point(667, 3)
        Me.FormFactorButton8.Name = "SFF_8"
        Me.FormFactorButton8.Size = New System.Drawing.Size(77, 69)
        Me.FormFactorButton8.TabIndex = 8
        Me.ToolTipCTCTop.SetToolTip(Me.FormFactorButton8, "M_2")
        Me.FormFactorButton8.UseVisualStyleBackColor = False
        '
        'FormFactorButton9
        '
        Me.FormFactorButton9.BackColor = System.Drawing.Color.Transparent
        Me.FormFactorButton9.BackgroundImage = CType(resources.GetObject("SFF_9.BackgroundImage"), System.Drawing.Image)
        Me.FormFactorButton9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormFactorButton9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormFactorButton9.Location = New System.Drawing.Point(750, 3)
        Me.FormFactorButton9.Name = "SFF_9"
        Me.FormFactorButton9.Size = New System.Drawing.Size(77, 69)
        Me.FormFactorButton9.TabIndex = 9
        Me.ToolTipCTCTop.SetToolTip(Me.FormFactorButton9, "PCIeBoard")
        Me.FormFactorButton9.UseVisualStyleBackColor = False
        '
        'FormFactorButton10
        '
        Me.FormFactorButton10.BackColor = System.Drawing.Color.Transparent
        Me.FormFactorButton10.BackgroundImage = CType(resources.GetObject("SFF_10.BackgroundImage"), System.Drawing.Image)
        Me.FormFactorButton10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FormFactorButton10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormFactorButton10.Location = New System.Drawing.Point(833, 3)
        Me.FormFactorButton10.Name = "SFF_10"
        Me.FormFactorButton10.Size = New System.Drawing.Size(77, 69)
        Me.FormFactorButton10.TabIndex = 10
        Me.ToolTipCTCTop.SetToolTip(Me.FormFactorButton10, "Dimm")
        Me.FormFactorButton10.UseVisualStyleBackColor = False
        '
        'Btn_ListDrives_Space
        '
        Me.Btn_ListDrives_Space.AutoSize = True
        Me.Btn_ListDrives_Space.BackColor = System.Drawing.Color.Transparent
        Me.Btn_ListDrives_Space.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ListDrives_Space.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_ListDrives_Space.FlatAppearance.BorderSize = 0
        Me.Btn_ListDrives_Space.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control
        Me.Btn_ListDrives_Space.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.Btn_ListDrives_Space.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ListDrives_Space.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ListDrives_Space.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ListDrives_Space.Location = New System.Drawing.Point(1257, 0)
        Me.Btn_ListDrives_Space.Margin = New System.Windows.Forms.Padding(33, 3, 33, 3)
        Me.Btn_ListDrives_Space.Name = "Btn_ListDrives_Space"
        Me.Btn_ListDrives_Space.Size = New System.Drawing.Size(11, 22)
        Me.Btn_ListDrives_Space.TabIndex = 10
        Me.Btn_ListDrives_Space.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ListDrives_Space.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTips.SetToolTip(Me.Btn_ListDrives_Space, "Expand")
        Me.Btn_ListDrives_Space.UseVisualStyleBackColor = False
        '
        'LBL_DisplayInfoOfSelected
        '
        Me.LBL_DisplayInfoOfSelected.BackColor = System.Drawing.Color.Transparent
        Me.LBL_DisplayInfoOfSelected.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBL_DisplayInfoOfSelected.Dock = System.Windows.Forms.DockStyle.Left
        Me.LBL_DisplayInfoOfSelected.Location = New System.Drawing.Point(166, 0)
        Me.LBL_DisplayInfoOfSelected.Name = "LBL_DisplayInfoOfSelected"
        Me.LBL_DisplayInfoOfSelected.Size = New System.Drawing.Size(269, 22)
        Me.LBL_DisplayInfoOfSelected.TabIndex = 15
        Me.LBL_DisplayInfoOfSelected.Text = "   Display Details of Selection "
        Me.LBL_DisplayInfoOfSelected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTips.SetToolTip(Me.LBL_DisplayInfoOfSelected, resources.GetString("LBL_DisplayInfoOfSelected.ToolTip"))
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Pnl_Main
        '
        Me.Pnl_Main.AutoSize = True
        Me.Pnl_Main.BackColor = System.Drawing.Color.DarkGray
        Me.Pnl_Main.Controls.Add(Me.Pnl_Center_Bottom)
        Me.Pnl_Main.Controls.Add(Me.Pnl_Center_Center)
        Me.Pnl_Main.Controls.Add(Me.Pnl_Center_TopBar)
        Me.Pnl_Main.Controls.Add(Me.Pnl_Detail)
        Me.Pnl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Main.Location = New System.Drawing.Point(0, 138)
        Me.Pnl_Main.Name = "Pnl_Main"
        Me.Pnl_Main.Size = New System.Drawing.Size(1268, 520)
        Me.Pnl_Main.TabIndex = 11
        '
        'Pnl_Center_Bottom
        '
        Me.Pnl_Center_Bottom.BackColor = System.Drawing.Color.Transparent
        Me.Pnl_Center_Bottom.BackgroundImage = CType(resources.GetObject("Pnl_Center_Bottom.BackgroundImage"), System.Drawing.Image)
        Me.Pnl_Center_Bottom.Controls.Add(Me.Pnl_Center_Bottom_Margin_Left)
        Me.Pnl_Center_Bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_Center_Bottom.Location = New System.Drawing.Point(0, 500)
        Me.Pnl_Center_Bottom.Name = "Pnl_Center_Bottom"
        Me.Pnl_Center_Bottom.Size = New System.Drawing.Size(935, 20)
        Me.Pnl_Center_Bottom.TabIndex = 22
        '
        'Pnl_Center_Bottom_Margin_Left
        '
        Me.Pnl_Center_Bottom_Margin_Left.BackColor = System.Drawing.Color.PapayaWhip
        Me.Pnl_Center_Bottom_Margin_Left.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pnl_Center_Bottom_Margin_Left.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pnl_Center_Bottom_Margin_Left.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Center_Bottom_Margin_Left.Name = "Pnl_Center_Bottom_Margin_Left"
        Me.Pnl_Center_Bottom_Margin_Left.Size = New System.Drawing.Size(59, 20)
        Me.Pnl_Center_Bottom_Margin_Left.TabIndex = 0
        '
        'Pnl_Center_Center
        '
        Me.Pnl_Center_Center.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Pnl_Center_Center.Controls.Add(Me.Panel13)
        Me.Pnl_Center_Center.Controls.Add(Me.MaterialTabs)
        Me.Pnl_Center_Center.Controls.Add(Me.Panel_CC_Margin_Left)
        Me.Pnl_Center_Center.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Center_Center.Location = New System.Drawing.Point(0, 56)
        Me.Pnl_Center_Center.Name = "Pnl_Center_Center"
        Me.Pnl_Center_Center.Size = New System.Drawing.Size(935, 464)
        Me.Pnl_Center_Center.TabIndex = 21
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.White
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel13.Location = New System.Drawing.Point(910, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(25, 464)
        Me.Panel13.TabIndex = 1
        '
        'MaterialTabs
        '
        Me.MaterialTabs.Controls.Add(Me.TPInfo)
        Me.MaterialTabs.Controls.Add(Me.TPBench)
        Me.MaterialTabs.Controls.Add(Me.TPOptimize)
        Me.MaterialTabs.Controls.Add(Me.TPUSN)
        Me.MaterialTabs.Controls.Add(Me.TPStats)
        Me.MaterialTabs.Controls.Add(Me.TPRanking)
        Me.MaterialTabs.Controls.Add(Me.TPLicense)
        Me.MaterialTabs.Depth = 0
        Me.MaterialTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaterialTabs.Location = New System.Drawing.Point(25, 0)
        Me.MaterialTabs.Margin = New System.Windows.Forms.Padding(0)
        Me.MaterialTabs.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialTabs.Name = "MTC"
        Me.MaterialTabs.SelectedIndex = 0
        Me.MaterialTabs.Size = New System.Drawing.Size(910, 464)
        Me.MaterialTabs.TabIndex = 20
        '
        'TPInfo
        '
        Me.TPInfo.BackColor = System.Drawing.Color.White
        Me.TPInfo.Controls.Add(Me.pnl_HideInfo)
        Me.TPInfo.Controls.Add(Me.Panel18)
        Me.TPInfo.Controls.Add(Me.materialRaisedButton1)
        Me.TPInfo.Location = New System.Drawing.Point(10, 47)
        Me.TPInfo.Margin = New System.Windows.Forms.Padding(7)
        Me.TPInfo.Name = "TPInfo"
        Me.TPInfo.Padding = New System.Windows.Forms.Padding(7)
        Me.TPInfo.Size = New System.Drawing.Size(890, 407)
        Me.TPInfo.TabIndex = 0
        Me.TPInfo.Text = "Info"
        '
        'pnl_HideInfo
        '
        Me.pnl_HideInfo.BackColor = System.Drawing.Color.DarkGray
        Me.pnl_HideInfo.Location = New System.Drawing.Point(3, 0)
        Me.pnl_HideInfo.Name = "pnl_HideInfo"
        Me.pnl_HideInfo.Size = New System.Drawing.Size(877, 778)
        Me.pnl_HideInfo.TabIndex = 18
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.Transparent
        Me.Panel18.Controls.Add(Me.Pnl_Centro_Centro)
        Me.Panel18.Controls.Add(Me.Pnl_MGrid)
        Me.Panel18.Controls.Add(Me.Panel19)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(7, 7)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(876, 393)
        Me.Panel18.TabIndex = 22
        '
        'Pnl_Centro_Centro
        '
        Me.Pnl_Centro_Centro.AutoScroll = True
        Me.Pnl_Centro_Centro.Controls.Add(Me.Pnl_SSD)
        Me.Pnl_Centro_Centro.Controls.Add(Me.Pnl_SSD_Title)
        Me.Pnl_Centro_Centro.Controls.Add(Me.Pnl_DetailedInfoCenter)
        Me.Pnl_Centro_Centro.Controls.Add(Me.Panel10)
        Me.Pnl_Centro_Centro.Controls.Add(Me.MaterialProgressBar2)
        Me.Pnl_Centro_Centro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Centro_Centro.Location = New System.Drawing.Point(0, 145)
        Me.Pnl_Centro_Centro.Name = "Pnl_Centro_Centro"
        Me.Pnl_Centro_Centro.Size = New System.Drawing.Size(876, 248)
        Me.Pnl_Centro_Centro.TabIndex = 5
        '
        'Pnl_SSD
        '
        Me.Pnl_SSD.AutoScroll = True
        Me.Pnl_SSD.Controls.Add(Me.Pnl_SSD_sub)
        Me.Pnl_SSD.Controls.Add(Me.SsdSpaceTopPanel)
        Me.Pnl_SSD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_SSD.Location = New System.Drawing.Point(0, 209)
        Me.Pnl_SSD.Name = "Pnl_SSD"
        Me.Pnl_SSD.Size = New System.Drawing.Size(876, 39)
        Me.Pnl_SSD.TabIndex = 26
        '
        'Pnl_SSD_sub
        '
        Me.Pnl_SSD_sub.Controls.Add(Me.Pnl_Sub_ChartRT)
        Me.Pnl_SSD_sub.Controls.Add(Me.Pnl_Col4)
        Me.Pnl_SSD_sub.Controls.Add(Me.Pnl_Col3)
        Me.Pnl_SSD_sub.Controls.Add(Me.Pnl_Col2)
        Me.Pnl_SSD_sub.Controls.Add(Me.Pnl_Col1)
        Me.Pnl_SSD_sub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_SSD_sub.Location = New System.Drawing.Point(0, 16)
        Me.Pnl_SSD_sub.Name = "Pnl_SSD_sub"
        Me.Pnl_SSD_sub.Size = New System.Drawing.Size(876, 23)
        Me.Pnl_SSD_sub.TabIndex = 26
        '
        'Pnl_Sub_ChartRT
        '
        Me.Pnl_Sub_ChartRT.AutoScroll = True
        Me.Pnl_Sub_ChartRT.Controls.Add(Me.Panel11)
        Me.Pnl_Sub_ChartRT.Controls.Add(Me.Chart_RealTime)
        Me.Pnl_Sub_ChartRT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Sub_ChartRT.Location = New System.Drawing.Point(551, 0)
        Me.Pnl_Sub_ChartRT.Name = "Pnl_Sub_ChartRT"
        Me.Pnl_Sub_ChartRT.Size = New System.Drawing.Size(325, 23)
        Me.Pnl_Sub_ChartRT.TabIndex = 21
        '
        'Panel11
        '
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel11.Location = New System.Drawing.Point(0, 200)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(287, 52)
        Me.Panel11.TabIndex = 27
        '
        'Chart_RealTime
        '
        Me.Chart_RealTime.BackColor = System.Drawing.Color.Transparent
        ChartArea2.BackColor = System.Drawing.Color.Transparent
        ChartArea2.Name = "ChartArea1"
        Me.Chart_RealTime.ChartAreas.Add(ChartArea2)
        Legend2.BackColor = System.Drawing.Color.Transparent
        Legend2.Name = "Legend1"
        Me.Chart_RealTime.Legends.Add(Legend2)
        Me.Chart_RealTime.Location = New System.Drawing.Point(0, 0)
        Me.Chart_RealTime.Margin = New System.Windows.Forms.Padding(0)
        Me.Chart_RealTime.Name = "Chart_RealTime"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chart_RealTime.Series.Add(Series2)
        Me.Chart_RealTime.Size = New System.Drawing.Size(287, 200)
        Me.Chart_RealTime.TabIndex = 26
        Me.Chart_RealTime.Text = "Chart4"
        '
        'Pnl_Col4
        '
        Me.Pnl_Col4.Controls.Add(Me.MaterialLabel5)
        Me.Pnl_Col4.Controls.Add(Me.PslcLabel)
        Me.Pnl_Col4.Controls.Add(Me.MLBL_Special8_Val)
        Me.Pnl_Col4.Controls.Add(Me.MLBL_Special7_Val)
        Me.Pnl_Col4.Controls.Add(Me.MLBL_Special6_Val)
        Me.Pnl_Col4.Controls.Add(Me.MLBL_Special5_Val)
        Me.Pnl_Col4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pnl_Col4.Location = New System.Drawing.Point(403, 0)
        Me.Pnl_Col4.Name = "Pnl_Col4"
        Me.Pnl_Col4.Size = New System.Drawing.Size(148, 23)
        Me.Pnl_Col4.TabIndex = 20
        '
        'MaterialLabel5
        '
        Me.MaterialLabel5.Depth = 0
        Me.MaterialLabel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.MaterialLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MaterialLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaterialLabel5.Location = New System.Drawing.Point(0, 125)
        Me.MaterialLabel5.MouseState = MaterialSkin.MouseState.HOVER
        Me.MaterialLabel5.Name = "MaterialLabel5"
        Me.MaterialLabel5.Size = New System.Drawing.Size(148, 10)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
