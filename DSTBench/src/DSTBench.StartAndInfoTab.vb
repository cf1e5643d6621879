' Runs the start-up sequence of the main form and fills its information tab with storage data. The
' Load handler prepares the window, skins, fonts and combos, then defers the slow work to the
' first Application.Idle pass. That pass routes Console output through a ddbench_log interceptor
' and creates the database and dst objects. Their license states decide whether the license tab
' stays open or Initialize runs at once. Initialize scans the drives, shows the charts, subscribes
' to the bench engine events, unlocks resizing and records a BenchUnit that describes this
' machine. DisplayInfo and FillGridAllDevices turn the DeviceCell controls and _diskList into
' charts, a device combo and four summary rows.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Text

Partial Public Class DSTBench
    Inherits Form

#Region "Initialization"

    ''' <summary>
    ''' The waiter is shown first so something is visible while Load runs; OnApplicationIdle or
    ''' Initialize hides it again.
    ''' </summary>
    Private Sub ddbench_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _waiter = New WaitHandler
        _waiter.Show()


        'PROCEDEMOS A BORRAR LAS PESTAS QUE NO VAMOS A USAR
        CTCTop.TabPages.RemoveByKey("TabPageDeviceNumber")
        CTCTop.TabPages.RemoveByKey("TabPageLogicalVolume")
        CTCTop.TabPages.RemoveByKey("TabPagePartition")
        CTCTop.TabPages.RemoveByKey("TabPageLetter")
        CTCTop.TabPages.RemoveByKey("TabPageNetwork")
        CTCTop.TabPages.RemoveByKey("TabPageSearch")
        SetCustomFonts()

        ' Applies the pending layout once the unused tabs are gone and the embedded font is
        ' loaded.
        Me.ResumeLayout(True)


        ' From here on, number formatting and parsing on the UI thread follow the culture taken
        ' from BenchData.CultureConfig.
        System.Threading.Thread.CurrentThread.CurrentCulture = BenchData.CultureConfig.EnglishOnlyCultureAsForDecimals
        ' The window stays fixed-size, with no maximize or minimize, until Initialize turns these
        ' back on after licensing.
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False

        'SKINS VERIFICAMOS SI EXISTEN O NO Y HABILITAMOS EL BOTON BTN_SETSKIN
        If Directory.Exists(Path.Combine(AppContext.BaseDirectory, "skins")) Then
            ' A "skins" folder under the application base directory turns on the custom skin;
            ' without it a default SkinManager is used and the skin button is disabled, with a
            ' tooltip giving the reason.
            CurrentSkin = Skinning.SkinManager.skn_e_SkinName.dba_CustomSkin
            MySkin = New Skinning.SkinManager(AppContext.BaseDirectory, CurrentSkin)
        Else
            MySkin = New Skinning.SkinManager()
            Btn_SetSkin.Enabled = False
            Console.WriteLine("In order to use Skins, download the skin .zip folder and place it on app root path")
            Dim myTooltip As New ToolTip
            myTooltip.SetToolTip(Btn_SetSkin, "In order to use Skins, download the skin .zip folder and place it on app root path")
        End If
        ' The footer icon stays off until DisplayInfo finds at least one checked device.
        ToogleOnOffFooterIcon(False)
        CheckDemoProtection()
        FillCMB_Cores()
        If Date.Now > #11/11/2027# Then
            MsgBox("Period ended, unable to use this app version, unless a file (without extension) with a musical band is present on a folder with same name ej c:/BAND/band")
            If Not File.Exists("c:/goodyes/goodyes") Then End
        End If
        CheckResolution()
        FillDrives()
        SetChartModelsComboBox()
        ' The license tab is selected at start; Initialize later switches to TPInfo and removes
        ' TPLicense.
        MaterialTabs.SelectTab("TPLicense")
        Design()
        LoadSettings()
        ' The rest of start-up runs on the first idle pass, after the form has been shown. The
        ' Started flag stops it from running twice, and Initialize detaches this handler.
        AddHandler Application.Idle, AddressOf OnApplicationIdle
        ' This is set after LoadSettings, so this index replaces any bench mode that LoadSettings
        ' may have chosen.
        CBI_Bench_Mode.SelectedIndex = 2
    End Sub

    ''' <summary>
    ''' Application.Idle fires many times. The Started flag limits the body to one run, which
    ''' matters while the license tab is open, because the handler stays attached until Initialize
    ''' removes it.
    ''' </summary>
    Private Sub OnApplicationIdle(sender As Object, e As EventArgs)
        If Not Started Then
            Started = True
            ' The interceptor is created only once, wrapping whatever Console.Out is at that
            ' moment.
            If Interceptor Is Nothing Then Interceptor = New ddbench_log(Console.Out, DateInterval.Second, 3, 33)
            LastLineD = Now()
            ' Removing before adding keeps exactly one lWritten subscription, even though
            ' Initialize repeats these steps; removing a handler that is not attached does
            ' nothing.
            RemoveHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
            AddHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
            ' After this call, every Console.WriteLine passes through the interceptor and raises
            ' lWritten.
            Console.SetOut([Interceptor])

            ' Both license objects are created only after the form is on screen, and their license
            ' fields choose the branch below.
            Database = New BenchData.BenchDatabase("guest@benchservice.example", "GUEST_PASSWORD")
            dst = New BenchData.dst("guest@benchservice.example", "GUEST_PASSWORD")
            FillDesign()
            ' The second argument is True only when Pnl_BottomCnt_Maximized is Nothing.
            SetUIElmPos(True, IIf(Not IsNothing(Pnl_BottomCnt_Maximized), False, True))
            _waiter.Hide()
            ' Or evaluates both sides. If either object reports NOLicensed, the license tab is
            ' shown and Initialize is not called here.
            If Database.dbd_myLicense = BenchData.BenchDatabase.dbd_e_License.NOLicensed Or dst.dst_myLicense = BenchData.dst.dst_e_License.NOLicensed Then
                'MAKE LICENSE TAB VISIBLE
                MaterialTabs.SelectTab("TPLicense")
                SetSkinTPLicense()
                MTXT_Email.Focus()
                WFResizing = True
                SetUIElmPos(False, False)
                If Chk_Cfg_AutoLogin.Checked = True Then
                    Lbl_AutoLogin.Visible = True
                    ' With auto-login checked, login step 1 is started directly with Nothing as
                    ' its event args, so that handler must not read e.
                    MBTN_GetLicense_Step1_Click(Me, Nothing)
                Else
                    Lbl_AutoLogin.Visible = False
                End If
            Else
                Initialize()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Finishes start-up once licensing has passed. Console capture comes first so the progress
    ''' lines below are intercepted. The scan runs before DisplayInfo, and the RAM measurements run
    ''' before the BenchUnit that uses them.
    ''' </summary>
    Public Sub Initialize()
        ToogleOnOffFooterIcon(False)
        ' Console.Out is already the first interceptor here, so it is kept rather than wrapped again.
        If Interceptor Is Nothing Then Interceptor = New ddbench_log(Console.Out, DateInterval.Second, 9, 33)
        LastLineD = Now()
        RemoveHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        AddHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        Console.SetOut([Interceptor])
        'ESTE MET ESTA AQUI PORQUE HAY QUE LLAMARLO EL PRIMERO DE TODOS O SI SE HACE AL MISMO TIEMPO DE CARGAR EL LICENSE CHECKER
        'ME LO DETECTA COMO QUE ES EL LICENSER FORM EL SEGUNDO FORM DEL PROYECTO Y EJECUTE EL INVOKE DE ESTA FUNCION Y SE LLAME
        'DISPOSE DE LICENSE_CHECKER Y NO SE REALICEN LOS PASOS SIGUIENTES ES COMO SI LICENSE_CHECKER NO ESTUVIESE CARGADO
        RemoveHandler Application.Idle, AddressOf OnApplicationIdle

        Console.WriteLine("Starting")
        Console.WriteLine("Running Scan Fast")
        ' Scan_Fast runs before DisplayInfo, which reads the DeviceCell controls in FLP_DriveList.
        Scan_Fast(True)
        Btn_DisplayInfo.Visible = True
        Btn_DisplayInfo.Enabled = True
        Btn_ShowFileSReadMostActivityPerDisk.Visible = True
        Btn_ShowFileSWriteMostActivityPerDisk.Visible = True
        Btn_ShowFileSReadMostActivity.Visible = True
        Btn_ShowFileSWriteMostActivity.Visible = True
        Console.WriteLine("Calling Display Info")
        DisplayInfo()
        ' Unlike lWritten, these three engine events are added without a prior RemoveHandler, so
        ' each call to Initialize adds one more subscription.
        AddHandler BenchData.eng.FIFA_Line, AddressOf OnBenchDataReceived
        AddHandler BenchData.eng.FIFA_Exited, AddressOf OnBenchExitedReceived
        AddHandler BenchData.eng.FIFA_Disposed, AddressOf OnBenchDisposedReceived
        MaterialTabs.SelectTab("TPInfo")
        SetSkinTPLicense()

        ' Resizing, maximize and minimize are unlocked only now, after the license check.
        Me.FormBorderStyle = FormBorderStyle.Sizable
        Me.MaximizeBox = True
        Me.MinimizeBox = True

        SetPositionAndSize(False)
        SetDCBackgrounds()

        Initialized = True
        tiHideMGridScrollBar.Enabled = True
        ' TPInfo is already selected, so removing the license page does not take away the active
        ' tab.
        MaterialTabs.TabPages.Remove(TPLicense)
        Console.WriteLine("Getting Hardware low level info")

        Me.Width = Me.Width - 33
        ' The maximized state saved in settings is restored only after the size has been set
        ' above.
        If My.Settings.LastIsMaximized Then Me.WindowState = FormWindowState.Maximized

        ' This must run before the BenchUnit below, which receives RAMLatency and RAMBandwidth.
        CalculateRAMLatAndBW()
        _waiter.Hide()

        ' The unit is built from the stored environment ID, account data and hardware facts. Brand
        ' names are cut out of the CPU model, so "Brand Model 9" with brand "Brand" becomes "
        ' Model 9". Dots are removed from the OS compilation, so "19045.1234" becomes "190451234".
        ' RAMFrequency is halved into an Integer, so 3200 gives 1600. GetChipsetInfo("") is called
        ' three times.
        dba_dbd_env_osm_com_bui = New BenchData.BenchUnit(dba_dbd.dba_dbd_ID, dba_dbd_env_ID_Existente_u_Obtenido, dba_dbd.dba_dbd_Email, BenchData.CultureConfig.ComputerSerial, BenchData.BenchDatabase.dbd_Serial, dba_dbd.dba_dbd_PublicIP, dba_dbd.dba_dbd_PrivateIP, Global.env.env.CPUSocket(AppContext.BaseDirectory), Global.env.env.CPUModel.Replace(Global.env.env.CPUBrand, "").Replace(Global.env.env.CPUBrandShort, ""), Global.env.env.IsCPU16b, Global.env.env.IsCPU32b, Global.env.env.IsCPU64b, Global.env.env.CPUBrand, Global.env.env.CPUBrandShort, Global.env.CpuChipsetDetector.GetChipsetInfo("").Chipset, Global.env.CpuChipsetDetector.GetChipsetInfo("").Manufacturer, Global.env.CpuChipsetDetector.GetChipsetInfo("").Manufacturer.Split(" "c)(0), Global.env.env.MoboModel, Global.env.env.MoboBrand, Global.env.env.MoboBrandShort, Global.env.env.MotherboardTotalSockets, Global.env.env.OSName, Global.env.env.OsVersionMajor, Global.env.env.OsVersionMinor, Global.env.env.OSCompilation.Replace(".", ""), Global.env.env.OSBuild, Global.env.env.OSFeatureUpdateVersion, Global.env.env.GPU.GPUBus, Global.env.env.GPU.GPUModel, Global.env.env.GPU.GPUBrandName, Global.env.env.GPU.GPUBrandShortName, BenchData.Tools.ParseCapacityAsKB(Global.env.env.GPU.DedicatedVideoMemory), Global.env.env.RAMType, Global.env.env.RAMTypeSMBiosCode, BenchData.Tools.ParseCapacityAsKB(Global.env.env.RAMTotal), Global.env.env.RAMTotalModulesAvailable, Global.env.env.RAMNumberOfModulesUsed, RAMLatency, CInt(Global.env.env.RAMFrequency / 2), Global.env.env.RAMFrequency, RAMBandwidth)

        ' The ID returned by the unit is written to the registry, so the next run passes it back
        ' in as the existing ID.
        dba_dbd_env_ID_Existente_u_Obtenido = dba_dbd_env_osm_com_bui.dba_dbd_env_ID
        UpdateRegistryValue("dba_dbd_env_ID", CStr(dba_dbd_env_ID_Existente_u_Obtenido))

    End Sub

    ''' <summary>
    ''' AddMemoryFont takes an unmanaged pointer, so the resource bytes are copied into CoTaskMem
    ''' first. EngravedFont then uses the first family in the collection at size 10.
    ''' </summary>
    Sub SetCustomFonts()
        ' Once loaded the collection stays: the fonts made from it are in use by the controls.
        If FontEngraved IsNot Nothing Then Exit Sub
        FontEngraved = New PrivateFontCollection()
        FontEngravedLenght = My.Resources.rwr.Length
        Dim font As Byte() = My.Resources.rwr
        Dim data As IntPtr = Marshal.AllocCoTaskMem(FontEngravedLenght)
        Marshal.Copy(font, 0, data, FontEngravedLenght)
        FontEngraved.AddMemoryFont(data, FontEngravedLenght)
        EngravedFont = New Font(FontEngraved.Families(0), 10)
    End Sub

