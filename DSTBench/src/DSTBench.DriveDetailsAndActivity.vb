' Shows the details of one physical disk from _diskList and opens popup windows that list
' per-process disk activity. Choosing a disk in CMB_PhysicalIndex hides the detail panels and
' calls DisplayDetails. DisplayDetails fills the identity, bus, health, adapter and pSLC labels,
' and calls DisplayVolumesPartitionsAndLetterPerPhysicalDrive for the volume totals and the volume
' list. The handler then prepares the chart and starts a one-second refresh timer the first time.
' The disk methods each first point Console output at the shared Interceptor writer with a single
' OnConsoleLineWritten subscription, so their progress lines reach that handler. Each activity
' button builds a fresh popup form, grid, timer and monitor object, all wired together by event
' handlers.
Partial Public Class DSTBench
    Inherits Form

    ''' <summary>
    ''' When set, DisplayDetails also reads the current temperature and calls GetSSDDetails for the
    ''' selected disk; otherwise both steps are skipped.
    ''' </summary>
    Private DefenderException As Boolean
    ''' <summary>
    ''' Created and started on the first disk selection only; later selections keep the same timer,
    ''' which calls RefreshDiskChart every 1000 ms.
    ''' </summary>
    Public DiskTimer As Timer
    Friend WithEvents MLBL_Temp As MaterialSkin.Controls.MaterialLabel
    Friend WithEvents MLBL_CommandQueuing As MaterialSkin.Controls.MaterialLabel
    Friend WithEvents Pnl_SSD_Title As Panel
    Friend WithEvents Pnl_DeviceImg As Panel
    Friend WithEvents MLBL_Volumes As MaterialSkin.Controls.MaterialLabel
    Friend WithEvents MLBL_Smart As MaterialSkin.Controls.MaterialLabel
    Friend WithEvents MLBL_Adapter As MaterialSkin.Controls.MaterialLabel
    ''' <summary>
    ''' Shows the part of the physical disk not covered by logical volumes, as computed in
    ''' DisplayVolumesPartitionsAndLetterPerPhysicalDrive.
    ''' </summary>
    Friend WithEvents Lbl_Hiddens As Label

    ''' <summary>
    ''' Summarises one disk's logical volumes, partitions and drive letters, writes the hidden size
    ''' to Lbl_Hiddens and the volume totals to MLBL_Volumes, and lists each volume in CMB_Volumes.
    ''' The totals start at zero on each call, so they describe D alone even though they are named
    ''' as sums.
    ''' </summary>
    Public Sub DisplayVolumesPartitionsAndLetterPerPhysicalDrive(D As BenchData.Disk)
        ' The form's one writer wraps the console once; its lWritten handler is attached once.
        If Interceptor Is Nothing Then Interceptor = New ddbench_log(Console.Out, DateInterval.Second, 3, 33)
        LastLineD = Now
        RemoveHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        AddHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        Console.SetOut(Interceptor)
        Console.WriteLine("Displaying volumes, partitions and Letters per PhysicalDrive")
        Dim TotalVolumes As Int32 = 0
        Dim TotalSize As Int64 = 0
        Dim TotalSpaceUsed As Int64 = 0
        Dim TotalVolumesSize As Int64 = 0
        Dim TotalVolumesUsed As Int64 = 0
        Dim TotalVolumesFree As Int64 = 0
        Dim TotalHidden As Int64 = 0
        Dim PhysicalList As New List(Of String)
        Dim LogicalList As New List(Of String)
        Dim PartitionList As New List(Of String)
        Dim TDrivesEach_Letters As New List(Of String)
        Dim TotalLetterPartitions As String = ""
        Dim TotalLetterPartitionsLogical As Int64
        Dim TotalPartitionsX As Int32 = 0
        Dim TotalLettersX As Int32 = 0
        Dim TotalLettersY As Int32 = 0
        With D
            TotalSize += .dsd_PhysicallyDiskSize
            TotalSpaceUsed += .LogicalVolumensUsedSpace
            TotalVolumes += .dsd_LogicalVolumes.Count
            Dim TotalPartitionsXEach As Int32 = 0
            Dim TotalLettersXEach As Int32 = 0
            ' Walks every partition of every volume; each partition is counted in
            ' TotalPartitionsXEach whether or not it carries a letter.
            For lv1 As Int32 = 0 To .dsd_LogicalVolumes.Count - 1
                TotalPartitionsXEach += .dsd_LogicalVolumes(lv1).LogicalVolumePartitions.Count
                Dim FIndex As Int32 = .dsd_PhysicalDriveIndex
                Dim FVolume As String = .dsd_LogicalVolumes(lv1).VolumeGUID
                Dim Letters As New List(Of Char)
                For lp1 As Int32 = 0 To .dsd_LogicalVolumes(lv1).LogicalVolumePartitions.Count - 1
                    ' Letters is replaced for each partition, so TotalLettersXEach counts
                    ' partitions with at least one letter, not letters: a partition mapped to C
                    ' and D adds one.
                    Letters = BenchData.Disk.GetDriveLettersForPartitionOfVolume(.dsd_LogicalVolumes(lv1).LogicalVolumePartitions(lp1), FIndex, FVolume)
                    If (Not IsNothing(Letters)) AndAlso (Letters.Count > 0) Then
                        TotalLettersXEach = TotalLettersXEach + 1
                        TDrivesEach_Letters.Add(String.Join("", New String(Letters.ToArray)) & "")
                        ' Only lettered partitions add their length, so this total is the space
                        ' reachable through drive letters.
                        TotalLetterPartitionsLogical = TotalLetterPartitionsLogical + .dsd_LogicalVolumes(lv1).LogicalVolumePartitions(lp1).PartitionLength
                    End If
                Next
            Next
            ' Entries grow by one bracket per list: disk 1 with 2 volumes, 3 partitions and 2
            ' lettered partitions gives 1(2), 1(2)(3) and 1(2)(3)(2).
            PhysicalList.Add(.dsd_PhysicalDriveIndex & "(" & .dsd_LogicalVolumes.Count & ")")
            LogicalList.Add(.dsd_PhysicalDriveIndex & "(" & .dsd_LogicalVolumes.Count & ")(" & TotalPartitionsXEach & ")")
            TotalPartitionsX = TotalPartitionsX + TotalPartitionsXEach
            PartitionList.Add(.dsd_PhysicalDriveIndex & "(" & .dsd_LogicalVolumes.Count & ")(" & TotalPartitionsXEach & ")(" & TotalLettersXEach & ")")
            TotalVolumesSize += .LogicalVolumensSize
            TotalVolumesUsed += .LogicalVolumensUsedSpace
            TotalVolumesFree += .LogicalVolumensFreeSpace
            TotalLettersX = TotalLettersX + .dsd_DriveLettersByPhysicalDevice.Count
            TotalLettersY = .dsd_DriveLettersByPhysicalDevice.Count
            ' Joining a single string adds no separator, so letters C and D become "CD", which is
            ' later split back into one-character strings for GetSpaceForDriveLetters.
            TotalLetterPartitions = TotalLetterPartitions & String.Join(" ", New String(.dsd_DriveLettersByPhysicalDevice.ToArray))
        End With
        ' Space outside the volumes: a 500 GB disk whose volumes total 480 GB shows 20 GB hidden.
        TotalHidden = TotalSize - TotalVolumesSize
        Lbl_Hiddens.Text = " (Hidden size: " & BenchData.Tools.ParseCapacity(TotalHidden, True) & " )"
        Dim StringResult1, StringResult2, StringResult3, StringResult4 As String
        ' Each summary row is comma separated: label, count, per-disk entries, total, used and
        ' free capacities, then free space as a percentage; the percentage divides as Double, so a
        ' zero total gives NaN rather than an exception.
        StringResult1 = "PhysicalDevices" & "," &
            _diskList.Count & ","
        StringResult1 = StringResult1 & String.Join(" ", PhysicalList.ToArray) & "," &
            BenchData.Tools.ParseCapacity(TotalSize, True) & "," &
            BenchData.Tools.ParseCapacity(TotalSpaceUsed, True) & "," &
            BenchData.Tools.ParseCapacity(TotalSize - TotalSpaceUsed, True) & "," &
            (((TotalSize - TotalSpaceUsed) * 100) / TotalSize)
        StringResult2 = "LogicalVolumes" & "," &
            TotalVolumes & ","
        StringResult2 = StringResult2 & String.Join(" ", LogicalList.ToArray) & "," &
            BenchData.Tools.ParseCapacity(TotalVolumesSize, True) & "," &
            BenchData.Tools.ParseCapacity(TotalVolumesUsed, True) & "," &
            BenchData.Tools.ParseCapacity(TotalVolumesFree, True) & "," &
            (((TotalVolumesSize - TotalVolumesUsed) * 100) / TotalVolumesSize)
        StringResult3 = "Partitions" & "," &
            TotalPartitionsX & ","
        StringResult3 = StringResult3 & String.Join(" ", PartitionList.ToArray) & "," &
            BenchData.Tools.ParseCapacity(TotalLetterPartitionsLogical, True).TrimStart & "," &
            BenchData.Tools.ParseCapacity(TotalVolumesUsed, True) & "," &
            BenchData.Tools.ParseCapacity(TotalLetterPartitionsLogical - TotalVolumesUsed, True) & "," &
            (((TotalVolumesSize - TotalVolumesUsed) * 100) / TotalVolumesSize)
        Dim GlobalLettersAsDriveInfo As List(Of BenchData.Disk.dsd_DriveLetterInfo)
        Dim GlobalLettersAsString As List(Of String)
        GlobalLettersAsString = TotalLetterPartitions.Trim().ToCharArray().Select(Function(c) c.ToString()).ToList
        ' Looks up total, used and free bytes for each letter; the three sums below feed the
        ' DriveLetters row.
        GlobalLettersAsDriveInfo = BenchData.Disk.GetSpaceForDriveLetters(GlobalLettersAsString)
        Dim TotalSizeL As Int64 = 0
        Dim TotalUsedL As Int64 = 0
        Dim TotalFreeL As Int64 = 0
        For Each DL In GlobalLettersAsDriveInfo
            TotalSizeL += DL.TotalBytes
            TotalUsedL += DL.UsedBytes
            TotalFreeL += DL.FreeBytes
        Next
        StringResult4 = "DriveLetters" & "," & TotalLettersX & ", " &
            String.Join(" ", TotalLetterPartitions.Trim().ToCharArray().Select(Function(c) c.ToString()).ToArray) & " no childs," &
            BenchData.Tools.ParseCapacity(TotalSizeL, True) & "," &
            BenchData.Tools.ParseCapacity(TotalUsedL, True) & "," &
            BenchData.Tools.ParseCapacity(TotalFreeL, True) & "," &
            (((TotalSizeL - TotalUsedL) * 100) / TotalSizeL)
        ' A failure anywhere in this block reaches the Catch, which blanks the volume, partition
        ' and letter views together so none keeps the previous disk's values. For example, CInt of
        ' the NaN percentage throws when the volumes total zero bytes.
        Try
            ' Dots and spaces are stripped from the capacity text to keep the label short; the
            ' percentage is free over volume size rounded by CInt, so 400 of 500 GB used gives 20%
            ' F.
            MLBL_Volumes.Text = TotalVolumes & " S/U/F: " &
                        BenchData.Tools.ParseCapacity(TotalVolumesSize, False).Replace(".", "").Replace(" ", "") & " " &
                        BenchData.Tools.ParseCapacity(TotalVolumesUsed, False).Replace(".", "").Replace(" ", "") & " " &
                        BenchData.Tools.ParseCapacity(TotalVolumesFree, False).Replace(".", "").Replace(" ", "") & " " &
                        CInt((TotalVolumesSize - TotalVolumesUsed) * 100 / TotalVolumesSize) & "% F"
            Dim cnt As Int32 = 0
            CMB_Volumes.Items.Clear()
            For Each Volume In D.dsd_LogicalVolumes
                cnt = cnt + 1
                ' Numbering starts at Vol1 and follows the order of dsd_LogicalVolumes, so combo
                ' position i is volume i of D.
                CMB_Volumes.Items.Add("Vol" & cnt &
                                  " S/U/F: " &
                                  BenchData.Tools.ParseCapacity(Volume.LogicalVolume_TotalVolumenSize, False) & " " &
                                  BenchData.Tools.ParseCapacity(Volume.LogicalVolume_UsedVolumenSize, False) & " " &
                                  BenchData.Tools.ParseCapacity(Volume.LogicalVolume_FreeVolumenSize, False) & " GUID: " &
                                  Volume.VolumeGUID)
            Next
            CMB_Volumes.SelectedIndex = 0
        Catch ex As Exception
            CMB_Volumes.Items.Clear()
            CMB_Partitions.Items.Clear()
            CMB_Letters.Items.Clear()
            MLBL_Volumes.Text = ""
            MLBL_Partitions.Text = ""
            MLBL_Letters.Text = ""
        End Try
    End Sub
    Public Function GetCurrentTemperature(Product As String) As Int16
        Return 0
    End Function
    Public Function GetSSDDetails(Product As String) As Boolean
        If Interceptor Is Nothing Then Interceptor = New ddbench_log(Console.Out, DateInterval.Second, 2, 33)
        LastLineD = Now
        RemoveHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        AddHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        Console.SetOut(Interceptor)
        Console.WriteLine("Getting NVME Details")
        Return False
    End Function
    ''' <summary>
    ''' The item text carries the physical index after the first |, so "Disk|2" gives 2, converted
    ''' implicitly to Int32; an item without | makes Split return one element and indexing (1)
    ''' throws.
    ''' </summary>
    Private Sub CMB_PhysicalIndex_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMB_PhysicalIndex.OnSelectedIndexChanged
        Pnl_SSD_Title.Visible = False
        Pnl_Col1.Visible = False
        Pnl_Col2.Visible = False
        Pnl_Col3.Visible = False
        Pnl_Col4.Visible = False
        Dim FPhysicalIndex As Int32 = CMB_PhysicalIndex.Items(CMB_PhysicalIndex.SelectedIndex).Split("|")(1)
        If Interceptor Is Nothing Then Interceptor = New ddbench_log(Console.Out, DateInterval.Second, 9, 333)
        LastLineD = Now
        ' Removing before adding keeps exactly one subscription even though this runs on every
        ' disk change; adding alone would raise the handler once per earlier call for each line.
        RemoveHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        AddHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        Console.SetOut(Interceptor)
        Console.WriteLine("Displaying details")
        Call DisplayDetails(FPhysicalIndex)
        Console.WriteLine("Preparing realtime chart")
        UpdateDiskPerformanceChart(FPhysicalIndex)
        ' The Nothing check creates and hooks the timer once; re-adding the Tick handler on every
        ' selection would refresh the chart several times per tick.
        If DiskTimer Is Nothing Then
            DiskTimer = New Timer()
            DiskTimer.Interval = 1000 ' 1000 = 1 seg, 60000 = 1 min
            AddHandler DiskTimer.Tick, AddressOf RefreshDiskChart
            DiskTimer.Start()
        End If
        Console.WriteLine("Realtime chart is done.")
    End Sub
    ''' <summary>
    ''' Finds the disk whose dsd_PhysicalDriveIndex equals PhysicalIndex, compared after implicit
    ''' conversion, and fills the detail labels from it; with no match only the progress bar and
    ''' console change.
    ''' </summary>
    Public Sub DisplayDetails(PhysicalIndex As String)
        ' A failure inside is reported on the console: labels filled before the failing step keep
        ' the new disk's values and later ones keep the old disk's values.
        Try
            If Interceptor Is Nothing Then Interceptor = New ddbench_log(Console.Out, DateInterval.Second, 3, 33)
            LastLineD = Now
            RemoveHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
            AddHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
            Console.SetOut(Interceptor)
            StatusProgressBar.Value = 0
            Console.WriteLine("Displaying details")
            For Each DiskX As BenchData.Disk In _diskList
                If DiskX.dsd_PhysicalDriveIndex = PhysicalIndex Then
                    ' Parentheses are stripped from the vendor text before display.
                    MLBL_Vendor.Text = DiskX.dsd_Vendor.Replace("(", "").Replace(")", "")
                    MLBL_Product.Text = DiskX.dsd_Product
                    MLBL_Revision.Text = DiskX.dsd_Revision
                    MLBL_SerialNumber.Text = DiskX.dsd_SerialNumber
                    MLBL_Removable.Text = DiskX.dsd_RemovableMedia
                    MLBL_CommandQueuing.Text = DiskX.dsd_CommandQueueing
                    MLBL_DeviceType.Text = DiskX.dsd_DeviceTypeStr
                    ' GetName returns Nothing for a value that is not a member of the enum; the
                    ' Replace then throws and the outer Catch ends the whole method.
                    MLBL_FormFactor.Text = System.Enum.GetName(GetType(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR), DiskX.dsd_STORAGE_DEVICE_FORM_FACTOR).Replace("FormFactor", "").Replace("_", ".")
                    MLBL_Bus.Text = DiskX.dsd_BusTypeStr
                    ' IIf evaluates both branches; a zero product type shows Not Specific, any
                    ' other value shows its number.
                    MLBL_Medium.Text = IIf(DiskX.dsd_MEDIUM_PRODUCT_TYPE = 0, "Not Specific", DiskX.dsd_MEDIUM_PRODUCT_TYPE)
                    ' Shows the enum member name for the SMART operational status; a value outside
                    ' the enum yields Nothing and leaves the label empty.
                    MLBL_Health.Text = System.Enum.GetName(GetType(BenchData.Disk.SMART_OperationalStatus), DiskX.dsd_SmartStatusResult_OperationalStatus)
                    Console.WriteLine("Accessing NVME drive")
                    Dim Temperature As String = ""
                    If DefenderException Then
                        Console.WriteLine("Getting Temperature .. this may take some time")
                        Temperature = GetCurrentTemperature(DiskX.dsd_Product)
                        MLBL_Temp.Text = Temperature & " º "
                    End If
                    ' Thresholds are appended to the temperature label only when the device
                    ' reports a positive upper threshold.
                    If DiskX.dsd_STORAGE_TEMPERATURE_INFO.OverThreshold > 0 Then
                        MLBL_Temp.Text = MLBL_Temp.Text & " Min: " & DiskX.dsd_STORAGE_TEMPERATURE_INFO.UnderThreshold & " Max: " & DiskX.dsd_STORAGE_TEMPERATURE_INFO.OverThreshold
                    End If
                    ' Vendor and model are byte arrays turned into text by GetStrFromByteArray;
                    ' spec version and adapter id are shown as they are.
                    MLBL_Adapter.Text = "V/M. " & BenchData.Disk.GetStrFromByteArray(DiskX.dsd_STORAGE_PHYSICAL_ADAPTER_DATA.Vendor) & " " & BenchData.Disk.GetStrFromByteArray(DiskX.dsd_STORAGE_PHYSICAL_ADAPTER_DATA.Model) &
                             "  SV: " & DiskX.dsd_STORAGE_PHYSICAL_ADAPTER_DATA.SpecVersion &
                             "  A.ID: " & DiskX.dsd_STORAGE_PHYSICAL_ADAPTER_DATA.AdapterId
                    ' Shows the two SMART flags in the order given by the caption, e.g. True /
                    ' False.
                    MLBL_Smart.Text = DiskX.dsd_SmartStatusResult.SupportsSmart & " / " & DiskX.dsd_SmartStatusResult.IsEnabled & " (Supported / Enabled)"

                    ' Fills Lbl_Hiddens, MLBL_Volumes and CMB_Volumes for this disk only.
                    DisplayVolumesPartitionsAndLetterPerPhysicalDrive(DiskX)

                    ' The resource name is bus plus the numeric bus type, so type 7 looks up bus7;
                    ' ResourceManager.GetObject returns Nothing for a missing name, which clears
                    ' the image.
                    Pnl_DeviceImg.BackgroundImage = My.Resources.ResourceManager.GetObject("bus" & CByte(DiskX.dsd_BusType))
                    ' The medium image is optional: a failed conversion or lookup is swallowed,
                    ' and the method goes on to pSLC.
                    Try
                        Pic_Medium.BackgroundImage = My.Resources.ResourceManager.GetObject("medium" & CUInt(DiskX.dsd_MEDIUM_PRODUCT_TYPE))
                    Catch ex As Exception

                    End Try

                    If DefenderException Then
                        GetSSDDetails(DiskX.dsd_Product)
                    End If

                    'calculate and show pSLC
                    Dim pSLC As Int16 = BenchData.NvmeHelper.GetPSlc(DiskX.dsd_Product, PhysicalIndex)
                    ' Without a positive pSLC the label shows its plain caption.
                    If pSLC > 0 Then PslcLabel.Text = "pSLC " & pSLC & " GB" Else PslcLabel.Text = "PSLC"
                    ' Both sides are in megabytes: bytes over 1,000,000 here, pSLC gigabytes times
                    ' 1000 below. A 1 TB disk is 1,000,000 MB, and 40 GB pSLC gives 40,000 /
                    ' 1,000,000 × 100 = 4 %.
                    Dim vTotal As Double = DiskX.dsd_PhysicallyDiskSize / 1000000

                    ' A zero size is forced to 1 so the percentage stays finite.
                    If vTotal = 0 Then vTotal = 1
                    Dim fX As Double = pSLC * 1000
                    Dim pSLCpc As Double = fX / vTotal * 100
                    ' Colour bands: zero pSLC is green, 3–6 % amber, 9 % or more red, and anything
                    ' else transparent, including below 3 %, between 6 and 9 %, and negative
                    ' values. So 40 GB on 1 TB gives 4 % and amber, while 100 GB gives 10 % and
                    ' red.
                    If pSLC = 0 Then
                        PslcLabel.BackColor = Color.FromArgb(190, 240, 195)
                    ElseIf (pSLCpc >= 3) And (pSLCpc <= 6) Then
                        PslcLabel.BackColor = Color.FromArgb(250, 220, 175)
                    ElseIf (pSLCpc >= 9) Then
                        PslcLabel.BackColor = Color.FromArgb(245, 185, 185)
                    Else
                        PslcLabel.BackColor = Color.Transparent
                    End If
                End If
            Next
        Catch ex As Exception
            ' The message names the index and the exception text; the loop stops at the failing
            ' disk.
            Console.WriteLine("Unable to display the details of device " & PhysicalIndex & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the combo position; items were added in dsd_LogicalVolumes order, so position i is
    ''' volume i of the displayed disk.
    ''' </summary>
    Private Sub CMB_Volumes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMB_Volumes.OnSelectedIndexChanged
        ReFillPartitionsAndLetters(CMB_Volumes.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Passes the selected partition position so only the letters list is rebuilt.
    ''' </summary>
    Private Sub CMB_Partitions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMB_Partitions.OnSelectedIndexChanged
        Call ReFillLetters(CMB_Partitions.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Each click builds an independent popup with its own form, grid, sampling dictionaries, timer
    ''' and ReadActivityMonitor, so two open popups share no state.
    ''' </summary>
    Private Sub Btn_ShowFileSReadMostActivity_Click(sender As Object, e As EventArgs) Handles Btn_ShowFileSReadMostActivity.Click
        Dim readMonitor As New ReadActivityMonitor(Nothing)
        Dim popupForm As New Form()
        popupForm.Text = "Showing most read activity process / files"
        popupForm.Width = 600
        popupForm.Height = 300
        popupForm.StartPosition = FormStartPosition.CenterScreen

        Dim container As New Panel() With {
        .Dock = DockStyle.Fill,
        .Padding = New Padding(10, 75, 10, 10),
        .BackColor = Color.White
    }
        popupForm.Controls.Add(container)

        readMonitor.ProcessGrid = New DataGridView() With {
        .Dock = DockStyle.Fill,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
        .ReadOnly = True,
        .RowHeadersVisible = False,
        .BackgroundColor = Color.White,
        .BorderStyle = BorderStyle.None
    }
        ' Columns are named P, R, S and F; the Spanish headers read process, read %, speed and
        ' file. F is a link column, so clicks on it arrive through CellContentClick.
        readMonitor.ProcessGrid.Columns.AddRange({
        New DataGridViewTextBoxColumn() With {.Name = "P", .HeaderText = "Proceso"},
        New DataGridViewTextBoxColumn() With {.Name = "R", .HeaderText = "% Lectura"},
        New DataGridViewTextBoxColumn() With {.Name = "S", .HeaderText = "Velocidad"},
        New DataGridViewLinkColumn() With {.Name = "F", .HeaderText = "Archivo", .CellTemplate = New DataGridViewLinkCell() With {.LinkColor = Color.Blue}}
    })
        container.Controls.Add(readMonitor.ProcessGrid)

        ' Dictionaries keyed by Int32 keep the last sample time and previous byte count between
        ' refreshes; they start empty for each popup.
        readMonitor.LastSampleTimes = New Dictionary(Of Int32, DateTime)
        readMonitor.PreviousReadBytes = New Dictionary(Of Int32, UInt64)

        ' The timer is created here but not started; its 3000 ms interval sets the refresh period.
        readMonitor.RefreshTimer = New Timer With {
        .Interval = 3000
    }

        ' OnRefresh points at the monitor's own refresh method; the handlers below connect timer
        ' ticks, link clicks, form load and form close to this same monitor instance.
        readMonitor.OnRefresh = AddressOf readMonitor.RefreshReadRates
        AddHandler readMonitor.RefreshTimer.Tick, AddressOf readMonitor.HandleReadRefresh
        AddHandler readMonitor.ProcessGrid.CellContentClick, AddressOf readMonitor.HandleReadGridCellClick
        AddHandler popupForm.Load, AddressOf readMonitor.HandleReadLoaded
        AddHandler popupForm.FormClosed, AddressOf readMonitor.HandleReadClosed

        ' Show(Me) opens the popup modeless and owned by this form, so it stays above this form
        ' and closes with it.
        popupForm.Show(Me)
    End Sub

    ''' <summary>
    ''' Built the same way as the read popup, with a WriteActivityMonitor, a W column for write
    ''' percentage and PreviousWriteBytes in place of read bytes.
    ''' </summary>
    Private Sub Btn_ShowFileSWriteMostActivity_Click(sender As Object, e As EventArgs) Handles Btn_ShowFileSWriteMostActivity.Click
        Dim writeMonitor As New WriteActivityMonitor(Nothing)
        Dim popupForm As New Form()
        popupForm.Text = "Showing most write activity process / files"
        popupForm.Width = 600
        popupForm.Height = 300
        popupForm.StartPosition = FormStartPosition.CenterScreen

        Dim container As New Panel() With {
        .Dock = DockStyle.Fill,
        .Padding = New Padding(10, 75, 10, 10),
        .BackColor = Color.White
    }
        popupForm.Controls.Add(container)

        writeMonitor.ProcessGrid = New DataGridView() With {
        .Dock = DockStyle.Fill,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
        .ReadOnly = True,
        .RowHeadersVisible = False,
        .BackgroundColor = Color.White,
        .BorderStyle = BorderStyle.None
    }
        writeMonitor.ProcessGrid.Columns.AddRange({
        New DataGridViewTextBoxColumn() With {.Name = "P", .HeaderText = "Proceso"},
        New DataGridViewTextBoxColumn() With {.Name = "W", .HeaderText = "% Escritura"},
        New DataGridViewTextBoxColumn() With {.Name = "S", .HeaderText = "Velocidad"},
        New DataGridViewLinkColumn() With {.Name = "F", .HeaderText = "Archivo", .CellTemplate = New DataGridViewLinkCell() With {.LinkColor = Color.Blue}}
    })
        container.Controls.Add(writeMonitor.ProcessGrid)

        writeMonitor.LastSampleTimes = New Dictionary(Of Int32, DateTime)
        writeMonitor.PreviousWriteBytes = New Dictionary(Of Int32, UInt64)

        writeMonitor.RefreshTimer = New Timer With {
        .Interval = 3000
    }

        writeMonitor.OnRefresh = AddressOf writeMonitor.RefreshWriteRates
        AddHandler writeMonitor.RefreshTimer.Tick, AddressOf writeMonitor.HandleWriteRefresh
        AddHandler writeMonitor.ProcessGrid.CellContentClick, AddressOf writeMonitor.HandleWriteGridCellClick
        AddHandler popupForm.Load, AddressOf writeMonitor.HandleWriteLoaded
        AddHandler popupForm.FormClosed, AddressOf writeMonitor.HandleWriteClosed

        popupForm.Show(Me)
    End Sub

    ''' <summary>
    ''' Both per-disk buttons only show a message box; no monitor or popup is created.
    ''' </summary>
    Private Sub ShowFileSReadMostActivityPerDisk_Click_1(sender As Object, e As EventArgs) Handles Btn_ShowFileSReadMostActivityPerDisk.Click
        MsgBox("This is a demo / trial, some features are not available. Consider obtain a license. ")
    End Sub

    Private Sub ShowFileSWriteMostActivityPerDisk_Click(sender As Object, e As EventArgs) Handles Btn_ShowFileSWriteMostActivityPerDisk.Click
        MsgBox("This is a demo / trial, some features are not available. Consider obtain a license. ")
    End Sub
    ''' <summary>
    ''' Builds the write-activity popup for one drive letter with a DriveWriteActivityMonitor, wired
    ''' the same way as the button popups.
    ''' </summary>
    Public Sub ShowFileSWriteMostActivity(driveLetter As String)
        Dim driveMonitor As New DriveWriteActivityMonitor(Nothing)
        Dim popupForm As New Form()

        ' Normalizar la letra de la unidad a un formato uniforme, eliminando ":" y espacios, y asegurándose de que esté en mayúsculas
        driveMonitor.DriveLetter = driveLetter.Trim().Replace(":", "").Replace("\", "").ToUpper()

        popupForm.Text = "Showing most write activity process / files (Drive " & driveMonitor.DriveLetter & ":)"
        popupForm.Width = 600
        popupForm.Height = 300
        popupForm.StartPosition = FormStartPosition.CenterScreen

        Dim container As New Panel() With {
        .Dock = DockStyle.Fill,
        .Padding = New Padding(10, 75, 10, 10),
        .BackColor = Color.White
    }
        popupForm.Controls.Add(container)

        driveMonitor.ProcessGrid = New DataGridView() With {
        .Dock = DockStyle.Fill,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
        .ReadOnly = True,
        .RowHeadersVisible = False,
        .BackgroundColor = Color.White,
        .BorderStyle = BorderStyle.None
    }
        driveMonitor.ProcessGrid.Columns.AddRange({
        New DataGridViewTextBoxColumn() With {.Name = "P", .HeaderText = "Proceso"},
        New DataGridViewTextBoxColumn() With {.Name = "W", .HeaderText = "% Escritura"},
        New DataGridViewTextBoxColumn() With {.Name = "S", .HeaderText = "Velocidad"},
        New DataGridViewLinkColumn() With {.Name = "F", .HeaderText = "Archivo", .CellTemplate = New DataGridViewLinkCell() With {.LinkColor = Color.Blue}}
    })
        container.Controls.Add(driveMonitor.ProcessGrid)

        driveMonitor.LastSampleTimes = New Dictionary(Of Int32, DateTime)
        driveMonitor.PreviousWriteBytes = New Dictionary(Of Int32, UInt64)

        driveMonitor.RefreshTimer = New Timer With {
        .Interval = 3000
    }

        driveMonitor.OnRefresh = AddressOf driveMonitor.RefreshWriteRates
        AddHandler driveMonitor.RefreshTimer.Tick, AddressOf driveMonitor.HandleWriteRefresh
        AddHandler driveMonitor.ProcessGrid.CellContentClick, AddressOf driveMonitor.HandleWriteGridCellClick
        AddHandler popupForm.Load, AddressOf driveMonitor.HandleWriteLoaded
        AddHandler popupForm.FormClosed, AddressOf driveMonitor.HandleWriteClosed

        ' The owner is whichever form is active at this moment; ActiveForm returns Nothing when
        ' the application is not in the foreground, and the popup then opens without an owner.
        popupForm.Show(ActiveForm())
    End Sub

End Class
