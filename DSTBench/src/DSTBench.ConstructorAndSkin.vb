' Sets up the main benchmark form's starting state, applies one of two visual skins, and resolves
' the drive chosen for a benchmark to its disk, partition and a numeric format code. The
' constructor fills every field with a neutral value before the designer code builds the controls.
' SetSkin is the single pass that restyles the form: it loads images from a folder named after the
' active skin and picks fonts, colours and text rendering per skin. Btn_SetSkin flips the skin and
' calls SetSkin, and tiHideMGridScrollBar later finishes the switch. In the Dark skin with
' MaximizeBox off, WndProc keeps the window from being moved or maximized.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Threading.Thread
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports MaterialSkin
Imports System.Runtime.InteropServices
Imports Skinning
Imports Skinning.SkinManager
Imports System.Security.Permissions

Partial Public Class DSTBench
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Every field gets its value before InitializeComponent runs, so any handler raised while
        ' the designer code creates and configures controls already sees these defaults rather
        ' than unset state.
        DefenderException = False
        WFResizing = False
        DeviceCell_c = New List(Of DeviceCell)()
        TotalPhysicalsize = 0L
        TotalPhysicalUsed = 0L
        TotalVolumes = 0
        TotalLogicalVolumes = 0
        TotalLogicalSize = 0L
        TotalLogicalUsed = 0L
        TotalLogicalFree = 0L
        TotalHiddenSize = 0L
        TotalPhysicalChilds = Nothing
        TotalLogicalChilds = Nothing
        TotalPartitionChilds = Nothing
        TotalDrivesChilds = Nothing
        TotalLetters = ""
        TotalPartitionsSize = 0L
        CurrentPerformanceDriveIndex = 0
        DiskTimer = Nothing
        ActiveCounter = Nothing
        ReadCounter = Nothing
        WriteCounter = Nothing
        ' The -1 values in this constructor lie outside the range of a row or drive index and of a
        ' non-negative measurement, so they can be told apart from real data.
        TrackedDriveIndex = -1
        CurrentCommandIndex = 0
        Started = False
        CustomSize = 0
        CustomQueue = 0
        CustomThreads = 0
        CustomCpus = 0
        IsDefaultDSTPreset = True
        Initialized = False
        FlagCustomSizeReset = False
        prsID = "0"
        proID = "0"
        dba_dbd_env_ID_Existente_u_Obtenido = 0L
        materialSkinManager = MaterialSkin.MaterialSkinManager.Instance
        Pnl_BottomCnt_Collapsed = False
        Pnl_BottomCnt_Maximized = False
        IsPnl_BottomCntOpen = False
        _SelectAll = True
        MY_CmdBW = New List(Of List(Of Double))()
        MY_CmdIOPS = New List(Of List(Of Double))()
        MY_CmdLat = New List(Of List(Of Double))()
        MY_CmdBW_ms = New List(Of List(Of Double))()
        MY_CmdIOPS_ms = New List(Of List(Of Double))()
        MY_CmdLat_ms = New List(Of List(Of Double))()
        ' A ConcurrentQueue can be filled from other threads while BenchTimer, a Windows Forms
        ' timer, ticks on the UI thread every 100 ms once it is enabled.
        BenchQueue = New System.Collections.Concurrent.ConcurrentQueue(Of String)()
        BenchQueueArgs = ""
        BenchTimer = New System.Windows.Forms.Timer() With {.Interval = 100}
        DrainingBatch = False
        RealtimeBWList = New List(Of Double)()
        RealtimeIOPSList = New List(Of Double)()
        RealtimeLatList = New List(Of Double)()
        RealtimeBWMinList = New List(Of Double)()
        RealtimeBWMaxList = New List(Of Double)()
        RealtimeIOPSMinList = New List(Of Double)()
        RealtimeIOPSMaxList = New List(Of Double)()
        RealtimeLatMinList = New List(Of Double)()
        RealtimeLatMaxList = New List(Of Double)()
        parsedBWWrite = 0.0
        parsedBWRead = 0.0
        parsedIOPS_Read = 0.0
        parsedIOPS_Write = 0.0
        EsMomentoDeCalculoAVG = False
        IsLat_Read1_or_Write2 = 0
        parsedLat_R = -1.0
        parsedLat_w = -1.0
        EsMomentoDeCalculoAVG_Lat = False
        LastLayoutSet = False
        BenchHasRead = False
        BenchHasReadLine = ""
        BenchHasWrite = False
        BenchHasWriteLine = ""
        R_or_W_or_RW = ""
        LastRowIndexFound = -1
        ETA = -1
        TotalTime = -1
        FlagLogin = False
        PressedLogin = False
        RAMLatency = 0
        RAMBandwidth = 0
        FlagToSetColors_Chart_RealTime = True
        CMDInserted = False
        source_TabPageMediumType_BackgroundImage = Nothing
        source_TabPageMediumType_FlowLayoutPanel_BackgroundImage = Nothing
        source_TabPageMediumType_PanelRight_BackgroundImage = Nothing
        UP_LastJobMs = New List(Of Long)()
        UP_CmdStartMs = New List(Of Long)()
        UP_Row = -1
        UP_Pending = False
        UP_BW = -1.0
        UP_IOPS = -1.0
        UP_Ms = 0L
        UP_LastLat = 0.0
        RankingWB = Nothing
        RankingLnk = Nothing
        RankingModernUrl = ""
        ' Layout is suspended before the designer code adds controls, so layout passes wait until
        ' ResumeLayout is called on this form.
        Me.SuspendLayout()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Every image comes from Application.StartupPath/skins/&lt;skin name&gt;/, with the folder
    ''' named by the enum member name. All work runs inside one Try with an empty Catch. A missing
    ''' file or a failed cast ends the pass silently, and every later step is skipped. The flag
    ''' parameter is not read.
    ''' </summary>
    Public Sub SetSkin(Optional flag As Boolean = True)
        Try
            SetCustomFonts()
            If CurrentSkin = skn_e_SkinName.Standard Then
                MaximizeBox = True
                FormBorderStyle = FormBorderStyle.Sizable
            Else
                MaximizeBox = False
                FormBorderStyle = FormBorderStyle.FixedDialog
            End If
            ' The preview shows the skin the toggle button would switch to, because 1 -
            ' CurrentSkin is the same expression Btn_SetSkin_Click uses to flip the skin.
            PicSkin.BackgroundImage = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), CByte(1 - CurrentSkin)) & "/SkinPreview.png")
            ' These three originals are captured only on the first call, before any skin image
            ' replaces them, so later calls cannot overwrite them with skinned images.
            If IsNothing(source_TabPageMediumType_BackgroundImage) Then source_TabPageMediumType_BackgroundImage = TabPageMediumType.BackgroundImage
            If IsNothing(source_TabPageMediumType_FlowLayoutPanel_BackgroundImage) Then source_TabPageMediumType_FlowLayoutPanel_BackgroundImage = TabPageMediumType_FlowLayoutPanel.BackgroundImage
            If IsNothing(source_TabPageMediumType_PanelRight_BackgroundImage) Then source_TabPageMediumType_PanelRight_BackgroundImage = TabPageMediumType_PanelRight.BackgroundImage
            source_Chart_Realtime_Height = Chart_RealTime.Height
            MySkin = New SkinManager(AppContext.BaseDirectory, CurrentSkin)
            MySkin.ChangeSkin(Me)
            SetDCBackgrounds()
            ToogleOnOffFooterIcon(True)
            If MySkin.SkinName = skn_e_SkinName.Standard Then
                Btn_DisplayInfo.Text = "Display from selected devices"
                TabPageMediumType.BackgroundImage = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), MySkin.SkinName) & "/TabPageMediumType.png")
                TabPageMediumType.BackgroundImageLayout = ImageLayout.Tile
                lineaNegra.Hide()
            Else
                Btn_DisplayInfo.Text = "    .Displayinfo."
                TabPageMediumType.BackgroundImage = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), MySkin.SkinName) & "/TabPageMediumType.png")
                TabPageMediumType_FlowLayoutPanel.BackgroundImage = Nothing
                TabPageMediumType_PanelRight.BackgroundImage = Nothing
                TapaBordeCTC()
                lineaNegra.Show()
            End If
            MTSelector1.BackgroundImage = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), MySkin.SkinName) & "/MTSelector1.png")
            ' The list is built once, with one zero per button present at that time. Buttons added
            ' later get no entry.
            If IsNothing(BS_TPMT) Then
                BS_TPMT = New List(Of Byte)()
                ' Iterating Controls as Button casts each child. Any child control that is not a
                ' Button throws, which aborts the rest of SetSkin through the Catch.
                For Each btn As Button In TabPageMediumType_FlowLayoutPanel.Controls
                    BS_TPMT.Add(0)
                Next
            End If
            For Each btn As Button In TabPageMediumType_FlowLayoutPanel.Controls
                If MySkin.SkinName = skn_e_SkinName.Standard Then
                    btn.BackColor = Color.White
                    btn.FlatStyle = FlatStyle.Standard
                    btn.BackgroundImage = Nothing
                Else
                    btn.BackColor = Color.Transparent
                    btn.FlatStyle = FlatStyle.Popup
                    btn.BackgroundImage = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), MySkin.SkinName) & "/Top_Button.gif")
                End If
            Next
            If MySkin.SkinName = skn_e_SkinName.Standard Then
                Panel19.BackgroundImage = Nothing
                Panel13.Visible = True
                MaterialTabs.DrawMode = TabDrawMode.Normal
                MaterialTabs.Region = Nothing
                MLBL_Info_1.ForeColor = Color.Black
                Lbl_Hiddens.ForeColor = Color.Black
                TPInfo.BackgroundImage = Nothing
            Else
                Panel13.Visible = False
                MaterialTabs.DrawMode = TabDrawMode.OwnerDrawFixed
                ' The tab control is clipped to TPInfo's rectangle, so nothing of the control
                ' outside that page area is painted in this skin.
                MaterialTabs.Region = New Drawing.Region(New RectangleF(TPInfo.Left, TPInfo.Top, TPInfo.Width, TPInfo.Height))
                TPInfo.BackgroundImageLayout = ImageLayout.Stretch
                TPInfo.BackgroundImage = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), MySkin.SkinName) & "/Panel19.png")
                MLBL_Info_1.ForeColor = Color.WhiteSmoke
                Lbl_Hiddens.ForeColor = Color.WhiteSmoke
            End If
            SetSkinTPLicense()
            SetSkinTPBench()
            If MySkin.SkinName = skn_e_SkinName.Standard Then
                MLBL_Info_1.UseCompatibleTextRendering = False
                Lbl_Hiddens.UseCompatibleTextRendering = False
                ' Restores the fonts saved by the non-Standard branch. If Standard is applied
                ' before that branch has ever run, these fields are still Nothing.
                MLBL_Info_1.Font = source_MLBL_Info_1_font
                Lbl_Hiddens.Font = source_Lbl_Hiddens_font
                For Each dc As DeviceCell In DeviceCell_c
                    dc.Lbl_Group1_Right.UseCompatibleTextRendering = False
                Next
            Else
                ' The original fonts are saved only once, before EngravedFont first replaces them,
                ' so switching back to Standard can restore them.
                If IsNothing(source_Lbl_Hiddens_font) Then source_Lbl_Hiddens_font = Lbl_Hiddens.Font
                If IsNothing(source_MLBL_Info_1_font) Then source_MLBL_Info_1_font = MLBL_Info_1.Font
                MLBL_Info_1.UseCompatibleTextRendering = True
                Lbl_Hiddens.UseCompatibleTextRendering = True
                MLBL_Info_1.Font = EngravedFont
                Lbl_Hiddens.Font = EngravedFont
                For Each dc As DeviceCell In DeviceCell_c
                    dc.Lbl_Group1_Right.UseCompatibleTextRendering = True
                    dc.Lbl_Group1_Right.Font = EngravedFont
                Next
            End If
            ' Setting None first means the Nonclickable assignment is a real change even when the
            ' style was already Nonclickable, so the header style is applied again.
            MGrid.HeaderStyle = ColumnHeaderStyle.None
            MGrid.HeaderStyle = ColumnHeaderStyle.Nonclickable
            If MySkin.SkinName = skn_e_SkinName.Standard Then
                MGrid.HeaderBackground = Nothing
                MGrid.RowAlternateBackground = Nothing
                MGrid.RowBackground = Nothing
            Else
                MGrid.RowAlternateBackground = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), MySkin.SkinName) & "/RowP.png")
                MGrid.RowBackground = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), MySkin.SkinName) & "/RowI.png")
                MGrid.HeaderBackground = MGrid.RowBackground
                MGrid.BackgroundImageTiled = True
                MGrid.BackgroundImage = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), MySkin.SkinName) & "/Panel19.png")
                ' The timer hides the grid scroll bars after this pass and then turns itself off.
                tiHideMGridScrollBar.Enabled = True
            End If
            If MySkin.SkinName = skn_e_SkinName.Standard Then
                Pnl_Centro_Centro.BackgroundImage = Nothing
                Pnl_DetailedInfoCenter.BackgroundImage = Nothing
                Panel10.BackgroundImage = Nothing
                ' The same ten panels are restyled in both branches. Only direct Label children
                ' are affected, and labels nested deeper inside these panels keep their colours.
                For Each lbl As Label In New Panel() {Panel14, Panel20, Panel22, Panel25, Panel21, Pnl_Details_Col6, Pnl_Col1, Pnl_Col2, Pnl_Col3, Pnl_Col4}.SelectMany(Function(p As Panel) p.Controls.OfType(Of Label)())
                    lbl.ForeColor = Color.Black
                    lbl.UseCompatibleTextRendering = False
                Next
                MLBL_Volumes.ForeColor = Color.Black
                MLBL_Partitions.ForeColor = Color.Black
                MLBL_Letters.ForeColor = Color.Black
                LBL_DetailsOf.ForeColor = Color.Black
                MLBL_Volumes.UseCompatibleTextRendering = False
                MLBL_Partitions.UseCompatibleTextRendering = False
                MLBL_Letters.UseCompatibleTextRendering = False
                LBL_DetailsOf.UseCompatibleTextRendering = False
                Chart_Bench_Realtime.Legends(0).ForeColor = Color.Black
                Chart_Bench_Realtime.Series(0).LabelForeColor = Color.Black
                Chart_RealTime.Legends(0).ForeColor = Color.Black
                Chart_RealTime.Series(0).LabelForeColor = Color.Black
            Else
                Pnl_Centro_Centro.BackgroundImage = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), MySkin.SkinName) & "/Pnl_Centro_Centro.png")
                Pnl_Centro_Centro.BackgroundImageLayout = ImageLayout.Stretch
                Pnl_DetailedInfoCenter.BackgroundImage = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), MySkin.SkinName) & "/Pnl_DetailedInfoCenterb.png")
                Pnl_DetailedInfoCenter.BackgroundImageLayout = ImageLayout.Tile
                Panel10.BackgroundImage = Image.FromFile(Application.StartupPath & "/skins/" & [Enum].GetName(GetType(skn_e_SkinName), MySkin.SkinName) & "/Panel10b.png")
                Panel10.BackgroundImageLayout = ImageLayout.Tile
                For Each lbl As Label In New Panel() {Panel14, Panel20, Panel22, Panel25, Panel21, Pnl_Details_Col6, Pnl_Col1, Pnl_Col2, Pnl_Col3, Pnl_Col4}.SelectMany(Function(p As Panel) p.Controls.OfType(Of Label)())
                    lbl.ForeColor = Color.White
                    lbl.UseCompatibleTextRendering = True
                    lbl.Font = EngravedFont
                Next
                MLBL_Volumes.UseCompatibleTextRendering = True
                MLBL_Partitions.UseCompatibleTextRendering = True
                MLBL_Letters.UseCompatibleTextRendering = True
                LBL_DetailsOf.UseCompatibleTextRendering = True
                MLBL_Volumes.ForeColor = Color.WhiteSmoke
                MLBL_Partitions.ForeColor = Color.WhiteSmoke
                MLBL_Letters.ForeColor = Color.WhiteSmoke
                LBL_DetailsOf.ForeColor = Color.WhiteSmoke
                MLBL_Volumes.Font = EngravedFont
                MLBL_Partitions.Font = EngravedFont
                MLBL_Letters.Font = EngravedFont
                LBL_DetailsOf.Font = EngravedFont
                Chart_Bench_Realtime.Legends(0).ForeColor = Color.White
                Chart_Bench_Realtime.Series(0).LabelForeColor = Color.White
                Chart_RealTime.Legends(0).ForeColor = Color.White
                Chart_RealTime.Series(0).LabelForeColor = Color.White
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_SetSkin_Click(sender As Object, e As EventArgs) Handles Btn_SetSkin.Click
        ' The skin is toggled arithmetically, so this works only while the enum has two members
        ' with values 0 and 1. For example, 0 becomes 1 and 1 becomes 0.
        CurrentSkin = CType(1 - CurrentSkin, skn_e_SkinName)
        SetSkin(True)
        FlagToSetColors_Chart_RealTime = True
        ' The button stays hidden until tiHideMGridScrollBar ticks, which blocks a second switch
        ' while the first is still settling.
        Btn_SetSkin.Visible = False
        tiHideMGridScrollBar.Enabled = True
    End Sub

    Private Sub Btn_DisplayInfo_MouseMove(sender As Object, e As MouseEventArgs) Handles Btn_DisplayInfo.MouseMove
        ' Only the Dark skin gets a hover colour. MouseLeave sets it back to Gray, and the
        ' Standard skin's colour is never touched.
        If MySkin.SkinName = skn_e_SkinName.Dark Then Btn_DisplayInfo.ForeColor = Color.AntiqueWhite
    End Sub

    Private Sub Btn_DisplayInfo_MouseLeave(sender As Object, e As EventArgs) Handles Btn_DisplayInfo.MouseLeave
        If MySkin.SkinName = skn_e_SkinName.Dark Then Btn_DisplayInfo.ForeColor = Color.Gray
    End Sub

    ''' <summary>
    ''' Loads a PNG into a bitmap plus a pixel pointer, stores it in GpuEngine under its path, then
    ''' reads it back by that same key. The width, height and the integer kept in the bitmap's Tag
    ''' are passed back with the read. Because bmp is reassigned, the original bitmap is no longer
    ''' referenced after the round trip.
    ''' </summary>
    Public Sub TestGPUEngine()
        Dim bmp As Bitmap
        Dim pixelPtr As IntPtr
        Dim imagePath As String = "C:\misimagenes\miimagen.png"
        bmp = PreloadPngToBitmap(imagePath, pixelPtr)
        Dim tagValue As Integer = CInt(bmp.Tag)
        GpuEngine.SaveToGpu(imagePath, bmp, pixelPtr)
        bmp = GpuEngine.GetFromGpu(imagePath, bmp.Width, bmp.Height, tagValue)
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H2000000 is WS_EX_COMPOSITED, which double-buffers the painting of the window and
            ' all its child controls together, reducing flicker when skins redraw many controls.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
