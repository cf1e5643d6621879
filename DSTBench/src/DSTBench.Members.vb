Imports System.IO
Imports Microsoft.Win32
Imports Skinning.SkinManager

Partial Public Class DSTBench
    Inherits Form

#Region "State"
    Private materialSkinManager As MaterialSkin.MaterialSkinManager
    Private CurrentSkin As skn_e_SkinName
    Private dst As BenchData.dst
    Private dba_dbd As New BenchData.BenchUser
    Private dba_dbd_env_ID_Existente_u_Obtenido As Long
    Private Started, Initialized, WFResizing, CMDInserted As Boolean
    Private IsPnl_BottomCntOpen, Pnl_BottomCnt_Collapsed, Pnl_BottomCnt_Maximized, _SelectAll As Boolean
    ' The bottom panel's designed height, taken at the first layout.
    Private Pnl_BottomCnt_NormalHeight As Integer
    Private DeviceCell_c As List(Of DeviceCell)
    Private DeviceCellChecksWithoutFilter As List(Of Boolean)

    Private TotalPhysicalsize, TotalPhysicalUsed, TotalLogicalSize, TotalLogicalUsed, TotalLogicalFree, TotalHiddenSize, TotalPartitionsSize As Long
    Private TotalVolumes, TotalLogicalVolumes As Integer
    Private TotalPhysicalChilds As List(Of Integer)
    Private TotalLogicalChilds, TotalPartitionChilds, TotalDrivesChilds As List(Of String)
    Private TotalLetters As String

    Private CurrentPerformanceDriveIndex, CurrentCommandIndex As Integer
    Private CustomQueue, CustomThreads, CustomCpus As Byte
    Private MaxBW, MaxIOPS, MaxLat As List(Of Double)
    Private RealtimeBWMinList, RealtimeBWMaxList, RealtimeIOPSMinList, RealtimeIOPSMaxList, RealtimeLatMinList, RealtimeLatMaxList As List(Of Double)
    Private parsedBWRead, parsedBWWrite, parsedIOPS_Read, parsedIOPS_Write, parsedLat_R, parsedLat_w As Double
    Private EsMomentoDeCalculoAVG, EsMomentoDeCalculoAVG_Lat As Boolean
    Private IsLat_Read1_or_Write2 As Byte
    Private LastLayoutSet, BenchHasRead, BenchHasWrite As Boolean
    Private BenchHasReadLine, BenchHasWriteLine, R_or_W_or_RW As String
    Private RAMLatency, RAMBandwidth As Double
    Private BS_TPMT As List(Of Byte)

    Private source_TabPageMediumType_BackgroundImage, source_TabPageMediumType_FlowLayoutPanel_BackgroundImage, source_TabPageMediumType_PanelRight_BackgroundImage As Image
    Private source_MLBL_Info_1_font, source_Lbl_Hiddens_font As Font
    Private source_Chart_Realtime_Height As Integer

    ''' <summary>True when the bench service answers, so results can be uploaded.</summary>
    Private ReadOnly Property IsInternet As Boolean
        Get
            Return BenchData.ServiceClient.IsInternet()
        End Get
    End Property
#End Region

#Region "Start"
    ''' <summary>
    ''' Until a licence is confirmed the program runs as the demo: only the General profile and
    ''' the WriteAndRead mode can be chosen.
    ''' </summary>
    Private Sub CheckDemoProtection()
        CBI_Bench_Profile.Enabled = False
        CBI_Bench_Mode.Visible = False
    End Sub

    ''' <summary>
    ''' Fits the window into the screen's working area when the screen is smaller than the window.
    ''' </summary>
    Private Sub CheckResolution()
        Dim area As Rectangle = Screen.FromControl(Me).WorkingArea
        If Width > area.Width OrElse Height > area.Height Then
            Console.WriteLine("The screen is smaller than the window (" & area.Width & "x" & area.Height & "), the window is fitted to it")
            Bounds = New Rectangle(area.Location, New Size(Math.Min(Width, area.Width), Math.Min(Height, area.Height)))
        End If
    End Sub

    ''' <summary>
    ''' The first look: the window centred, the drive list at its designed height and its buttons
    ''' with the images of the current state and skin.
    ''' </summary>
    Private Sub Design()
        CenterToScreen()
        SetUIElmPos(True, False)
    End Sub

    ''' <summary>
    ''' Settings into the controls: the CFG checkboxes, the saved login for AutoLogin, the custom
    ''' size, the bench service address, the machine's registered ID and, with AutoSkin, the last
    ''' skin.
    ''' </summary>
    Private Sub LoadSettings()
        BenchData.ServiceClient.ServiceUrl = My.Settings.BenchServiceUrl
        Chk_Cfg_AutoLogin.Checked = My.Settings.Chk_Cfg_AutoLogin
        Chk_Cfg_AutoSkin.Checked = My.Settings.Chk_Cfg_AutoSkin
        Chk_Cfg_LastPositionAndSize.Checked = My.Settings.Chk_Cfg_LastPositionAndSize
        CustomSize = My.Settings.CustomSize
        If CustomSize > 0 Then CMB_Size.Items.Item(CMB_Size.Items.Count - 1) = CType(CustomSize, String) & " GB"
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryKeyPath)
            If key IsNot Nothing Then Long.TryParse(CStr(key.GetValue("dba_dbd_env_ID", "0")), dba_dbd_env_ID_Existente_u_Obtenido)
        End Using
        If Chk_Cfg_AutoSkin.Checked AndAlso Btn_SetSkin.Enabled AndAlso My.Settings.LastSkin >= 0 Then
            CurrentSkin = CType(My.Settings.LastSkin, skn_e_SkinName)
            SetSkin(True)
        End If
    End Sub

    ''' <summary>
    ''' After a login: keeps the user it gave and shows the machine's serial and its public and
    ''' private IP on the licence tab.
    ''' </summary>
    Private Sub FillDesign()
        dba_dbd = Database.dbd_User
        MLBL_ComputerSerial.Text = BenchData.CultureConfig.ComputerSerial
        MLBL_PPIP.Text = dba_dbd.dba_dbd_PublicIP & " / " & dba_dbd.dba_dbd_PrivateIP
    End Sub

    ''' <summary>
    ''' Logs in with the typed email and password (an empty email logs in as guest) and shows the
    ''' service's answer. Only when both the database and the program's own licence come back
    ''' licensed does the program go on to Initialize. Auto-login calls this with Nothing as e.
    ''' </summary>
    Private Sub MBTN_GetLicense_Step1_Click(sender As Object, e As EventArgs) Handles MBTN_GetLicense_Step1.Click
        Dim email As String = MTXT_Email.Text.Trim
        Dim password As String = MTXT_Pass.Text
        If email = "" Then
            email = GuestEmail
            password = GuestPassword
        End If
        LBL_Error.Text = ""
        MBTN_GetLicense_Step1.Enabled = False
        Cursor = Cursors.WaitCursor
        Try
            Database = New BenchData.BenchDatabase(email, password)
            dst = New BenchData.dst(email, password)
            FillDesign()
        Finally
            Cursor = Cursors.Default
            MBTN_GetLicense_Step1.Enabled = True
        End Try
        If Database.dbd_myLicense = BenchData.BenchDatabase.dbd_e_License.NOLicensed OrElse dst.dst_myLicense = BenchData.dst.dst_e_License.NOLicensed Then
            If BenchData.ServiceClient.IsInternet() Then
                LBL_Error.Text = String.Format(Txt_LicenceRefused, If(email = GuestEmail, Txt_Guest, email), Database.dbd_myLicense, dst.dst_myLicense)
            Else
                LBL_Error.Text = String.Format(Txt_ServiceUnreachable, BenchData.ServiceClient.ServiceUrl)
            End If
            Exit Sub
        End If
        PressedLogin = True
        Initialize()
    End Sub

    ''' <summary>
    ''' Restores the window's last position and size (Save False) or keeps the present ones (Save
    ''' True), when "Last Position and Size on Start" is checked. A saved place off every screen is
    ''' not restored.
    ''' </summary>
    Private Sub SetPositionAndSize(Save As Boolean)
        If Not Chk_Cfg_LastPositionAndSize.Checked Then Exit Sub
        If Save Then
            If WindowState = FormWindowState.Normal Then My.Settings.LastBounds = Bounds
        ElseIf Not My.Settings.LastBounds.IsEmpty AndAlso Screen.AllScreens.Any(Function(s) s.WorkingArea.IntersectsWith(My.Settings.LastBounds)) Then
            Bounds = My.Settings.LastBounds
        End If
    End Sub

    ''' <summary>
    ''' Reads the memory's latency (ns a dependent random read) and bandwidth (MB/s of a block
    ''' copy) over a 16 MB buffer, larger than the processor's caches.
    ''' </summary>
    Private Sub CalculateRAMLatAndBW()
        Const Count As Integer = 4 * 1024 * 1024
        Dim chain(Count - 1) As Integer
        For i As Integer = 0 To Count - 1
            chain(i) = i
        Next
        ' Sattolo's shuffle leaves one cycle through every slot, so each read waits for the one
        ' before and lands anywhere in the buffer.
        Dim rnd As New Random(1)
        For i As Integer = Count - 1 To 1 Step -1
            Dim j As Integer = rnd.Next(i)
            Dim t As Integer = chain(i)
            chain(i) = chain(j)
            chain(j) = t
        Next
        Const Steps As Integer = 1000000
        Dim p As Integer = 0
        Dim watch As Stopwatch = Stopwatch.StartNew()
        For i As Integer = 1 To Steps
            p = chain(p)
        Next
        RAMLatency = Math.Round(watch.Elapsed.TotalMilliseconds * 1000000.0 / Steps, 2)
        Dim copy(Count - 1) As Integer
        watch.Restart()
        For i As Integer = 1 To 4
            Array.Copy(chain, copy, Count)
        Next
        ' Each copy reads the buffer once and writes it once.
        RAMBandwidth = Math.Round(4 * 2 * Count * 4.0 / 1000000.0 / watch.Elapsed.TotalSeconds, 2)
    End Sub

    Private Sub UpdateRegistryValue(name As String, value As String)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryKeyPath)
            key.SetValue(name, value)
        End Using
    End Sub
#End Region

#Region "Status and skin"
    ''' <summary>
    ''' The footer's busy sign: the skin's animated image while work goes on (False), its still
    ''' image once it is done (True). The Standard skin shows neither. Callable from any thread.
    ''' </summary>
    Private Sub ToogleOnOffFooterIcon(enable As Boolean)
        If InvokeRequired Then
            Invoke(Sub() ToogleOnOffFooterIcon(enable))
            Exit Sub
        End If
        If MySkin Is Nothing OrElse MySkin.SkinName = skn_e_SkinName.Standard Then
            TSSL.BackgroundImage = Nothing
        Else
            TSSL.BackgroundImage = If(enable, MySkin.TSSL_BackgroundNonAnimatedImage, MySkin.TSSL_BackgroundAnimatedImage)
        End If
    End Sub

    ''' <summary>
    ''' Shows a console line in the status line. Lines come from any thread and once for each
    ''' interceptor in the chain, so the same text is set again at no cost; the status strip is
    ''' repainted at once (for a busy UI thread) at most every msPause milliseconds.
    ''' </summary>
    Private Sub OnConsoleLineWritten(m As String, Optional DateInt As DateInterval = DateInterval.Second, Optional DateIntMax As Integer = 3, Optional msPause As Integer = 33)
        If String.IsNullOrWhiteSpace(m) OrElse IsDisposed Then Exit Sub
        If InvokeRequired Then
            BeginInvoke(Sub() OnConsoleLineWritten(m, DateInt, DateIntMax, msPause))
            Exit Sub
        End If
        If TSSL.Text = m.Trim Then Exit Sub
        TSSL.Text = m.Trim
        If (Now - LastLineD).TotalMilliseconds >= msPause Then
            SSLog.Refresh()
            LastLineD = Now
        End If
    End Sub

    ''' <summary>
    ''' The licence tab in the current skin: plain black on white without one, else the licence
    ''' background with the engraved font.
    ''' </summary>
    Private Sub SetSkinTPLicense()
        Dim plain As Boolean = MySkin Is Nothing OrElse MySkin.SkinName = skn_e_SkinName.None
        If Not plain Then SetCustomFonts()
        TPLicense.BackgroundImage = If(plain, Nothing, My.Resources.TPLicense)
        TPLicense.BackgroundImageLayout = ImageLayout.Stretch
        For Each pnl As Panel In {Panel15, Panel16, Panel17}
            pnl.BackColor = If(plain, Color.White, Color.Transparent)
        Next
        For Each lbl As Label In {MLBL_Email3, MLBL_ComputerUniqueID, MLBL_ComputerSerial, MaterialLabel4, MLBL_PPIP, Lbl_AutoLogin}
            lbl.ForeColor = If(plain, Color.Black, Color.AntiqueWhite)
            lbl.UseCompatibleTextRendering = Not plain
            If Not plain Then lbl.Font = EngravedFont
        Next
    End Sub

    ''' <summary>
    ''' Hides the right column's tab-dependent controls; MTC_SelectedIndexChanged shows those of
    ''' the chosen tab again.
    ''' </summary>
    Private Sub HideAllPnlRightControls()
        For Each ctl As Control In {Btn_ShowFileSReadMostActivity, Btn_ShowFileSWriteMostActivity, Btn_ShowFileSReadMostActivityPerDisk, Btn_ShowFileSWriteMostActivityPerDisk, Pnl_BENCH_Detail_Top}
            ctl.Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Fits the grid's columns to its width, in their designed proportions, so it shows no
    ''' horizontal scroll bar.
    ''' </summary>
    Private Sub HideScrollsMaterialGrid()
        Dim total As Integer = 0
        For Each col As ColumnHeader In MGrid.Columns
            total += col.Width
        Next
        If total <= 0 Then Exit Sub
        Dim room As Integer = MGrid.ClientSize.Width - 1
        For Each col As ColumnHeader In MGrid.Columns
            col.Width = col.Width * room \ total
        Next
    End Sub
