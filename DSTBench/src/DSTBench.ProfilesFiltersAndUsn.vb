' Implements several parts of the main form: a live window showing one drive's most-read processes
' and files, the benchmark profile and preset combos, filters over the drive list, the top tab
' control with an embedded console, and a folder browser that loads a file's history into a grid.
' The medium, form-factor and bus filters share one snapshot, DeviceCellChecksWithoutFilter. Each
' filter writes that snapshot before it hides cells, and ClearAllFilters reads it back, so a
' filter must run before a clear. The folder tree fills itself lazily through "Loading..."
' placeholder nodes. AfterSelect fills ListView1 and FullFileAndPaths in the same order, and the
' ListView selection handler relies on that order to find a file's path. The CMDInserted flag lets
' the console tab embed at most one successful console.
Imports System.ComponentModel
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Public Class DSTBench
    Inherits System.Windows.Forms.Form


#Region "Alerts and Demo warns"

    ''' <summary>
    ''' Builds a new window on every call, so two windows for the same drive each get their own
    ''' timer, grid and dictionaries and refresh on their own.
    ''' </summary>
    Sub ShowFileSReadMostActivity(driveLetter As String)
        ' ==============================================
        ' Create and setup the form
        ' ==============================================
        Dim selectionForm As New Form

        ' Reduces the argument to a bare upper-case letter: " c:\ " trims to "c:\", loses ":" and
        ' "\" to give "c", then becomes "C", which the title shows as "Drive C:".
        Dim targetDrive As String = driveLetter.Trim().Replace(":", "").Replace("\", "").ToUpper()
        Dim filesGrid As DataGridView
        selectionForm.Text = $"Showing most read activity process / files (Drive {targetDrive}:)"
        selectionForm.Width = 600
        selectionForm.Height = 300
        selectionForm.StartPosition = FormStartPosition.CenterScreen

        ' The 75-pixel top padding leaves an empty white band above the grid, which fills the rest
        ' of the panel.
        Dim paddingPanel As New Panel With {
            .Dock = DockStyle.Fill,
            .Padding = New Padding(10, 75, 10, 10),
            .BackColor = Color.White
        }
        ' The panel is added to the form before the grid is added to the panel, so docking of the
        ' grid happens inside the padded area.
        selectionForm.Controls.Add(paddingPanel)

        ' Create a grid to display top read files
        filesGrid = New DataGridView With {
            .Dock = DockStyle.Fill,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
            .ReadOnly = True,
            .RowHeadersVisible = False,
            .BackgroundColor = Color.White,
            .BorderStyle = BorderStyle.None
        }

        ' Add columns
        filesGrid.Columns.AddRange(New DataGridViewColumn() {
            New DataGridViewTextBoxColumn() With {.Name = "P", .HeaderText = "Proceso"},
            New DataGridViewTextBoxColumn() With {.Name = "R", .HeaderText = "% Lectura"},
            New DataGridViewTextBoxColumn() With {.Name = "S", .HeaderText = "Velocidad"},
            New DataGridViewLinkColumn() With {.Name = "F", .HeaderText = "Archivo", .CellTemplate = New DataGridViewLinkCell() With {.LinkColor = Color.Blue}}
        })

        paddingPanel.Controls.Add(filesGrid)

        ' ==============================================
        ' Add real-time monitoring code
        ' ==============================================

        ' Store process read history
        Dim processReadHistory As New Dictionary(Of Integer, DateTime)
        ' Both dictionaries are keyed by Integer and are captured by the lambda below, so they
        ' live as long as the window and every refresh receives the same instances, carrying
        ' values from one tick to the next.
        Dim processLastReads As New Dictionary(Of Integer, ULong)
        ' A WinForms timer raises Tick on the UI thread, so the refresh can touch the grid
        ' directly; 3000 means one refresh every 3 seconds.
        Dim refreshTimer As New System.Windows.Forms.Timer With {.Interval = 3000}
        ' Wrapping the call in one Action lets the timer tick and the first load run exactly the
        ' same refresh with the same arguments.
        Dim refreshAction As Action = Sub() RefreshTopProcesses(targetDrive, filesGrid, processReadHistory, processLastReads)


        AddHandler refreshTimer.Tick, Sub(s, ev) refreshAction.Invoke()

        AddHandler filesGrid.CellContentClick, Sub(s, ev)
                                                   ' Header clicks report row index -1, so the index
                                                   ' checks keep them out, and only the link column
                                                   ' named "F" opens a location, using the cell's text
                                                   ' as the path.
                                                   If ev.ColumnIndex >= 0 AndAlso ev.RowIndex >= 0 AndAlso filesGrid.Columns(ev.ColumnIndex).Name = "F" Then
                                                       Dim cellValue = filesGrid.Rows(ev.RowIndex).Cells(ev.ColumnIndex).Value
                                                       If Not cellValue Is Nothing Then
                                                           OpenFileLocation(cellValue.ToString)
                                                       End If
                                                   End If
                                               End Sub


        ' Add handlers to start/stop timer with form
        AddHandler selectionForm.Load, Sub(sender, e)
                                           ' The timer starts first and the direct call fills the
                                           ' grid at once, instead of leaving it empty until the
                                           ' first 3-second tick.
                                           refreshTimer.Start()
                                           refreshAction.Invoke()
                                       End Sub

        AddHandler selectionForm.FormClosed, Sub(sender, e)
                                                 ' Stopping and disposing the timer on close ends the
                                                 ' ticks, so no refresh runs for a window that is
                                                 ' gone.
                                                 refreshTimer.Stop()
                                                 refreshTimer.Dispose()
                                             End Sub

        ' Show the form
        selectionForm.Show(Form.ActiveForm)
    End Sub


    ''' <summary>
    ''' Any index above 0 shows the demo message, resets the combo to 0 and returns before the
    ''' presets are touched, so only the first profile can fill the preset list.
    ''' </summary>
    Private Sub CBI_Bench_Profile_OnSelectedIndexChanged(sender As Object, e As EventArgs) Handles CBI_Bench_Profile.OnSelectedIndexChanged
        ' Validate selection
        If CBI_Bench_Profile.SelectedIndex >= 1 Then
            MsgBox("Sorry, trial / Demo version only allows to select presets from General Profile. Consider obtaining a license.")
            CBI_Bench_Profile.SelectedIndex = 0
            Exit Sub
        End If
        ' Reset preset list

        CBI_Bench_Preset.Items.Clear()

        ' Get selected profile
        Dim selectedProfile As String = CBI_Bench_Profile.Items.Item(CBI_Bench_Profile.SelectedIndex).ToString

        ' Populate preset based on selection
        Select Case selectedProfile
            ' Each Case lists every member of one enum; the Case text must equal the profile
            ' item's text exactly, and a member named A_B is shown as "A B".
            Case "General"
                For Each preset As BenchData.BenchPreset.ben_e_profile_General In [Enum].GetValues(GetType(BenchData.BenchPreset.ben_e_profile_General))
                    CBI_Bench_Preset.Items.Add(preset.ToString.Replace("_", " "))
                Next preset

            Case "Pure"
                For Each preset As BenchData.BenchPreset.ben_e_profile_Pure In [Enum].GetValues(GetType(BenchData.BenchPreset.ben_e_profile_Pure))
                    CBI_Bench_Preset.Items.Add(preset.ToString.Replace("_", " "))
                Next preset

            Case "Video"
                For Each preset As BenchData.BenchPreset.ben_e_profile_Video In [Enum].GetValues(GetType(BenchData.BenchPreset.ben_e_profile_Video))
                    CBI_Bench_Preset.Items.Add(preset.ToString.Replace("_", " "))
                Next preset

            Case "Copy Paste Move"
                For Each preset As BenchData.BenchPreset.ben_e_profile_Files In [Enum].GetValues(GetType(BenchData.BenchPreset.ben_e_profile_Files))
                    CBI_Bench_Preset.Items.Add(preset.ToString.Replace("_", " "))
                Next preset

            Case "Gaming"
                For Each preset As BenchData.BenchPreset.ben_e_profile_Gaming In [Enum].GetValues(GetType(BenchData.BenchPreset.ben_e_profile_Gaming))
                    CBI_Bench_Preset.Items.Add(preset.ToString.Replace("_", " "))
                Next preset

            Case "Developer"
                For Each preset As BenchData.BenchPreset.ben_e_profile_Developer In [Enum].GetValues(GetType(BenchData.BenchPreset.ben_e_profile_Developer))
                    CBI_Bench_Preset.Items.Add(preset.ToString.Replace("_", " "))
                Next preset

            Case "Database"
                For Each preset As BenchData.BenchPreset.ben_e_profile_Database In [Enum].GetValues(GetType(BenchData.BenchPreset.ben_e_profile_Database))
                    CBI_Bench_Preset.Items.Add(preset.ToString.Replace("_", " "))
                Next preset

            Case "Server"
                For Each preset As BenchData.BenchPreset.ben_e_profile_Server In [Enum].GetValues(GetType(BenchData.BenchPreset.ben_e_profile_Server))
                    CBI_Bench_Preset.Items.Add(preset.ToString.Replace("_", " "))
                Next preset

            Case "RAID"
                For Each preset As BenchData.BenchPreset.ben_e_profile_RAID In [Enum].GetValues(GetType(BenchData.BenchPreset.ben_e_profile_RAID))
                    CBI_Bench_Preset.Items.Add(preset.ToString.Replace("_", " "))
                Next preset

            ' The Case string keeps the spelling used in the profile list, which differs from the
            ' enum's name; only the item text is compared.
            Case "Maximum Teorical Speed"
                For Each preset As BenchData.BenchPreset.ben_e_profile_Maximum_Theoretical_Speed In [Enum].GetValues(GetType(BenchData.BenchPreset.ben_e_profile_Maximum_Theoretical_Speed))
                    CBI_Bench_Preset.Items.Add(preset.ToString.Replace("_", " "))
                Next preset

            Case "Custom"
                For Each preset As BenchData.BenchPreset.ben_e_profile_Custom_presets In [Enum].GetValues(GetType(BenchData.BenchPreset.ben_e_profile_Custom_presets))
                    CBI_Bench_Preset.Items.Add(preset.ToString.Replace("_", " "))
                Next preset

        End Select

        ' Enable preset selection
        CBI_Bench_Preset.SelectedIndex = 0
        ' The combo is enabled after its first entry is selected above, which needs the matching
        ' Case to have added at least one preset.
        CBI_Bench_Preset.Enabled = True
    End Sub

    ''' <summary>
    ''' Puts size, queue and thread combos back on their first entries and marks the current
    ''' settings as the preset's defaults.
    ''' </summary>
    Private Function ResetBenchCombos()
        CMB_Size.SelectedIndex = 0
        CMB_Queue.SelectedIndex = 0
        CMB_Threads.SelectedIndex = 0
        IsDefaultDSTPreset = True
    End Function

    Private Sub CBI_Bench_Preset_OnSelectedIndexChanged(sender As Object, e As EventArgs) Handles CBI_Bench_Preset.OnSelectedIndexChanged
        ' The flag is cleared before the combos are reset, so the reset runs with
        ' FlagCustomSizeReset already False.
        FlagCustomSizeReset = False
        ResetBenchCombos()
    End Sub


#End Region

#Region "Storage Devices and Filters"

    ''' <summary>
    ''' Undoes a filter by showing every cell and restoring each check box from the snapshot the
    ''' last filter took. The snapshot must hold one entry per cell in the same control order, so
    ''' the drive list must not change between filtering and clearing.
    ''' </summary>
    Sub ClearAllFilters()
        ' Starts at -1 because it is incremented before use, giving index 0 for the first cell.
        Dim i As Int16 = -1
        For Each DeviceCell As DeviceCell In FLP_DriveList.Controls
            i += 1
            DeviceCell.Visible = True
            DeviceCell.CheckBox1.Checked = DeviceCellChecksWithoutFilter.Item(i)
        Next
    End Sub
    Private Sub Lnk_Clear_MediumType_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Lnk_Clear_MediumType.LinkClicked
        ClearAllFilters()
    End Sub
    ''' <summary>
    ''' Snapshots every cell's check state, then shows only cells whose medium type equals MPT.
    ''' Hidden cells are unchecked, so no hidden drive stays selected. Two filters in a row mean the
    ''' second snapshot holds the states the first left behind, and clearing restores those.
    ''' </summary>
    Sub FilterDiskByMediaType(MPT As BenchData.Disk.STORAGE_MEDIUM_PRODUCT_TYPE)
        DeviceCellChecksWithoutFilter = New List(Of Boolean)
        For Each DeviceCell As DeviceCell In FLP_DriveList.Controls
            DeviceCellChecksWithoutFilter.Add(DeviceCell.CheckBox1.Checked)
            If DeviceCell.DSD.dsd_MEDIUM_PRODUCT_TYPE = MPT Then
                DeviceCell.Visible = True
            Else
                DeviceCell.Visible = False
                DeviceCell.CheckBox1.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each item passes its raw number, which is converted implicitly to the enum. These calls and
    ''' passing Tag as a String compile only with Option Strict Off.
    ''' </summary>
    Private Sub SMPT_0_Click(sender As Object, e As EventArgs) Handles MediumTypeButton0.Click
        FilterDiskByMediaType(0)
    End Sub
    Private Sub SMPT_1_Click(sender As Object, e As EventArgs) Handles MediumTypeButton1.Click
        FilterDiskByMediaType(1)
    End Sub
    Private Sub SMPT_2_Click(sender As Object, e As EventArgs) Handles MediumTypeButton2.Click
        FilterDiskByMediaType(2)
    End Sub
    Private Sub SMPT_3_Click(sender As Object, e As EventArgs) Handles MediumTypeButton3.Click
        FilterDiskByMediaType(3)
    End Sub
    Private Sub SMPT_4_Click(sender As Object, e As EventArgs) Handles MediumTypeButton4.Click
        FilterDiskByMediaType(4)
    End Sub
    Private Sub SMPT_5_Click(sender As Object, e As EventArgs) Handles MediumTypeButton5.Click
        FilterDiskByMediaType(5)
    End Sub
    Private Sub SMPT_6_Click(sender As Object, e As EventArgs) Handles MediumTypeButton6.Click
        FilterDiskByMediaType(6)
    End Sub
    Private Sub SMPT_7_Click(sender As Object, e As EventArgs) Handles SmptButton7.Click
        FilterDiskByMediaType(7)
    End Sub
    Private Sub SMPT_8_Click(sender As Object, e As EventArgs) Handles SmptButton8.Click
        FilterDiskByMediaType(8)
    End Sub
    Private Sub SMPT_240_Click(sender As Object, e As EventArgs) Handles SmptButton240.Click
        FilterDiskByMediaType(240)
    End Sub


    ''' <summary>
    ''' Rescans drives and then redraws the info, in that order, so the display shows the new scan;
    ''' the filter snapshot is not touched.
    ''' </summary>
    Private Sub Lnk_Reload_FormFactor_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Lnk_Reload_FormFactor.LinkClicked
        Scan_Fast(True)
        DisplayInfo(True)
    End Sub
    Private Sub Lnk_Clear_FormFactor_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Lnk_Clear_FormFactor.LinkClicked
        ClearAllFilters()
    End Sub
    ''' <summary>
    ''' Same snapshot, show and uncheck steps as the medium filter, compared on form factor instead.
    ''' </summary>
    Private Sub FilterDiskByFormFactor(FF As BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR)
        DeviceCellChecksWithoutFilter = New List(Of Boolean)
        For Each DeviceCell As DeviceCell In FLP_DriveList.Controls
            DeviceCellChecksWithoutFilter.Add(DeviceCell.CheckBox1.Checked)
            If DeviceCell.DSD.dsd_STORAGE_DEVICE_FORM_FACTOR = FF Then
                DeviceCell.Visible = True
            Else
                DeviceCell.Visible = False
                DeviceCell.CheckBox1.Checked = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Unlike the medium and bus buttons, these buttons pass named enum members rather than raw
    ''' numbers.
    ''' </summary>
    Private Sub SFF_0_Click(sender As Object, e As EventArgs) Handles FormFactorButton0.Click
        FilterDiskByFormFactor(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR.FF_Unknown)
    End Sub
    Private Sub SFF_1_Click(sender As Object, e As EventArgs) Handles FormFactorButton1.Click
        FilterDiskByFormFactor(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR.FF_5_25inch)
    End Sub
    Private Sub SFF_2_Click(sender As Object, e As EventArgs) Handles FormFactorButton2.Click
        FilterDiskByFormFactor(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR.FF_3_5inch)
    End Sub
    Private Sub SFF_3_Click(sender As Object, e As EventArgs) Handles FormFactorButton3.Click
        FilterDiskByFormFactor(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR.FF_2_5inch)
    End Sub
    Private Sub SFF_4_Click(sender As Object, e As EventArgs) Handles FormFactorButton4.Click
        FilterDiskByFormFactor(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR.FF_1_8inch)
    End Sub
    Private Sub SFF_5_Click(sender As Object, e As EventArgs) Handles FormFactorButton5.Click
        FilterDiskByFormFactor(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR.FF_Embedded)
    End Sub
    Private Sub SFF_6_Click(sender As Object, e As EventArgs) Handles FormFactorButton6.Click
        FilterDiskByFormFactor(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR.FF_Msata)
    End Sub
    Private Sub SFF_7_Click(sender As Object, e As EventArgs) Handles FormFactorButton7.Click
        FilterDiskByFormFactor(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR.FF_M_2)
    End Sub
    Private Sub SFF_8_Click(sender As Object, e As EventArgs) Handles FormFactorButton8.Click
        FilterDiskByFormFactor(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR.FF_PCIe)
    End Sub
    Private Sub SFF_9_Click(sender As Object, e As EventArgs) Handles FormFactorButton9.Click
        FilterDiskByFormFactor(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR.FF_Ram_direct_plugin_DIMM)
    End Sub
    Private Sub SFF_10_Click(sender As Object, e As EventArgs) Handles FormFactorButton10.Click
        FilterDiskByFormFactor(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR.FF_SFX)
    End Sub

    Private Sub Lnk_Reload_Bus_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Lnk_Reload_Bus.LinkClicked
        Scan_Fast(True)
        DisplayInfo(True)
    End Sub
    ''' <summary>
    ''' Same snapshot, show and uncheck steps, compared on bus type; buttons 0 to 20 pass their raw
    ''' numbers.
    ''' </summary>
    Private Sub FilterDiskByBus(Bus As BenchData.StorageBus.STORAGE_BUS_TYPE)
        DeviceCellChecksWithoutFilter = New List(Of Boolean)
        For Each DeviceCell As DeviceCell In FLP_DriveList.Controls
            DeviceCellChecksWithoutFilter.Add(DeviceCell.CheckBox1.Checked)
            If DeviceCell.DSD.dsd_BusType = Bus Then
                DeviceCell.Visible = True
            Else
                DeviceCell.Visible = False
                DeviceCell.CheckBox1.Checked = False
            End If
        Next
    End Sub
    Private Sub Lnk_Clear_Bus_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Lnk_Clear_Bus.LinkClicked
        ClearAllFilters()
    End Sub

    Private Sub SBUS_0_Click(sender As Object, e As EventArgs) Handles BusSelectButton0.Click
        FilterDiskByBus(0)
    End Sub
    Private Sub SBUS_1_Click(sender As Object, e As EventArgs) Handles BusSelectButton1.Click
        FilterDiskByBus(1)
    End Sub
    Private Sub SBUS_2_Click(sender As Object, e As EventArgs) Handles BusSelectButton2.Click
        FilterDiskByBus(2)
    End Sub
    Private Sub SBUS_3_Click(sender As Object, e As EventArgs) Handles BusSelectButton3.Click
        FilterDiskByBus(3)
    End Sub
    Private Sub SBUS_4_Click(sender As Object, e As EventArgs) Handles BusSelectButton4.Click
        FilterDiskByBus(4)
    End Sub
    Private Sub SBUS_5_Click(sender As Object, e As EventArgs) Handles BusSelectButton5.Click
        FilterDiskByBus(5)
    End Sub
    Private Sub SBUS_6_Click(sender As Object, e As EventArgs) Handles BusSelectButton6.Click
        FilterDiskByBus(6)
    End Sub
    Private Sub SBUS_7_Click(sender As Object, e As EventArgs) Handles BusSelectButton7.Click
        FilterDiskByBus(7)
    End Sub
    Private Sub SBUS_8_Click(sender As Object, e As EventArgs) Handles BusSelectButton8.Click
        FilterDiskByBus(8)
    End Sub
    Private Sub SBUS_9_Click(sender As Object, e As EventArgs) Handles BusSelectButton9.Click
        FilterDiskByBus(9)
    End Sub
    Private Sub SBUS_10_Click(sender As Object, e As EventArgs) Handles BusSelectButton10.Click
        FilterDiskByBus(10)
    End Sub
    Private Sub SBUS_11_Click(sender As Object, e As EventArgs) Handles BusSelectButton11.Click
        FilterDiskByBus(11)
    End Sub
    Private Sub SBUS_12_Click(sender As Object, e As EventArgs) Handles BusSelectButton12.Click
        FilterDiskByBus(12)
    End Sub
    Private Sub SBUS_13_Click(sender As Object, e As EventArgs) Handles BusSelectButton13.Click
        FilterDiskByBus(13)
    End Sub
    Private Sub SBUS_14_Click(sender As Object, e As EventArgs) Handles BusSelectButton14.Click
        FilterDiskByBus(14)
    End Sub
    Private Sub SBUS_15_Click(sender As Object, e As EventArgs) Handles BusSelectButton15.Click
        FilterDiskByBus(15)
    End Sub
    Private Sub SBUS_16_Click(sender As Object, e As EventArgs) Handles BusSelectButton16.Click
        FilterDiskByBus(16)
    End Sub
    Private Sub SBUS_17_Click(sender As Object, e As EventArgs) Handles BusSelectButton17.Click
        FilterDiskByBus(17)
    End Sub
    Private Sub SBUS_18_Click(sender As Object, e As EventArgs) Handles BusSelectButton18.Click
        FilterDiskByBus(18)
    End Sub
    Private Sub SBUS_19_Click(sender As Object, e As EventArgs) Handles BusSelectButton19.Click
        FilterDiskByBus(19)
    End Sub
    Private Sub SBUS_20_Click(sender As Object, e As EventArgs) Handles BusSelectButton20.Click
        FilterDiskByBus(20)
    End Sub


#End Region

    Private Sub CTCTop_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CTCTop.SelectedIndexChanged
        ' Before login, any tab change is pushed back to the first tab and the user is told to log
        ' in first.
        If Not Initialized Then
            CTCTop.SelectedIndex = 0
            MsgBox("Proceed to login with an account or without (guest = anonymous)")
            Exit Sub
        End If
        ' Each time the configuration tab opens, its three check boxes are reloaded from saved
        ' settings, replacing toggles that were not saved.
        If CTCTop.SelectedTab Is TabPageCFG Then
            Chk_Cfg_AutoLogin.Checked = My.Settings.Chk_Cfg_AutoLogin
            Chk_Cfg_AutoSkin.Checked = My.Settings.Chk_Cfg_AutoSkin
            Chk_Cfg_LastPositionAndSize.Checked = My.Settings.Chk_Cfg_LastPositionAndSize
        End If
        If CTCTop.SelectedTab Is TabPageCMD Then
            ' CMDInserted is set only after a console has been embedded, so a failed attempt is
            ' tried again the next time the tab is chosen and a success is not repeated.
            If Not CMDInserted Then
                Try
                ' /K makes cmd.exe run the mode command and then stay open, so the window lives on
                ' inside the panel.
                Dim targetWindowHandle As IntPtr
                ' Start a new CMD process
                Dim cmdProcess As Process = Process.Start("cmd.exe", "/K " + "mode 800")
                targetWindowHandle = IntPtr.Zero

                ' Wait until the window is ready
                For i As Integer = 1 To 100
                    ' Refresh discards the process data cached by the Process object so
                    ' MainWindowHandle is read again; 100 tries with 50 ms sleeps wait about 5
                    ' seconds at most, and the UI thread is blocked meanwhile.
                    cmdProcess.Refresh()
                    targetWindowHandle = cmdProcess.MainWindowHandle
                    If targetWindowHandle <> IntPtr.Zero Then Exit For
                    Thread.Sleep(50)
                Next

                ' With no window after the wait, the console is killed if it is still running and
                ' the tab stays empty, with CMDInserted still False.
                If targetWindowHandle = IntPtr.Zero Then
                    If Not cmdProcess.HasExited Then cmdProcess.Kill()
                    Exit Sub
                End If
                ' Get current window styles
                Dim style As Integer = GetWindowLong(targetWindowHandle, GWL_STYLE)

                ' Remove standard Windows border and resizing capabilities
                style = style And Not WS_CAPTION  ' Remove title bar
                ' Clearing these bits along with the title-bar bit strips the frame and buttons,
                ' so the console looks like part of the panel once reparented.
                style = style And Not WS_THICKFRAME  ' Remove resizable border
                style = style And Not WS_SYSMENU  ' Remove system menu
                style = style And Not WS_MINIMIZEBOX  ' Remove minimize button
                style = style And Not WS_MAXIMIZEBOX  ' Remove maximize button

                ' Apply the modified style
                SetWindowLong(targetWindowHandle, GWL_STYLE, style)

                ' Embed the window into the container panel
                SetParent(targetWindowHandle, Pnl_CMD.Handle)

                ' Resize & position inside Panel
                MoveWindow(targetWindowHandle, 0, 0, Pnl_CMD.Width, Pnl_CMD.Height, True)

                ' Handle when CMD closes
                AddHandler cmdProcess.Exited, Sub(s, ev)
                                              End Sub

                ' Enable process monitoring
                cmdProcess.EnableRaisingEvents = True
                ' The console was sized to the panel's size at the moment of embedding, and this
                ' flag now stops any second console.
                CMDInserted = True
                Catch ex As Win32Exception
                    ' Where cmd.exe can't be started (a host without it) the tab stays empty.
                    Console.WriteLine("Unable to start cmd.exe: " & ex.Message)
                End Try
            End If
        Else
            ' This Else belongs to the CMD test, so every other tab, the configuration tab
            ' included, ends up here; WFResizing is set before SetUIElmPos runs.
            If Not IsPnl_BottomCntOpen Then
                WFResizing = True
                SetUIElmPos(False, False)
            End If
        End If
    End Sub

    Private Sub TPUSN_Click(sender As Object, e As EventArgs) Handles TPUSN.Click

    End Sub

    ''' <summary>
    ''' Adds one node per subfolder. Each node is named after the text past the last backslash,
    ''' keeps the full path in Tag, and gets a single "Loading..." child so the tree shows an expand
    ''' sign without reading deeper. A folder that cannot be listed shows the error and gets no
    ''' children.
    ''' </summary>
    Private Sub AddAllFolders(TNode As TreeNode, FolderPath As String)
        Try
            For Each Foler As String In Directory.GetDirectories(FolderPath)
                Dim SubCMD As TreeNode = TNode.Nodes.Add(Foler.Substring(Foler.LastIndexOf("\") + 1))
                SubCMD.Tag = Foler
                SubCMD.Nodes.Add("Loading...")
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub TreeView1_BeforeExpand(sender As Object, e As TreeViewCancelEventArgs)
        ' Only a node whose single child is the placeholder is filled, so a node loads its
        ' subfolders once and later expands skip this.
        If e.Node.Nodes.Count = 1 AndAlso e.Node.Nodes(0).Text = "Loading..." Then
            e.Node.Nodes.Clear()
            AddAllFolders(e.Node, e.Node.Tag)
        End If
    End Sub


    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs)
        ListView1.Items.Clear()
        ' Selecting a node fills its subfolders the same way expanding does, so a node selected
        ' before it is ever expanded still gets them.
        If TreeView1.SelectedNode.Nodes.Count = 1 AndAlso _
       TreeView1.SelectedNode.Nodes(0).Text = "Loading..." Then
            TreeView1.SelectedNode.Nodes.Clear()
            AddAllFolders(TreeView1.SelectedNode, TreeView1.SelectedNode.Tag)
        End If
        Dim Path As String = TreeView1.SelectedNode.Tag
        Dim extension As String
        Dim i As Integer
        Dim DateCreated As String
        ' A node with no path in Tag shows an empty file list.
        If Not (Path Is Nothing) Then
            If Directory.Exists(Path) Then
                Try
                    ' FullFileAndPaths is rebuilt in the same order as the list items, so the
                    ' selection handler below can use an item's index to find its full path.
                    FullFileAndPaths.Clear()
                    For Each sFile As String In Directory.GetFiles(Path)
                        extension = System.IO.Path.GetExtension(sFile)
                        DateCreated = System.IO.File.GetLastWriteTime(sFile).ToString()
                        AddImages(sFile)
                        FullFileAndPaths.Add(sFile)
                        ' The image key is the full path, the same key AddImages stored the icon
                        ' under, which gives each row its own icon.
                        ListView1.Items.Add(sFile.Substring(sFile.LastIndexOf("\") + 1), sFile.ToString())

                        ' i is the new item's index, and it matches only because the list was
                        ' cleared at the start. The second column reads, for example, ".txt File",
                        ' and the third shows the last-write time.
                        ListView1.Items.Item(i).SubItems.Add(extension.ToString + " " + "File")
                        ListView1.Items.Item(i).SubItems.Add(DateCreated.ToString)

                        i = i + 1

                    Next

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If

    End Sub

    Private Sub AddImages(ByVal strFileName As String)
        Try
            Dim shinfo As New SHFILEINFO()
            shinfo.szDisplayName = New String(vbNullChar, MAX_PATH)
            shinfo.szTypeName = New String(vbNullChar, 80)
            ' The icon and small-icon flags ask the shell to put a small icon handle into hIcon,
            ' and the structure's size is passed so the shell knows its layout.
            Dim hImg As IntPtr = SHGetFileInfo(strFileName, 0, shinfo, Marshal.SizeOf(shinfo), SHGFI_ICON Or SHGFI_SMALLICON)

            Dim iconBitmap As Bitmap
            Dim ico As Icon = Icon.FromHandle(shinfo.hIcon)
            iconBitmap = ico.ToBitmap()
            ImageList1.Images.Add(strFileName.ToString, iconBitmap)
            ' The bitmap is a copy, so the icon and the shell's handle are freed.
            ico.Dispose()
            DestroyIcon(shinfo.hIcon)
        Catch ex As Exception
            MessageBox.Show(ex.Message + ex.Source)
        End Try

    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        Try
            ' SelectedIndexChanged also fires when the selection is cleared. SelectedItems(0) then
            ' throws, the empty Catch swallows it, and the grid keeps the previous file's history.
            ' Failures inside GetHistory are swallowed too, with the grid emptied.
            Dim F As String = FullFileAndPaths.Item(ListView1.SelectedItems.Item(0).Index)
            ' The item's index picks its path from FullFileAndPaths. Clearing DataSource before
            ' assigning drops the previous columns, and AutoGenerateColumns builds new ones from
            ' the properties of the history that is returned.
            DGV_USN.AutoGenerateColumns = True
            DGV_USN.DataSource = Nothing
            DGV_USN.DataSource = BenchData.UsnJournal.GetHistory(F)

        Catch ex As Exception
        End Try


    End Sub



End Class