#Region "RESIZES"
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' All of these filters apply only when MaximizeBox is off and the Dark skin is active. In
        ' the Standard skin every message goes straight to the base handler.
        If MaximizeBox = False And CurrentSkin = skn_e_SkinName.Dark Then
            If m.Msg = &HA3 Then ' WM_NCLBUTTONDBLCLK
                ' Swallowing a non-client double-click stops the caption double-click from
                ' maximizing or restoring the window.
                Return
            End If
            If m.Msg = &H112 Then ' WM_SYSCOMMAND
                ' The low four bits of a WM_SYSCOMMAND wParam are used internally by Windows, so
                ' they are masked off before comparing. &HF010 is SC_MOVE, so moving the window
                ' from the system menu or keyboard is blocked.
                Dim command As Int32 = m.WParam.ToInt32() And &HFFF0
                If command = &HF010 Then
                    Return
                End If
            End If
            If m.Msg = &HA1 Then ' WM_NCLBUTTONDOWN
                Dim hitTestValue = m.WParam.ToInt32()
                ' Hit-test value 2 is HTCAPTION, so a press on the title bar never reaches the
                ' base handler and the window cannot be dragged.
                If hitTestValue = 2 Then
                    Return
                End If
            End If
            If m.Msg = &H46 Then '' WM_WINDOWPOSCHANGING
                If Me.WindowState = FormWindowState.Maximized Then
                    ' The WINDOWPOS is copied out of lParam, edited, and written back to the same
                    ' memory. Windows reads the changed size from there once the base handler
                    ' passes the message on.
                    Dim position As NativeMethods.WINDOWPOS = CType(Marshal.PtrToStructure(m.LParam, GetType(NativeMethods.WINDOWPOS)), NativeMethods.WINDOWPOS)
                    ' Flag 1 is SWP_NOSIZE. The size is forced to the primary screen only
                    ' when the pending change would resize a window that is already maximized.
                    If Not ((position.flags And 1) <> 0) Then
                        position.cx = Screen.PrimaryScreen.Bounds.Width
                        position.cy = Screen.PrimaryScreen.Bounds.Height
                        Marshal.StructureToPtr(position, m.LParam, True)
                    End If
                End If
            End If
        End If
        MyBase.WndProc(m)
    End Sub