#End Region

#Region "Drive list"
    ''' <summary>
    ''' Scans the physical devices again and lists one cell for each, in the order of _diskList, in
    ''' the bottom panel; every cell starts checked or not as CheckAll says.
    ''' </summary>
    Private Sub Scan_Fast(CheckAll As Boolean)
        Console.WriteLine("Scanning storage devices")
        _diskList = New BenchData.DriveCollectionBase()
        For Each old As DeviceCell In DeviceCell_c
            old.Dispose()
        Next
        FLP_DriveList.Controls.Clear()
        DeviceCell_c.Clear()
        ' With no filter on, the checks to restore are the cells' own.
        DeviceCellChecksWithoutFilter = New List(Of Boolean)
        For Each disk As BenchData.Disk In _diskList
            Dim cell As New DeviceCell(disk)
            cell.CheckBox1.Checked = CheckAll
            DeviceCell_c.Add(cell)
            DeviceCellChecksWithoutFilter.Add(CheckAll)
            FLP_DriveList.Controls.Add(cell)
        Next
        _SelectAll = CheckAll
        Lbl_SelectAll.Text = If(CheckAll, Txt_UnselectAll, Txt_SelectAll)
        SetDCBackgrounds()
        ' The Info tab stays covered until there are devices to show on it.
        pnl_HideInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Lays the drive list out under the tabs: hidden when collapsed, filling the window when
    ''' maximized, else at its designed height. Runs when forced, or when the caller has set
    ''' WFResizing, which it clears.
    ''' </summary>
    Private Sub SetUIElmPos(Force As Boolean, Maximized As Boolean)
        If Not (Force OrElse WFResizing) Then Exit Sub
        If Pnl_BottomCnt_NormalHeight = 0 Then Pnl_BottomCnt_NormalHeight = Pnl_BottomCnt.Height
        SuspendLayout()
        Pnl_BottomCnt.Visible = Not Pnl_BottomCnt_Collapsed
        Pnl_Main.Visible = Pnl_BottomCnt_Collapsed OrElse Not Maximized
        If Maximized AndAlso Not Pnl_BottomCnt_Collapsed Then
            Pnl_BottomCnt.Height = Math.Max(Pnl_BottomCnt_NormalHeight, ClientSize.Height - CTCTop.Height - Pnl_DriveList_Bar.Height - SSLog.Height)
        Else
            Pnl_BottomCnt.Height = Pnl_BottomCnt_NormalHeight
        End If
        Dim inv As String = If(CurrentSkin = skn_e_SkinName.Dark, "_inv", "")
        Btn_ListDrives_Collapse.Image = CType(My.Resources.ResourceManager.GetObject(If(Pnl_BottomCnt_Collapsed, "panel_drives_collapse_up", "panel_drives_collapse_down") & inv), Image)
        Btn_ListDrives_Maximize.Image = CType(My.Resources.ResourceManager.GetObject(If(Maximized, "panel_drives_shrink", "panel_drives_maximize") & inv), Image)
        ResumeLayout(True)
        WFResizing = False
    End Sub

    ''' <summary>
    ''' Lays the window out again after a change of size, once it is initialized.
    ''' </summary>
    Private Sub SizeHasChanged()
        If Not Initialized Then Exit Sub
        WFResizing = True
        SetUIElmPos(False, Pnl_BottomCnt_Maximized)
        ' The Dark skin's border strips are not anchored on the right, so they are laid again.
        If lineaNegra IsNot Nothing Then TapaBordeCTC()
    End Sub

    Private Sub DSTBench_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        SizeHasChanged()
    End Sub

    ''' <summary>
    ''' Saves the settings and stops the timers and the activity windows.
    ''' </summary>
    Private Sub DSTBench_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ToogleOnOffRealTimeInspector(False)
        BenchTimer.Stop()
        tiHideMGridScrollBar.Enabled = False
        My.Settings.Chk_Cfg_AutoLogin = Chk_Cfg_AutoLogin.Checked
        My.Settings.Chk_Cfg_AutoSkin = Chk_Cfg_AutoSkin.Checked
        My.Settings.Chk_Cfg_LastPositionAndSize = Chk_Cfg_LastPositionAndSize.Checked
        My.Settings.LastIsMaximized = (WindowState = FormWindowState.Maximized)
        My.Settings.LastSkin = CurrentSkin
        SetPositionAndSize(True)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Collapses the drive list, or opens it again at its designed height; while collapsed the
    ''' maximize button offers to open it over the whole window.
    ''' </summary>
    Private Sub Btn_ListDrives_Collapse_Click(sender As Object, e As EventArgs) Handles Btn_ListDrives_Collapse.Click
        Pnl_BottomCnt_Collapsed = Not Pnl_BottomCnt_Collapsed
        Pnl_BottomCnt_Maximized = False
        IsPnl_BottomCntOpen = False
        Btn_ListDrives_Maximize.Visible = Pnl_BottomCnt_Collapsed
        WFResizing = True
        SetUIElmPos(False, False)
    End Sub

    ''' <summary>
    ''' Opens the drive list over the whole window, or shrinks it back to its designed height.
    ''' </summary>
    Private Sub Btn_ListDrives_Maximize_Click(sender As Object, e As EventArgs) Handles Btn_ListDrives_Maximize.Click
        Pnl_BottomCnt_Maximized = Not Pnl_BottomCnt_Maximized
        Pnl_BottomCnt_Collapsed = False
        IsPnl_BottomCntOpen = Pnl_BottomCnt_Maximized
        Btn_ListDrives_Maximize.Visible = Pnl_BottomCnt_Maximized
        WFResizing = True
        SetUIElmPos(False, Pnl_BottomCnt_Maximized)
    End Sub

    Private Sub Lbl_SelectAll_Click(sender As Object, e As EventArgs) Handles Lbl_SelectAll.Click
        _SelectAll = Not _SelectAll
        For Each cell As DeviceCell In FLP_DriveList.Controls
            cell.CheckBox1.Checked = _SelectAll
        Next
        Lbl_SelectAll.Text = If(_SelectAll, Txt_UnselectAll, Txt_SelectAll)
    End Sub

    Private Sub Lnk_Reload_MediumType_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Lnk_Reload_MediumType.LinkClicked
        Scan_Fast(True)
        DisplayInfo(True)
    End Sub

    Private Sub Panel8_Paint(sender As Object, e As PaintEventArgs) Handles Panel8.Paint

    End Sub