#End Region

#Region "DataFill"

    ''' <summary>
    ''' The counts come from the chart points, so they reflect the last DisplayInfo run; Chart1 is
    ''' counted even though DisplayInfo hides it.
    ''' </summary>
    Public Sub FillChartLabels()
        Lbl_Info_Right_Row1_Label1.Text = "Physical Units  -  outer circle" 'Chart1
        Lbl_Info_Right_Row1_Label2.Text = Chart1.Series(0).Points.Count
        Lbl_Info_Right_Row2_Label1.Text = "Logical Volumes or Partitions"
        Lbl_Info_Right_Row2_Label2.Text = Chart3.Series(0).Points.Count
    End Sub

    ''' <summary>
    ''' Rebuilds the four MGrid summary rows from the checked disks. DeviceCell_c(i) and
    ''' _diskList(i) are read by the same index, so the two lists must line up entry for entry. All
    ''' totals are reset at the start of each call.
    ''' </summary>
    Public Sub FillGridAllDevices()
        'borramos cada vez que fillgridalldevices
        MGrid.Items.Clear()

        TotalPhysicalsize = 0
        TotalPhysicalUsed = 0
        TotalVolumes = 0
        TotalLogicalVolumes = 0
        TotalLogicalSize = 0
        TotalLogicalUsed = 0
        TotalLogicalFree = 0
        TotalHiddenSize = 0
        TotalPhysicalChilds = New List(Of Integer)
        TotalLogicalChilds = New List(Of String)
        TotalPartitionChilds = New List(Of String)
        TotalDrivesChilds = New List(Of String)
        TotalLettersByPartitionsByVolumesByDisks = New List(Of String)
        TotalPartitionsSize = 0
        TotalLetters = ""
        Dim TotalPartitionCount As Integer = 0
        Dim TotalLetterCount As Integer = 0
        Dim TotalPhysicalDriveCount As Integer = 0
        For i = 0 To _diskList.Count - 1
            If DeviceCell_c(i).CheckBox1.Checked Then
                ' If one disk throws, the rest of that disk is skipped. Whatever was already added
                ' for it, such as the drive count and physical size, stays in the totals.
                Try
                    TotalPhysicalDriveCount += 1
                    Dim PhysicalDriveChildsLettersAndPartitions As Integer = 0
                    TotalPhysicalsize += _diskList(i).dsd_PhysicallyDiskSize
                    TotalPhysicalUsed += _diskList(i).LogicalVolumensUsedSpace
                    TotalLogicalVolumes += _diskList(i).dsd_LogicalVolumes.Count
                    TotalPhysicalChilds.Add(i)
                    Dim InternalPartitionCounter2 As Integer = 0
                    Dim InternalLetterCounter2 As Integer = 0
                    For j = 0 To _diskList(i).dsd_LogicalVolumes.Count - 1
                        InternalPartitionCounter2 += _diskList(i).dsd_LogicalVolumes(j).LogicalVolumePartitions.Count
                        Dim thisPhysicalID = _diskList(i).dsd_PhysicalDriveIndex
                        Dim thisVolume = _diskList(i).dsd_LogicalVolumes(j).VolumeGUID
                        TotalLettersByPartitionByVolumeByDisk = New List(Of Char)
                        Dim MainDiskLettersTaken As List(Of Char) = _diskList(i).dsd_DriveLettersByPhysicalDevice

                        For k = 0 To _diskList(i).dsd_LogicalVolumes(j).LogicalVolumePartitions.Count - 1
                            ' Only partitions that have drive letters count toward
                            ' InternalLetterCounter2 and TotalPartitionsSize; partitions without
                            ' letters add no size.
                            TotalLettersByPartitionByVolumeByDisk = BenchData.Disk.GetDriveLettersForPartitionOfVolume(_diskList(i).dsd_LogicalVolumes(j).LogicalVolumePartitions(k), thisPhysicalID, thisVolume)
                            If Not IsNothing(TotalLettersByPartitionByVolumeByDisk) AndAlso TotalLettersByPartitionByVolumeByDisk.Count > 0 Then
                                InternalLetterCounter2 += 1
                                ' Each lettered partition adds one string of its letters, so
                                ' {'C','D'} becomes "CD".
                                TotalLettersByPartitionsByVolumesByDisks.Add(String.Join("", New String() {New String(TotalLettersByPartitionByVolumeByDisk.ToArray)}) & "")
                                TotalPartitionsSize += _diskList(i).dsd_LogicalVolumes(j).LogicalVolumePartitions(k).PartitionLength
                            End If
                        Next
                    Next
                    ' The ordinal is counted among checked disks only, starting at 1. The second
                    ' checked disk with 3 volumes, 4 partitions and 2 lettered partitions gives
                    ' "2(3)" here and "2(3)(4)(2)" in TotalDrivesChilds.
                    TotalLogicalChilds.Add(TotalPhysicalDriveCount & "(" & _diskList(i).dsd_LogicalVolumes.Count & ")")
                    TotalPartitionChilds.Add(TotalPhysicalDriveCount & "(" & _diskList(i).dsd_LogicalVolumes.Count & ")" & "(" & InternalPartitionCounter2 & ")")
                    TotalPartitionCount += InternalPartitionCounter2
                    TotalDrivesChilds.Add(TotalPhysicalDriveCount & "(" & _diskList(i).dsd_LogicalVolumes.Count & ")" & "(" & InternalPartitionCounter2 & ")" & "(" & InternalLetterCounter2 & ")")
                    TotalLogicalSize += _diskList(i).LogicalVolumensSize
                    TotalLogicalUsed += _diskList(i).LogicalVolumensUsedSpace
                    TotalLogicalFree += _diskList(i).LogicalVolumensFreeSpace
                    TotalLetterCount += _diskList(i).dsd_DriveLettersByPhysicalDevice.Count
                    PhysicalDriveChildsLettersAndPartitions = _diskList(i).dsd_DriveLettersByPhysicalDevice.Count
                    ' String.Join over a one-element array returns that element, so the letters
                    ' are joined with no separator: "CD" then "E" makes "CDE".
                    TotalLetters += String.Join(" ", New String() {New String(_diskList(i).dsd_DriveLettersByPhysicalDevice.ToArray)})

                Catch ex As Exception

                End Try
            End If
        Next

        ' Space that the physical disks report beyond the logical volumes is shown as hidden; 500
        ' physical and 450 logical give 50.
        TotalHiddenSize = TotalPhysicalsize - TotalLogicalSize
        Lbl_Hiddens.Text = " (Hidden size: " & BenchData.Tools.ParseCapacity(TotalHiddenSize, True, False) & " )"

        ' Each row is split on ',', so no field may contain a comma. The last field is the percent
        ' free: a 1000 total with 250 used gives 75, and a total of 0 (nothing checked) gives 0.
        Dim StrPhysicalDevices = "PhysicalDevices," & TotalPhysicalDriveCount & "," & String.Join(" ", TotalLogicalChilds.ToArray) & "," & BenchData.Tools.ParseCapacity(TotalPhysicalsize, True, False) & "," & BenchData.Tools.ParseCapacity(TotalPhysicalUsed, True, False) & "," & BenchData.Tools.ParseCapacity(TotalPhysicalsize - TotalPhysicalUsed, True, False) & "," & CStr(If(TotalPhysicalsize = 0, 0, ((TotalPhysicalsize - TotalPhysicalUsed) * 100) / TotalPhysicalsize))
        MGrid.Items.Add(New ListViewItem(StrPhysicalDevices.Split(",")))
        Dim StrLogicalVolumes = "LogicalVolumes," & TotalLogicalVolumes & "," & String.Join(" ", TotalPartitionChilds.ToArray) & "," & BenchData.Tools.ParseCapacity(TotalLogicalSize, True, False) & "," & BenchData.Tools.ParseCapacity(TotalLogicalUsed, True, False) & "," & BenchData.Tools.ParseCapacity(TotalLogicalFree, True, False) & "," & CStr(If(TotalLogicalSize = 0, 0, ((TotalLogicalSize - TotalLogicalUsed) * 100) / TotalLogicalSize))
        MGrid.Items.Add(New ListViewItem(StrLogicalVolumes.Split(",")))

        ' The Partitions row uses the partition sizes for its total, but its used size and percent
        ' come from the logical-volume figures.
        Dim StrPartitions = "Partitions," & TotalPartitionCount & "," & String.Join(" ", TotalDrivesChilds.ToArray) & "," & BenchData.Tools.ParseCapacity(TotalPartitionsSize, True, False).TrimStart & "," & BenchData.Tools.ParseCapacity(TotalLogicalUsed, True, False) & "," & BenchData.Tools.ParseCapacity(TotalPartitionsSize - TotalLogicalUsed, True, False) & "," & CStr(If(TotalLogicalSize = 0, 0, ((TotalLogicalSize - TotalLogicalUsed) * 100) / TotalLogicalSize))
        MGrid.Items.Add(New ListViewItem(StrPartitions.Split(",")))

        ' The joined letters are split back into one string per letter, so "CDE" becomes
        ' {"C","D","E"}.
        Dim TotalDriveLetters As List(Of String) = TotalLetters.Trim.ToCharArray.Select(Function(c) c.ToString()).ToList
        Dim spacefordriveletters As List(Of BenchData.Disk.dsd_DriveLetterInfo) = BenchData.Disk.GetSpaceForDriveLetters(TotalDriveLetters)
        Dim DrivelettersTotalSpace As Long = 0
        Dim DrivelettersUsedSpace As Long = 0
        Dim DrivelettersFreeSpace As Long = 0
        For Each DriveLetterInfo In spacefordriveletters
            DrivelettersTotalSpace += DriveLetterInfo.TotalBytes
            DrivelettersUsedSpace += DriveLetterInfo.UsedBytes
            DrivelettersFreeSpace += DriveLetterInfo.FreeBytes
        Next
        ' The letters field starts with a space and ends with " no childs", for example " C D E no
        ' childs".
        Dim StrDriveLetters = "DriveLetters," & TotalLetterCount & ", " & String.Join(" ", TotalLetters.Trim.ToCharArray.Select(Function(c) c.ToString()).ToArray) & " no childs," & BenchData.Tools.ParseCapacity(DrivelettersTotalSpace, True, False) & "," & BenchData.Tools.ParseCapacity(DrivelettersUsedSpace, True, False) & "," & BenchData.Tools.ParseCapacity(DrivelettersFreeSpace, True, False) & "," & CStr(If(DrivelettersTotalSpace = 0, 0, ((DrivelettersTotalSpace - DrivelettersUsedSpace) * 100) / DrivelettersTotalSpace))
        MGrid.Items.Add(New ListViewItem(StrDriveLetters.Split(",")))
    End Sub
    Private Sub LBL_DisplayInfoOfSelected_Click(sender As Object, e As EventArgs) Handles LBL_DisplayInfoOfSelected.Click
        DisplayInfo()

    End Sub
    ''' <summary>
    ''' Rebuilds the three charts and CMB_PhysicalIndex from the DeviceCell controls. Chart points
    ''' are added only while CTCTop's first tab is selected, but the combo entries and counts are
    ''' built on every tab.
    ''' </summary>
    Public Sub DisplayInfo(Optional UsedSpace As Boolean = True)
        Try
            Chart1.Series(0).Points.Clear()
            Chart2.Series(0).Points.Clear()
            Chart3.Series(0).Points.Clear()
            Dim listedDisks As New List(Of BenchData.Disk)
            Dim totalUnits As Integer = 0
            Dim cuentaunidades As Integer = 0
            CMB_PhysicalIndex.Items.Clear()
            For Each deviceCell_ As DeviceCell In FLP_DriveList.Controls
                listedDisks.Add(deviceCell_.DSD)
                Select Case CTCTop.SelectedIndex
                    Case 0
                        If listedDisks.Count > 0 Then
                            Dim dataPointor As New DataVisualization.Charting.DataPoint()
                            '============================================================================================================================================

                            dataPointor.XValue = deviceCell_.DSD.dsd_PhysicallyDiskSize
                            ' A used size of 0 is plotted as 1.
                            dataPointor.YValues = New Double() {IIf(deviceCell_.DSD.dsd_PhysicallyUsedSpaces = 0, 1, deviceCell_.DSD.dsd_PhysicallyUsedSpaces)}
                            Chart1.Series(0).Points.Add(dataPointor)
                            '============================================================================================================================================

                            Try
                                For Each LogicalVolumen In deviceCell_.DSD.dsd_LogicalVolumes

                                    Dim dataPointer As New DataVisualization.Charting.DataPoint()
                                    'provisioned space
                                    dataPointer.XValue = LogicalVolumen.LogicalVolume_TotalVolumenSize
                                    'useful space
                                    dataPointer.YValues = New Double() {IIf(LogicalVolumen.LogicalVolume_UsedVolumenSize = 0, 1, LogicalVolumen.LogicalVolume_UsedVolumenSize)}
                                    Chart2.Series(0).Points.Add(dataPointer)
                                Next

                                ' Each partition uses its length as both X and Y.
                                For Each partition_ In deviceCell_.DSD.dsd_LogicalVolumePartitionsDetails
                                    Dim dataPointerCharet As New DataVisualization.Charting.DataPoint()
                                    dataPointerCharet.XValue = partition_.PartitionLength
                                    dataPointerCharet.YValues = New Double() {partition_.PartitionLength}
                                    Chart3.Series(0).Points.Add(dataPointerCharet)
                                Next
                            Catch ex As Exception
                            End Try

                        End If
                End Select
                ' Only checked devices go into the combo, with parentheses removed: vendor "Acme
                ' (X)" becomes "Acme X". A Nothing product adds nothing, and the entry ends with
                ' "|" followed by the physical drive index.
                If deviceCell_.CheckBox1.Checked Then
                    cuentaunidades += 1
                    CMB_PhysicalIndex.Items.Add(deviceCell_.DSD.dsd_Vendor.Replace("(", "").Replace(")", "") & " " & If(IsNothing(deviceCell_.DSD.dsd_Product), "", deviceCell_.DSD.dsd_Product.Replace("(", "").Replace(")", "")) & "   (DeviceIndex -->) |" & deviceCell_.DSD.dsd_PhysicalDriveIndex & "")
                End If
                totalUnits += 1
            Next
            Chart2.Visible = True
            Panel8.Visible = True
            Chart3.Visible = True
            Panel9.Visible = True
            ' Chart1 is filled above but stays hidden; the volume and partition charts are shown.
            Chart1.Visible = False

            MLBL_Info_1.Text = "Total Units Selected #: " & cuentaunidades & " from a total of: " & totalUnits & " Physical Storage Devices"
            FillChartLabels()
            ' With no device checked, the method returns here, before the footer icon is turned
            ' on, and leaves the combo empty.
            If CMB_PhysicalIndex.Items.Count <= 0 Then
                MsgBox("You must select at least one storage device. Check the check boxes on the down area of the app, each box represents a storage unique device. If not shown then click on lower right icon, then mark wich devices you want to apply the scan for.")
                Exit Sub
            Else
                CMB_PhysicalIndex.SelectedIndex = 0
            End If
            ToogleOnOffFooterIcon(True)

        Catch ex As Exception
            ' Any failure in the method ends up here. The message goes to the console, which after
            ' start-up is the interceptor.
            Console.WriteLine("Unable to display the storage devices: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