#End Region


    Private Sub tiHideMGridScrollBar_Tick(sender As Object, e As EventArgs) Handles tiHideMGridScrollBar.Tick
        ' One-shot timer: it runs the skin follow-up once, makes the toggle available again, and
        ' disables itself.
        HideScrollsMaterialGrid()
        Btn_SetSkin.Visible = True
        tiHideMGridScrollBar.Enabled = False
    End Sub
    Private Sub Chk_Cfg_AutoLogin_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Cfg_AutoLogin.CheckedChanged
        ' The label's visibility simply mirrors the checkbox state on every change.
        If Chk_Cfg_AutoLogin.Checked = True Then Lbl_AutoLogin.Visible = True Else Lbl_AutoLogin.Visible = False
    End Sub

    Private Sub Pnl_MGrid_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Function GetSelectedBenchLetter() As Char
        ' Takes the text before the first "|", then strips spaces and colons. For example, "c: |
        ' Data" becomes "c", and the function returns 'C'. A null selection, or an empty first
        ' segment, throws instead of returning.
        Dim letterText As String = CMB_Drives.SelectedItem.ToString().Split("|"c)(0).Trim().Replace(" ", "").Replace(":", "")
        Return Char.ToUpper(letterText(0))
    End Function

    Private Function GetDsdByLetter(L As Char) As BenchData.Disk
        ' Returns the first disk whose letter list contains L. Only the stored letter is
        ' upper-cased, so callers must pass L in upper case, as GetSelectedBenchLetter does.
        ' Returns Nothing when no disk owns the letter.
        For Each drive As BenchData.Disk In _diskList
            For Each letter As Char In drive.dsd_DriveLettersByPhysicalDevice
                If Char.ToUpper(letter) = L Then Return drive
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Walks every volume, then each of its partitions, then the letters that partition maps to.
    ''' The first match is written to P and stops the search. P is left unchanged when the result is
    ''' False. Volumes with no partition list are skipped.
    ''' </summary>
    Private Function GetLetterPartition(D As BenchData.Disk, L As Char, ByRef P As BenchData.Disk.PARTITION_INFORMATION_EX) As Boolean
        For Each vol As BenchData.Disk.dsd_LogicalVolumen In D.dsd_LogicalVolumes
            If vol.LogicalVolumePartitions Is Nothing Then Continue For
            For Each part As BenchData.Disk.PARTITION_INFORMATION_EX In vol.LogicalVolumePartitions
                For Each letter As Char In BenchData.Disk.GetDriveLettersForPartitionOfVolume(part, D.dsd_PhysicalDriveIndex, vol.VolumeGUID)
                    If Char.ToUpper(letter) = L Then
                        P = part
                        Return True
                    End If
                Next
            Next
        Next
        Return False
    End Function

    Private Function PfoIdFromMbrType(mbrType As Byte) As Byte
        ' Several input codes collapse onto one output: 4, 6 and 14 give 4, 5 and 15 give 5, and
        ' 11 and 12 give 8. Any code not listed returns 0.
        Select Case mbrType
            Case 0
                Return 0
            Case 1
                Return 1
            Case 4, 6, 14
                Return 4
            Case 5, 15
                Return 5
            Case 7
                Return 7
            Case 11, 12
                Return 8
            Case 66
                Return 66
            Case 128
                Return 128
            Case 192
                Return 192
        End Select
        Return 0
    End Function

    Private Function GetPartitionFormatID(found As Boolean, P As BenchData.Disk.PARTITION_INFORMATION_EX, fmt As String) As Byte
        ' A partition's own type byte is used only when the partition was found, its style is 0
        ' (MBR in the Windows partition style enumeration), and the first byte of the union is
        ' non-zero. Otherwise the file system name decides. For example, a GPT partition formatted
        ' "exFAT" is upper-cased to "EXFAT" and gets 7.
        If found AndAlso P.PartitionStyle = 0 AndAlso P.PartitionInfoUnion IsNot Nothing AndAlso P.PartitionInfoUnion.Length > 0 AndAlso P.PartitionInfoUnion(0) <> 0 Then
            Return PfoIdFromMbrType(P.PartitionInfoUnion(0))
        Else
            Select Case fmt.ToUpper()
                Case "NTFS", "EXFAT", "REFS"
                    Return 7
                Case "FAT32"
                    Return 8
                Case "FAT"
                    Return 4
                Case Else
                    Return 0
            End Select
        End If
    End Function

    Private Function GetDriveFormat(L As Char) As String
        Try
            ' DriveInfo accepts a bare letter. Any failure, such as a drive that is not ready or
            ' not present, returns an empty string instead of throwing.
            Return New DriveInfo(L.ToString()).DriveFormat
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub NotUploadCauseCommandMissingData()
        ' Only writes to the console. No state is changed and nothing is shown to the user.
        Console.WriteLine("Last bench was not recorded as some command line data was missing. Get the app not in background while running.")
    End Sub

End Class