#End Region

#Region "Activity"
    ''' <summary>
    ''' Opens the folder of a file with the file selected.
    ''' </summary>
    Private Shared Sub OpenFileLocation(path As String)
        If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then Exit Sub
        Try
            Process.Start("explorer.exe", "/select,""" & path & """")
        Catch ex As Exception
            Console.WriteLine("Unable to open the location of " & path & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The read monitor's refresh for one drive: the ten processes, run from a file on that drive,
    ''' reading the most bytes per second since the previous refresh.
    ''' </summary>
    Private Sub RefreshTopProcesses(driveLetter As String, grid As DataGridView, history As Dictionary(Of Integer, DateTime), lastReads As Dictionary(Of Integer, ULong))
        RefreshDriveRates(driveLetter, grid, history, lastReads, False)
    End Sub

    ''' <summary>
    ''' Fills grid as RefreshReadRates / RefreshWriteRates do, counting only processes whose file
    ''' lies on the drive.
    ''' </summary>
    Private Shared Sub RefreshDriveRates(driveLetter As String, grid As DataGridView, lastTimes As Dictionary(Of Integer, DateTime), lastBytes As Dictionary(Of Integer, ULong), write As Boolean)
        Try
            grid.Rows.Clear()
            Dim samples As New List(Of Object)
            Dim totalSpeed As Double = 1
            Dim sampleTime As DateTime = DateTime.Now
            For Each proc As Process In Process.GetProcesses()
                Try
                    Dim filePath As String = proc.MainModule.FileName
                    If Not Path.GetPathRoot(filePath).Replace(":", "").Replace("\", "").ToUpper = driveLetter Then Continue For
                    Dim counters As New IO_COUNTERS()
                    Dim hProcess As IntPtr = OpenProcess(ProcessAccessFlags.QueryInformation Or ProcessAccessFlags.VmRead, False, proc.Id)
                    Dim bytes As ULong = 0
                    If hProcess <> IntPtr.Zero Then
                        If GetProcessIoCounters(hProcess, counters) Then bytes = If(write, counters.WriteTransferCount, counters.ReadTransferCount)
                        CloseHandle(hProcess)
                    End If
                    If bytes = 0 Then Continue For
                    Dim speed As Double = 0
                    If lastBytes.ContainsKey(proc.Id) Then
                        Dim elapsed As Double = (sampleTime - lastTimes(proc.Id)).TotalSeconds
                        If elapsed > 0 Then
                            speed = CDbl(If(bytes >= lastBytes(proc.Id), bytes - lastBytes(proc.Id), 0)) / elapsed
                            lastTimes(proc.Id) = sampleTime
                            lastBytes(proc.Id) = bytes
                        End If
                    Else
                        lastTimes.Add(proc.Id, sampleTime)
                        lastBytes.Add(proc.Id, bytes)
                    End If
                    If speed > 0 Then
                        totalSpeed += speed
                        samples.Add(New With {.Name = proc.ProcessName, .Sp = speed, .Path = filePath})
                    End If
                Catch procEx As Exception
                End Try
            Next
            For Each item As Object In samples.OrderByDescending(Function(x) x.Sp).Take(10)
                Dim kb As Double = item.Sp / 1024.0
                Dim mb As Double = kb / 1024.0
                Dim gb As Double = mb / 1024.0
                Dim speedText As String = If(gb >= 1.0, Math.Round(gb, 2) & " GB/s", If(mb >= 1.0, Math.Round(mb, 2) & " MB/s", Math.Round(kb, 2) & " KB/s"))
                grid.Rows.Add(item.Name, Math.Round(item.Sp / totalSpeed * 100.0, 2) & "%", speedText, item.Path)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Partial Friend NotInheritable Class WriteActivityMonitor
        Friend Sub HandleWriteGridCellClick(s As Object, ev As DataGridViewCellEventArgs)
            If ev.ColumnIndex = 3 AndAlso Not ev.RowIndex < 0 Then
                Dim filePath As String = ProcessGrid.Rows(ev.RowIndex).Cells(ev.ColumnIndex).Value?.ToString()
                OpenFileLocation(filePath)
            End If
        End Sub

        Friend Sub HandleWriteLoaded(s As Object, ev As EventArgs)
            OnRefresh.Invoke()
            RefreshTimer.Start()
        End Sub

        Friend Sub HandleWriteClosed(s As Object, ev As FormClosedEventArgs)
            RefreshTimer.Stop()
            RefreshTimer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' The write monitor for one drive: as WriteActivityMonitor, counting only processes whose
    ''' file lies on DriveLetter.
    ''' </summary>
    Friend NotInheritable Class DriveWriteActivityMonitor
        Public DriveLetter As String
        Public ProcessGrid As DataGridView
        Public PreviousWriteBytes As Dictionary(Of Integer, ULong)
        Public LastSampleTimes As Dictionary(Of Integer, DateTime)
        Public OnRefresh As Action
        Public RefreshTimer As System.Windows.Forms.Timer

        ''' <summary>
        ''' Copies references only, so both instances share the same state.
        ''' </summary>
        Public Sub New(other As DriveWriteActivityMonitor)
            If other IsNot Nothing Then
                DriveLetter = other.DriveLetter
                ProcessGrid = other.ProcessGrid
                PreviousWriteBytes = other.PreviousWriteBytes
                LastSampleTimes = other.LastSampleTimes
                OnRefresh = other.OnRefresh
                RefreshTimer = other.RefreshTimer
            End If
        End Sub

        Friend Sub RefreshWriteRates()
            RefreshDriveRates(DriveLetter, ProcessGrid, LastSampleTimes, PreviousWriteBytes, True)
        End Sub

        Friend Sub HandleWriteRefresh(s As Object, ev As EventArgs)
            OnRefresh.Invoke()
        End Sub

        Friend Sub HandleWriteGridCellClick(s As Object, ev As DataGridViewCellEventArgs)
            If ev.ColumnIndex = 3 AndAlso Not ev.RowIndex < 0 Then
                Dim filePath As String = ProcessGrid.Rows(ev.RowIndex).Cells(ev.ColumnIndex).Value?.ToString()
                OpenFileLocation(filePath)
            End If
        End Sub

        Friend Sub HandleWriteLoaded(s As Object, ev As EventArgs)
            OnRefresh.Invoke()
            RefreshTimer.Start()
        End Sub

        Friend Sub HandleWriteClosed(s As Object, ev As FormClosedEventArgs)
            RefreshTimer.Stop()
            RefreshTimer.Dispose()
        End Sub
    End Class
#End Region

End Class
