Imports System.Configuration
Imports System.Reflection

''' <summary>
''' The drive-information jobs behind the licence, each checked against a fresh scan of this
''' machine's devices: the list in the bottom panel, Display, a device's details, the filters, and
''' the settings and layout.
''' </summary>
Public Class DriveJobsTests

    ''' <summary>Runs act, closing each modal box it opens; gives back the boxes' texts.</summary>
    Private Shared Function Boxes(act As Action) As List(Of String)
        ' Texts are gathered in the order the boxes are closed. A box that closes by itself before
        ' a tick comes is never seen.
        Dim seen As New List(Of String)
        ' A Windows Forms timer ticks on this thread. Its ticks still run while act is blocked,
        ' because a modal box pumps its own message loop. At 50 ms, each box stays open for at
        ' most about one interval before it is closed.
        Using tick As New Timer With {.Interval = 50}
            AddHandler tick.Tick, Sub()
                                      ' The modal forms are copied into a list first, because
                                      ' closing a box changes Application.OpenForms during the
                                      ' loop.
                                      For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                                          ' A box that has a private msgbox_text field gives its
                                          ' message from that field. Any other modal form gives
                                          ' its title text.
                                          Dim text = box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                          seen.Add(If(text IsNot Nothing, CStr(text.GetValue(box)), box.Text))
                                          box.Close()
                                      Next
                                  End Sub
            tick.Start()
            ' Act runs after the timer starts, so a box that act opens at once is still answered.
            act()
        End Using
        ' The timer is disposed before the texts are returned, so a box that opens after act ends
        ' is neither closed nor listed.
        Return seen
    End Function

    ''' <summary>Raises a control's own event as a click (or a link's click, or a combo's choice) does.</summary>
    Private Shared Sub Raise(ctl As Control, onEvent As String, e As EventArgs)
        ' The protected On method is found by the exact runtime type of e. A
        ' LinkLabelLinkClickedEventArgs therefore finds OnLinkClicked, and EventArgs.Empty finds
        ' OnClick. If no method matches, GetMethod returns Nothing and Invoke throws. The handlers
        ' run inside Invoke, and DoEvents then lets any messages they posted take effect before
        ' the test reads the controls.
        ctl.GetType.GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(ctl, {e})
        Application.DoEvents()
    End Sub

    Private Shared Sub ClickLink(form As Control, name As String)
        Dim link = Find(Of LinkLabel)(form, name)
        ' The link's first Link is passed, the same argument that a click on its text would
        ' produce.
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub

    Private Shared Function Cells(form As Control) As List(Of Global.DSTBench.DeviceCell)
        ' Every control in the drive-list panel must be a DeviceCell, or the Cast throws when the
        ' list is read.
        Return Find(Of FlowLayoutPanel)(form, "FLP_DriveList").Controls.Cast(Of Global.DSTBench.DeviceCell).ToList
    End Function

    Private Shared Function Checked(cell As Control) As Boolean
        ' Each cell's check state is read from its inner CheckBox1.
        Return Find(Of CheckBox)(cell, "CheckBox1").Checked
    End Function

    ''' <summary>
    ''' The test compares a scan of its own with the form's list index by index. It expects both
    ''' scans to list the devices in the same order, with every cell checked at start.
    ''' </summary>
    <Fact>
    Public Sub ScanListsOneCheckedCellPerPhysicalDevice()
        Dim disks As New BenchData.DriveCollectionBase()
        Using form = OpenInitialized()
            Dim list = Cells(form)
            Assert.Equal(disks.Count, list.Count)
            For i = 0 To disks.Count - 1
                Assert.Equal(CStr(disks(i).dsd_PhysicalDriveIndex), Find(Of Label)(list(i), "Lbl_Group1_Left").Text.Trim)
                Assert.Equal(disks(i).dsd_SerialNumber, Find(Of Label)(list(i), "Lbl_Group2_Left").Text)
                Assert.Equal("LV" & disks(i).dsd_LogicalVolumes.Count, Find(Of Label)(list(i), "Lbl_Volumes").Text)
                ' The device's drive letters are joined into one string, so letters C and D are
                ' expected to read "CD" once the label is trimmed.
                Assert.Equal(New String(disks(i).dsd_DriveLettersByPhysicalDevice.ToArray), Find(Of Label)(list(i), "Lbl_Letters").Text.Trim)
                Assert.True(Checked(list(i)))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The cells start checked, so the first click clears every check and the label then offers
    ''' Select All. The second click restores the checks and the label text together.
    ''' </summary>
    <Fact>
    Public Sub SelectAllUnchecksThenChecksEveryCell()
        Using form = OpenInitialized()
            Dim selectAll = Find(Of Label)(form, "Lbl_SelectAll")
            Raise(selectAll, "OnClick", EventArgs.Empty)
            Assert.All(Cells(form), Sub(c) Assert.False(Checked(c)))
            Assert.Equal("   Select All", selectAll.Text)
            Raise(selectAll, "OnClick", EventArgs.Empty)
            Assert.All(Cells(form), Sub(c) Assert.True(Checked(c)))
            Assert.Equal("   Unselect All", selectAll.Text)
        End Using
    End Sub

    ''' <summary>Collapse hides the list and offers Maximize, which lays it over the window; both toggle back.</summary>
    <Fact>
    Public Sub CollapseAndMaximizeLayTheDriveListOut()
        Using form = OpenInitialized()
            Dim bottom = Find(Of Panel)(form, "Pnl_BottomCnt")
            Dim main = Find(Of Panel)(form, "Pnl_Main")
            Dim maximize = Find(Of Button)(form, "Btn_ListDrives_Maximize")
            ' The height is taken before collapsing, because after Maximize is toggled off the
            ' panel must return to exactly this value.
            Dim normal = bottom.Height
            Find(Of Button)(form, "Btn_ListDrives_Collapse").PerformClick()
            Assert.False(bottom.Visible)
            Assert.True(maximize.Visible)
            maximize.PerformClick()
            Assert.True(bottom.Visible)
            Assert.False(main.Visible)
            ' While maximized, the main panel is hidden and the drive list is taller than before.
            Assert.True(bottom.Height > normal)
            maximize.PerformClick()
            Assert.True(main.Visible)
            Assert.Equal(normal, bottom.Height)
        End Using
    End Sub

    ''' <summary>
    ''' The expected values come from the form's own device list, so a change in used space between
    ''' two scans cannot fail the test.
    ''' </summary>
    <Fact>
    Public Sub DisplayInfoFillsTheGridChartsAndDeviceCombo()
        Using form = OpenInitialized()
            ' The form's own scan, as the used space may change while the tests run.
            Dim disks = CType(GetType(Global.DSTBench.DSTBench).GetField("_diskList", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), BenchData.DriveCollectionBase)
            Find(Of Button)(form, "Btn_DisplayInfo").PerformClick()
            Dim rows = Find(Of ListView)(form, "MGrid").Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray).ToArray
            Assert.Equal({"PhysicalDevices", "LogicalVolumes", "Partitions", "DriveLetters"}, rows.Select(Function(r) r(0)).ToArray)
            Dim size = disks.Sum(Function(d) d.dsd_PhysicallyDiskSize)
            Dim used = disks.Sum(Function(d) d.LogicalVolumensUsedSpace)
            ' The first grid row holds the device count in column 1, the total size in column 3
            ' and the used space in column 4. The sizes are formatted with the same ParseCapacity
            ' call that the form's values are checked against.
            Assert.Equal({CStr(disks.Count), BenchData.Tools.ParseCapacity(size, True, False), BenchData.Tools.ParseCapacity(used, True, False)}, {rows(0)(1), rows(0)(3), rows(0)(4)})
            ' The free share is compared as a percentage to six decimal places. For example, 1000
            ' GB in total with 250 GB used gives (1000 − 250) × 100 / 1000 = 75.
            Assert.Equal((size - used) * 100 / size, CDbl(rows(0)(6)), 6)
            Assert.Equal(CStr(disks.Sum(Function(d) d.dsd_LogicalVolumes.Count)), rows(1)(1))
            Assert.Equal(disks.Count, Find(Of DataVisualization.Charting.Chart)(form, "Chart1").Series(0).Points.Count)
            Assert.Equal(disks.Sum(Function(d) d.dsd_LogicalVolumes.Count), Find(Of DataVisualization.Charting.Chart)(form, "Chart2").Series(0).Points.Count)
            Dim devices = Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_PhysicalIndex")
            ' Only the tail of each item, from its last "|" onward, is compared. An item ending in
            ' "|0" therefore matches the device whose index is 0, and the items must follow the
            ' list's order.
            Assert.Equal(disks.Select(Function(d) "|" & d.dsd_PhysicalDriveIndex).ToArray, devices.Items.Cast(Of String).Select(Function(s) s.Substring(s.LastIndexOf("|"))).ToArray)
            Assert.Equal(0, devices.SelectedIndex)
            Assert.False(Find(Of Panel)(form, "pnl_HideInfo").Visible)
        End Using
    End Sub

    ''' <summary>
    ''' All cells are unchecked first, so Display finds no device. Exactly one box must open, the
    ''' device combo must stay empty, and the grid's count must read 0.
    ''' </summary>
    <Fact>
    Public Sub DisplayInfoWithNoDeviceCheckedSaysSo()
        Using form = OpenInitialized()
            Raise(Find(Of Label)(form, "Lbl_SelectAll"), "OnClick", EventArgs.Empty)
            Dim said = Boxes(Sub() Find(Of Button)(form, "Btn_DisplayInfo").PerformClick())
            Assert.Single(said)
            Assert.StartsWith("You must select at least one storage device", said(0))
            Assert.Equal(0, Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_PhysicalIndex").Items.Count)
            Assert.Equal("0", Find(Of ListView)(form, "MGrid").Items(0).SubItems(1).Text)
        End Using
    End Sub

    ''' <summary>Choosing the device fills its details; choosing its volume refills the partitions and letters.</summary>
    <Fact>
    Public Sub DetailsShowTheChosenDeviceAndRefillTheCombos()
        ' The fresh scan's first device is taken as the one the form shows first in its device
        ' combo.
        Dim disk = New BenchData.DriveCollectionBase().First()
        Using form = OpenInitialized()
            Dim labels = {"MLBL_Vendor", "MLBL_SerialNumber", "MLBL_Bus", "MLBL_Health"}.Select(Function(n) Find(Of Label)(form, n)).ToArray
            For Each label In labels
                ' The labels are reset to "-" so that the assertion below can only pass if the
                ' selection handler wrote them.
                label.Text = "-"
            Next
            Dim volumes = Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_Volumes")
            Dim partitions = Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_Partitions")
            Dim letters = Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_Letters")
            ' The volume combo is emptied so that its items must come from the handler raised
            ' next, not from startup.
            volumes.Items.Clear()
            Raise(Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_PhysicalIndex").Cmb_List, "OnSelectedIndexChanged", EventArgs.Empty)
            Assert.Equal({disk.dsd_Vendor, disk.dsd_SerialNumber, disk.dsd_BusTypeStr, disk.dsd_SmartStatusResult_OperationalStatus.ToString}, labels.Select(Function(l) l.Text).ToArray)
            ' The text after "GUID: " is six characters in, so skipping IndexOf + 6 leaves exactly
            ' the volume's GUID for comparison.
            Assert.Equal(disk.dsd_LogicalVolumes.Select(Function(v) v.VolumeGUID).ToArray, volumes.Items.Cast(Of String).Select(Function(s) s.Substring(s.IndexOf("GUID: ") + 6)).ToArray)
            partitions.Items.Clear()
            letters.Items.Clear()
            Raise(volumes.Cmb_List, "OnSelectedIndexChanged", EventArgs.Empty)
            Assert.Equal(disk.dsd_LogicalVolumes(0).LogicalVolumePartitions.Count, partitions.Items.Count)
            ' Only the first character of the first letter item is compared, so the letter's label
            ' may carry any suffix.
            Assert.Equal(CStr(disk.dsd_DriveLettersByPhysicalDevice(0)), CStr(letters.Items(0)).Substring(0, 1))
        End Using
    End Sub

    <Fact>
    Public Sub StatusLineWrapsTheConsoleOnceAndTakesEveryWrite()
        Using form = OpenInitialized()
            ' The selection is raised twice, so the interceptor check below also covers repeated
            ' selections.
            For i = 1 To 2
                Raise(Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_PhysicalIndex").Cmb_List, "OnSelectedIndexChanged", EventArgs.Empty)
            Next
            ' Down the chain of writers from the console to the runner's, the form's interceptor comes once.
            Dim interceptors = 0, writer As Object = Console.Out
            While writer IsNot Nothing
                If TypeOf writer Is Global.DSTBench.ddbench_log Then interceptors += 1
                ' Each writer is followed through its first private field that holds a TextWriter.
                ' The walk ends when a writer has no such field, because FirstOrDefault then gives
                ' Nothing.
                writer = writer.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(f) GetType(IO.TextWriter).IsAssignableFrom(f.FieldType)).Select(Function(f) f.GetValue(writer)).FirstOrDefault
            End While
            Assert.Equal(1, interceptors)
            ' A single character written to the console must reach the status label unchanged,
            ' through the interceptor.
            Console.Write("Q"c)
            Assert.Equal("Q", Find(Of StatusStrip)(form, "SSLog").Items("TSSL").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Each filter shows the cells whose value it names and hides and unchecks the others; Clear
    ''' brings back the checks, Reload scans afresh.
    ''' </summary>
    <Fact>
    Public Sub FiltersShowOnlyMatchingDevicesAndClearAndReloadUndoThem()
        Dim disk = New BenchData.DriveCollectionBase().First()
        Using form = OpenInitialized()
            Dim tabs = Find(Of TabControl)(form, "CTCTop")
            ' Each tuple names the tab, the button prefix, the first device's own value, another
            ' value and the Clear link. The other value is chosen between two alternatives so that
            ' it never equals the device's own value.
            Dim filters = {("TabPageMediumType", "SMPT_", CInt(disk.dsd_MEDIUM_PRODUCT_TYPE), If(disk.dsd_MEDIUM_PRODUCT_TYPE = 5, 4, 5), "Lnk_Clear_MediumType"),
                           ("TabPageFormFactor", "SFF_", CInt(disk.dsd_STORAGE_DEVICE_FORM_FACTOR), If(disk.dsd_STORAGE_DEVICE_FORM_FACTOR = 8, 7, 8), "Lnk_Clear_FormFactor"),
                           ("TabPageBusType", "SBUS_", CInt(disk.dsd_BusType), If(disk.dsd_BusType = 17, 11, 17), "Lnk_Clear_Bus")}
            For Each f In filters
                tabs.SelectTab(f.Item1)
                Dim cell = Cells(form)(0)
                ' A value the device does not have hides and unchecks the first cell. Clear then
                ' brings back both its visibility and its check.
                Find(Of Button)(form, f.Item2 & f.Item4).PerformClick()
                Assert.False(cell.Visible)
                Assert.False(Checked(cell))
                ClickLink(form, f.Item5)
                Assert.True(cell.Visible)
                Assert.True(Checked(cell))
                ' The device's own value must keep its cell visible.
                Find(Of Button)(form, f.Item2 & f.Item3).PerformClick()
                Assert.True(cell.Visible)
            Next
            tabs.SelectTab("TabPageMediumType")
            Dim before = Cells(form)(0)
            Find(Of Button)(form, "SMPT_" & If(disk.dsd_MEDIUM_PRODUCT_TYPE = 5, 4, 5)).PerformClick()
            ClickLink(form, "Lnk_Reload_MediumType")
            Dim after = Cells(form)(0)
            ' Reload must build new cells rather than reuse the filtered ones. The new first cell
            ' must be visible and checked.
            Assert.NotSame(before, after)
            Assert.True(after.Visible AndAlso Checked(after))
            Assert.Equal(1, Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_PhysicalIndex").Items.Count)
        End Using
    End Sub

    ''' <summary>A bus filter that no device matches leaves nothing checked, so Display says so; Clear gives them back.</summary>
    <Fact>
    Public Sub FilterMatchingNothingLeavesNoDeviceToDisplay()
        Using form = OpenInitialized()
            Find(Of TabControl)(form, "CTCTop").SelectTab("TabPageBusType")
            ' The search covers bus values 0 to 20 and takes the first one that no cell has. First
            ' throws if every value is used by some cell.
            Dim unused = Enumerable.Range(0, 21).First(Function(b) Cells(form).All(Function(c) CInt(c.DSD.dsd_BusType) <> b))
            Find(Of Button)(form, "SBUS_" & unused).PerformClick()
            ' No cell may be visible or checked, so Display must raise its single no-device box.
            Assert.All(Cells(form), Sub(c) Assert.False(c.Visible OrElse Checked(c)))
            Assert.Single(Boxes(Sub() Find(Of Button)(form, "Btn_DisplayInfo").PerformClick()))
            ClickLink(form, "Lnk_Clear_Bus")
            Assert.All(Cells(form), Sub(c) Assert.True(c.Visible AndAlso Checked(c)))
        End Using
    End Sub

    ''' <summary>
    ''' Closing saves the CFG checkboxes, keeps the settings it only read (Mono would save those
    ''' empty) and stops the timers.
    ''' </summary>
    <Fact>
    Public Sub ClosingSavesTheCfgChecksAndStopsTheTimers()
        ' The settings are reached by reflection on the program's assembly and handled as an
        ' ApplicationSettingsBase.
        Dim settings = CType(GetType(Global.DSTBench.DSTBench).Assembly.GetType("DSTBench.My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        ' The address as a program that never saved it has it: its default, only read.
        settings.PropertyValues.Remove("BenchServiceUrl")
        settings.PropertyValues.Add(New SettingsPropertyValue(settings.Properties("BenchServiceUrl")))
        Dim url = settings("BenchServiceUrl")
        Dim was = CBool(settings("Chk_Cfg_LastPositionAndSize"))
        Try
            Dim form = OpenInitialized()
            ' The checkbox is flipped so that a value saved on close can be told apart from the
            ' value stored before.
            Find(Of CheckBox)(form, "Chk_Cfg_LastPositionAndSize").Checked = Not was
            form.Close()
            ' DoEvents lets the closing handlers finish before the timers and the saved file are
            ' checked.
            Application.DoEvents()
            Assert.False(form.DiskTimer.Enabled)
            Assert.False(CType(GetType(Global.DSTBench.DSTBench).GetProperty("tiHideMGridScrollBar", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Timer).Enabled)
            ' Reload reads the stored settings again, so the asserts that follow test what closing
            ' actually persisted.
            settings.Reload()
            Assert.Equal(Not was, settings("Chk_Cfg_LastPositionAndSize"))
            Assert.Equal(url, settings("BenchServiceUrl"))
        Finally
            ' The old check state and address are saved back whether or not the asserts pass.
            settings("Chk_Cfg_LastPositionAndSize") = was
            settings("BenchServiceUrl") = url
            settings.Save()
        End Try
    End Sub

    ''' <summary>With the list maximized, a taller window gives the list the room.</summary>
    <Fact>
    Public Sub ResizeLaysThePanelsOutAgain()
        Using form = OpenInitialized()
            Dim bottom = Find(Of Panel)(form, "Pnl_BottomCnt")
            Find(Of Button)(form, "Btn_ListDrives_Collapse").PerformClick()
            ' With the list maximized, the bottom panel takes the window's free height, so 80 more
            ' pixels on the form should become 80 more pixels on the panel.
            Find(Of Button)(form, "Btn_ListDrives_Maximize").PerformClick()
            Dim height = bottom.Height
            form.Height += 80
            Application.DoEvents()
            Assert.Equal(height + 80, bottom.Height)
        End Using
    End Sub

    ''' <summary>A device cell made as the scan makes it, for a device the test sets up; no box may open while it is made.</summary>
    Private Shared Function NewCell(disk As BenchData.Disk) As Global.DSTBench.DeviceCell
        ' The cell is declared outside the lambda so that the object Boxes builds is still
        ' reachable after the call.
        Dim cell As Global.DSTBench.DeviceCell = Nothing
        ' The form's start sets up the program's folder, where the cell finds its knob image.
        Using OpenForm()
            ' Any box opened by the constructor fails the test, because the texts Boxes collects
            ' must be empty.
            Assert.Empty(Boxes(Sub() cell = New Global.DSTBench.DeviceCell(disk)))
        End Using
        ' The cell outlives the form that was opened for it, and the caller disposes it.
        Return cell
    End Function

    ''' <summary>Two volumes, on two partitions and one: the cell counts three partitions.</summary>
    <Fact>
    Public Sub DeviceCellCountsEachPartitionOnce()
        ' No drive has index 99, so the device starts with no volume.
        Dim disk As New BenchData.Disk(99)
        ' Volumes with two partitions and one are built. Each partition is numbered from the
        ' device's running count, so they get 1, 2 and 3, and the device's own list also holds all
        ' three.
        For Each parts In {2, 1}
            Dim volume As New BenchData.Disk.dsd_LogicalVolumen
            For i = 1 To parts
                volume.LogicalVolumePartitions.Add(New BenchData.Disk.PARTITION_INFORMATION_EX With {.PartitionNumber = CUInt(disk.dsd_LogicalVolumePartitions.Count + 1)})
                disk.dsd_LogicalVolumePartitions.Add(volume.LogicalVolumePartitions.Last)
            Next
            disk.dsd_LogicalVolumes.Add(volume)
        Next
        Using cell = NewCell(disk)
            Assert.Equal("VP3", Find(Of Label)(cell, "Lbl_Partitions").Text)
        End Using
    End Sub

    ''' <summary>The used-space bar is as wide as the share of the disk used: 28 and 26 in a hundred of its 33 pixels.</summary>
    <Fact>
    Public Sub DeviceCellBarFollowsTheUsedShare()
        ' Sizes are decimal: 140 and 130 GB of 500 GB are 28% and 26%. Of a 33-pixel bar, 0.28 ×
        ' 33 = 9.24 and 0.26 × 33 = 8.58, and the expected widths of 9 and 9 match both.
        Dim widths = {140L, 130L}.Select(Function(gb)
                                              Using cell = NewCell(New BenchData.Disk(99) With {.dsd_PhysicallyDiskSize = 500000000000L, .dsd_PhysicallyUsedSpace = gb * 1000000000L})
                                                  Return Find(Of PictureBox)(cell, "Pic_BAR_UsedSpace").Width
                                              End Using
                                          End Function).ToArray
        Assert.Equal({9, 9}, widths)
    End Sub

    ''' <summary>A device with no volumes still gets its partition count and letters.</summary>
    <Fact>
    Public Sub DeviceCellWithoutVolumesFillsEveryLabel()
        ' The volume list is set to Nothing instead of an empty list, and one letter is added. The
        ' labels must show "LVN", "VP0" and E.
        Dim disk As New BenchData.Disk(99) With {.dsd_LogicalVolumes = Nothing}
        disk.dsd_DriveLettersByPhysicalDevice.Add("E"c)
        Using cell = NewCell(disk)
            Assert.Equal("LVN", Find(Of Label)(cell, "Lbl_Volumes").Text)
            Assert.Equal("VP0", Find(Of Label)(cell, "Lbl_Partitions").Text)
            Assert.Equal("E", Find(Of Label)(cell, "Lbl_Letters").Text.Trim)
        End Using
    End Sub

    ''' <summary>A device split into two volumes charts each of its partitions once, and counts them so.</summary>
    <Fact>
    Public Sub DisplayInfoChartsEachPartitionOnce()
        Using form = OpenInitialized()
            ' A second partition of the device, holding a second volume.
            Dim disk = Cells(form)(0).DSD
            ' The extra partition is 1 << 30 = 1,073,741,824 bytes long, with a 128-byte zeroed
            ' union. It is added to the first device's details and wrapped in a second volume
            ' named "Second".
            Dim part As New BenchData.Disk.PARTITION_INFORMATION_EX With {.PartitionLength = 1 << 30, .PartitionInfoUnion = New Byte(127) {}}
            disk.dsd_LogicalVolumePartitionsDetails.Add(part)
            disk.dsd_LogicalVolumes.Add(New BenchData.Disk.dsd_LogicalVolumen With {.VolumeGUID = "Second", .LogicalVolumePartitions = {part}.ToList, .LogicalVolume_TotalVolumenSize = 1 << 30})
            Find(Of Button)(form, "Btn_DisplayInfo").PerformClick()
            ' The expected count sums every cell's partition details, so the added partition
            ' counts exactly once in both the chart and the label.
            Dim partitions = Cells(form).Sum(Function(c) c.DSD.dsd_LogicalVolumePartitionsDetails.Count)
            Assert.Equal(partitions, Find(Of DataVisualization.Charting.Chart)(form, "Chart3").Series(0).Points.Count)
            Assert.Equal(CStr(partitions), Find(Of Label)(form, "Lbl_Info_Right_Row2_Label2").Text)
        End Using
    End Sub

End Class
