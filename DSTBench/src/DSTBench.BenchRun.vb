' Runs a preset's benchmark commands as external processes and reports their progress in a results
' grid, a status bar and a realtime chart. Text from a running process reaches OnBenchDataReceived
' and is put on BenchQueue. UpdateBenchUI matches each line to a job row, reads any "[eta ...]"
' field and passes the text on to ParseAndRefreshAllJobsAtOnceChart. When a process exits,
' OnBenchExitedReceived drains the queue on the UI thread and checks CommandsExecutedList against
' Preset.Commands to decide whether the preset has finished; if so it sets testCompleted and may
' upload. The chart series, the chart-type choices, the drive list and a per-tab layout, including
' a folder tree of NTFS drives, are built here as well.
Imports System.Collections.Concurrent
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.DataVisualization.Charting
Imports BenchData
Imports BenchData.Tools

Partial Public Class DSTBench
    Inherits System.Windows.Forms.Form

    'External Process and Processlist stuff

    Private CurrentProcess As Process
    ''' <summary>
    ''' OnBenchDataReceived drops all output while this is Nothing, and OnBenchExitedReceived sets
    ''' it back to Nothing once every preset command has run.
    ''' </summary>
    Private CurrentProcessList As List(Of Process)
    ''' <summary>
    ''' Argument strings of commands already run; OnBenchExitedReceived compares them with
    ''' Preset.Commands to find a remaining command and to detect completion.
    ''' </summary>
    Private CommandsExecutedList As List(Of String)

    'Temporal preset and preset stuff
    Private Shared Preset As BenchPreset 'HDD Seq read/write, Not randrw or randr or randw
    ''' <summary>
    ''' PopulateBenchmarkAllJobsAtonceGrid reads Presets(RowIndex), so this list must be in the same
    ''' order as the grid rows.
    ''' </summary>
    Private Presets As List(Of BenchCommand2) 'All jobs of HDD Seq Read Write.

    Public MySkin As Skinning.SkinManager
    Public Interceptor As ddbench_log

    Private Const STORAGE_DEVICE_PROTOCOL_SPECIFIC_PROPERTY As Integer = 50

    Private TreeView1 As NativeTreeView
    Private FullFileAndPaths As List(Of String)

    ''' <summary>
    ''' Pads each series with zero Y values up to the longest series' point count, so series with 5,
    ''' 3 and 0 points all end with 5; it is called after a chart-type change.
    ''' </summary>
    Private Sub NormalizeSeriesPointsCount()
        ' Determine máxim de punts
        Dim maxPts As Integer = 0
        For Each s As Series In Chart_Bench_Realtime.Series
            If s.Points.Count > maxPts Then maxPts = s.Points.Count
        Next
        ' Afegeix punts a les sèries amb menys
        For Each s As Series In Chart_Bench_Realtime.Series
            Do While s.Points.Count < maxPts
                s.Points.AddY(0) ' Pot ser 0, null o un altre event
            Loop
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the chart on every call: it clears all series and areas, then adds the single
    ''' "MainArea" and nine series. Bandwidth and latency share the primary Y axis and the three
    ''' IOPS series use the secondary one.
    ''' </summary>
    Private Sub ConfigureChartByParameters(Optional argType As String = "")
        Chart_Bench_Realtime.Series.Clear()
        Chart_Bench_Realtime.ChartAreas.Clear()
        Chart_Bench_Realtime.BackColor = Color.Transparent

        Dim area As New ChartArea("MainArea") With {
                   .BackColor = Color.Transparent,
                   .ShadowColor = Color.Transparent
               }
        Chart_Bench_Realtime.ChartAreas.Add(area)

        ' Seleccionem el tipus de gràfic (Mode de pintar: Line, Bar, Column...
        Dim selectedType As SeriesChartType = SeriesChartType.Line
        ' With nothing selected the chart falls back to Line; the items are boxed SeriesChartType
        ' values added by SetChartModelsComboBox, so CType unboxes them directly.
        If CMB_ChartModel.SelectedItem IsNot Nothing Then
            selectedType = CType(CMB_ChartModel.SelectedItem, SeriesChartType)
        End If

        ' Creem series amb atributs
        Dim BW_MEAN As New Series("Bandwidth") With {
             .ChartType = selectedType,
             .Color = Color.Blue,
             .ChartArea = "MainArea"
         }

        ' On the secondary Y axis, titled "IOPS" below, so IOPS counts are scaled apart from MB/s
        ' and microsecond values.
        Dim I_MEAN As New Series("IOPS") With {
            .ChartType = selectedType,
            .Color = Color.Green,
            .ChartArea = "MainArea",
            .YAxisType = AxisType.Secondary
        }

        Dim LAT_MEAN As New Series("Latency") With {
            .ChartType = selectedType,
            .Color = Color.Gold,
            .ChartArea = "MainArea"
        }

        Dim BW_MIN As New Series("BW_Min") With {
            .ChartType = selectedType,
            .Color = Color.LightBlue,
            .ChartArea = "MainArea"
        }

        Dim BW_MAX As New Series("BW_Max") With {
            .ChartType = selectedType,
            .Color = Color.DeepSkyBlue,
            .ChartArea = "MainArea"
        }

        Dim IOPS_MIN As New Series("IOPS_Min") With {
            .ChartType = selectedType,
            .Color = Color.LightGreen,
            .ChartArea = "MainArea",
            .YAxisType = AxisType.Secondary
        }

        Dim IOPS_MAX As New Series("IOPS_Max") With {
            .ChartType = selectedType,
            .Color = Color.DarkGreen,
            .ChartArea = "MainArea",
            .YAxisType = AxisType.Secondary
        }

        Dim LAT_MIN As New Series("Lat_Min") With {
            .ChartType = selectedType,
            .Color = Color.LightYellow,
            .ChartArea = "MainArea"
        }

        Dim LAT_MAX As New Series("Lat_Max") With {
            .ChartType = selectedType,
            .Color = Color.Orange,
            .ChartArea = "MainArea"
        }

        ' Afegim les sèries al grafic
        Chart_Bench_Realtime.Series.Add(BW_MEAN)
        Chart_Bench_Realtime.Series.Add(I_MEAN)
        Chart_Bench_Realtime.Series.Add(LAT_MEAN)
        Chart_Bench_Realtime.Series.Add(BW_MIN)
        Chart_Bench_Realtime.Series.Add(BW_MAX)
        Chart_Bench_Realtime.Series.Add(IOPS_MIN)
        Chart_Bench_Realtime.Series.Add(IOPS_MAX)
        Chart_Bench_Realtime.Series.Add(LAT_MIN)
        Chart_Bench_Realtime.Series.Add(LAT_MAX)

        If Chart_Bench_Realtime.ChartAreas.Count > 0 Then
            Chart_Bench_Realtime.ChartAreas(0).AxisY.Title = "MB/s - Latency USec (microseconds)"
            Chart_Bench_Realtime.ChartAreas(0).AxisY2.Title = "IOPS"
        End If

    End Sub

    ''' <summary>
    ''' Fills grid row RowIndex from Presets(RowIndex) plus the measured values, then moves the
    ''' status bar to the share of rows done. Latency, IOPS and speed cells are written only when
    ''' their value is positive, so a zero leaves any earlier value in place.
    ''' </summary>
    Private Sub PopulateBenchmarkAllJobsAtonceGrid(BW As Double, IOPS As Double, Latency As Double, D As String, GRID As DataGridView, Mode As String, RowIndex As Integer, Identifier As String)

        'Now populate Grid
        GRID.Rows(RowIndex).Cells("COL_commandName").Value = Presets(RowIndex).Main.name
        ' The first block size value is in bytes and is shown in KiB, so 4096 gives "4 KiB".
        GRID.Rows(RowIndex).Cells("COL_BlockSize").Value = CStr(Presets(RowIndex).BlockSize.blocksize.Values(0) / 1024) & " KiB"
        ' Decimal megabytes: a valueInt of 1000000000 shows as "1000 MB".
        GRID.Rows(RowIndex).Cells("COL_FileSize").Value = CStr(Presets(RowIndex).IOSize.size.valueInt / 1000000) & " MB"
        ' When no absolute size is set (valueInt = 0), the percentage form of the size is shown
        ' instead.
        GRID.Rows(RowIndex).Cells("COL_MeasuredSize").Value = If(Presets(RowIndex).IOSize.size.valueInt <> 0, CStr(Presets(RowIndex).IOSize.size.valueInt / 1000000) & " MB", CStr(Presets(RowIndex).IOSize.size.valuePercentil) & "%")
        GRID.Rows(RowIndex).Cells("COL_Loops").Value = Presets(RowIndex).Main.loops
        ' In these combo overrides, index 0 means "use the preset value"; any later index puts the
        ' selected item in the cell instead.
        GRID.Rows(RowIndex).Cells("COL_QDepth").Value = IIf(CMB_Queue.SelectedIndex > 0, CMB_Queue.SelectedItem, Presets(RowIndex).IODepth.iodepth)
        GRID.Rows(RowIndex).Cells("COL_MTExecutions").Value = IIf(CMB_Threads.SelectedIndex > 0, CMB_Threads.SelectedItem, Presets(RowIndex).Main.numjobs)
        ' A cpus_allowed of "0" or empty is shown as "1" core.
        GRID.Rows(RowIndex).Cells("COL_MTCores").Value = IIf(CMB_Cores.SelectedIndex > 0, CMB_Cores.SelectedItem, IIf(Presets(RowIndex).Threads.cpus_allowed = "0" Or Presets(RowIndex).Threads.cpus_allowed = "", "1", Presets(RowIndex).Threads.cpus_allowed))
        GRID.Rows(RowIndex).Cells("COL_Direct").Value = Presets(RowIndex).IOType.direct
        GRID.Rows(RowIndex).Cells("COL_Buffered").Value = Presets(RowIndex).IOType.buffered
        ' COL_ACP is a link column: its own cell takes the link's text.
        GRID.Rows(RowIndex).Cells("COL_ACP").Value = "Edit command"
        ' Latency is divided by 1000 and labelled in milliseconds, so 2500 shows "2.5 ms.".
        If Latency > 0 Then GRID.Rows(RowIndex).Cells("COL_Latency").Value = CStr(Latency / 1000) & " ms."
        If IOPS > 0 Then GRID.Rows(RowIndex).Cells("COL_IOPS").Value = IOPS
        ' BW is taken as MiB/s and turned into bytes for ParseCapacity: 1.5 becomes 1572864 bytes.
        If BW > 0 Then GRID.Rows(RowIndex).Cells("COL_Speed").Value = Tools.ParseCapacity(CLng(BW * 1048576), True, True) & " /sec."
        GRID.Rows(RowIndex).Cells("COL_Mode").Value = Presets(RowIndex).IOType.readwrite

        GRID.Refresh()

        ' The dark skin clears the bar's visual theme; otherwise message &H409 (PBM_SETBARCOLOR)
        ' gives the bar a green fill.
        If MySkin.SkinName = Skinning.SkinManager.skn_e_SkinName.Dark Then
            SetWindowTheme(StatusProgressBar.ProgressBar.Handle, Nothing, Nothing)
        Else
            SendMessage(StatusProgressBar.ProgressBar.Handle, &H409, 0, RGB(36, 93, 31))
        End If
        ' Percent of command rows done: row index 2 of 4 commands gives (3 * 100) / 4 = 75.
        StatusProgressBar.Value = CType(((RowIndex + 1) * 100) / Preset.CommandsFia.Count, Integer)

        ' The realtime chart appears only after OnBenchExitedReceived has flagged the whole preset
        ' as done.
        If testCompleted = True Then Chart_Bench_Realtime.Visible = True

    End Sub

    ''' <summary>
    ''' Accepts only a whole string of the form "[eta MMm:SSs]" and returns its seconds; "[eta
    ''' 02m:05s]" gives 2 * 60 + 5 = 125, and anything else gives -1.
    ''' </summary>
    Function GetSecondsETA(entrada As String) As Integer
        Dim regex As New Regex("^\[eta (\d+)m:(\d+)s\]$")
        Dim match As Match = regex.Match(entrada)
        Dim min, seg As Integer

        If match.Success Then
            min = Convert.ToInt32(match.Groups(1).Value)
            seg = Convert.ToInt32(match.Groups(2).Value)
        Else
            Return -1
        End If
        Return min * 60 + seg
    End Function

    ''' <summary>
    ''' Kept between calls, so output lines without a job name are assigned to the last job row
    ''' whose name was seen.
    ''' </summary>
    Private LastRowIndexFound As Int16

    ''' <summary>
    ''' ETA is the last parsed value in seconds, possibly doubled; TotalTime is the copy used for
    ''' the remaining-time and progress maths.
    ''' </summary>
    Private ETA As Integer
    Private TotalTime As Integer

    ''' <summary>
    ''' Index 3 selects the fourth item added, Spline.
    ''' </summary>
    Private Sub SetChartModelsComboBox()
        CMB_ChartModel.Items.Clear()

        ' Afegim els tipus més comuns de gràfic i manual si ho vols
        CMB_ChartModel.Items.Add(SeriesChartType.Point)
        CMB_ChartModel.Items.Add(SeriesChartType.Bubble)
        CMB_ChartModel.Items.Add(SeriesChartType.Line)
        CMB_ChartModel.Items.Add(SeriesChartType.Spline)
        CMB_ChartModel.Items.Add(SeriesChartType.StepLine)
        CMB_ChartModel.Items.Add(SeriesChartType.FastLine)
        CMB_ChartModel.Items.Add(SeriesChartType.Bar)
        CMB_ChartModel.Items.Add(SeriesChartType.Column)
        CMB_ChartModel.Items.Add(SeriesChartType.Area)
        CMB_ChartModel.Items.Add(SeriesChartType.SplineArea)
        CMB_ChartModel.Items.Add(SeriesChartType.Range)
        CMB_ChartModel.Items.Add(SeriesChartType.SplineRange)
        CMB_ChartModel.Items.Add(SeriesChartType.RangeBar)
        CMB_ChartModel.Items.Add(SeriesChartType.RangeColumn)
        CMB_ChartModel.Items.Add(SeriesChartType.Radar)
        CMB_ChartModel.Items.Add(SeriesChartType.BoxPlot)

        ' Per defecte, seleccionem Spline (pots canviar l'índex segons prefereixis)
        If CMB_ChartModel.Items.Count > 0 Then CMB_ChartModel.SelectedIndex = 3

    End Sub

    ''' <summary>
    ''' Finds which job row a line of output belongs to, turns an "[eta ...]" field into
    ''' remaining-time text and a progress value, and hands every line to the chart parser with that
    ''' row.
    ''' </summary>
    Private Sub UpdateBenchUI(TextDataFromFIFA As String, Identifier As String)

        ' Starts at -1 so the first job counts as row 0, matching the grid and Presets order.
        Dim RowIndexFix As Int16 = (-1)
        For Each jobFIA As BenchCommand2 In Preset.CommandsFia
            RowIndexFix += 1

            ' A job matches when the line begins with its name followed by ": ("; the loop does
            ' not stop at a match, so the last matching job wins.
            If TextDataFromFIFA.StartsWith(jobFIA.Main.name & ": (") Then
                If LastRowIndexFound <> RowIndexFix Then
                    LastRowIndexFound = RowIndexFix
                End If
            End If
        Next


        If TextDataFromFIFA.Contains("[eta") Then
            ' Exactly 13 characters are taken, the length of "[eta 02m:05s]"; a field of another
            ' width fails the anchored regex and yields -1.
            ETA = GetSecondsETA(TextDataFromFIFA.Substring(TextDataFromFIFA.IndexOf("[eta"), 13))

            ' Skips the -1 parse failure as well as 0 and 1 second readings.
            If ETA > 1 Then
                If CBI_Bench_Mode.SelectedIndex = 2 Then ETA = ETA * 2

                If TotalTime <> ETA Then
                    TotalTime = ETA
                End If

                ' Remaining seconds = BenchInitDT + TotalTime - now; a start of 10:00:00,
                ' TotalTime 120 and now 10:00:30 give 90.
                Dim DateTotal As Integer = CInt((DateAdd(DateInterval.Second, TotalTime, BenchInitDT) - Date.Now).TotalSeconds)
                If DateTotal >= 1 Then
                    TSSL.Text = "Estimated remaining time: " & DateTotal & " seconds"
                Else
                    TSSL.Text = "Wait"
                End If

                Try
                    ' Progress is the elapsed seconds (TotalTime minus remaining). A value the bar
                    ' rejects as out of range throws, and the empty Catch skips the colour change
                    ' for that line.
                    StatusProgressBar.Value = (TotalTime) - CInt((DateAdd(DateInterval.Second, TotalTime, BenchInitDT) - Date.Now).TotalSeconds)
                    If MySkin.SkinName = Skinning.SkinManager.skn_e_SkinName.Dark Then
                        SetWindowTheme(StatusProgressBar.ProgressBar.Handle, Nothing, Nothing)
                    Else
                        SendMessage(StatusProgressBar.ProgressBar.Handle, &H409, 0, RGB(19, 50, 16))
                    End If
                Catch ex As Exception

                End Try

            End If

        End If

        ' Every line reaches the chart parser, whether or not it held an ETA or a job name.
        ParseAndRefreshAllJobsAtOnceChart(TextDataFromFIFA, LastRowIndexFound, Identifier)

    End Sub

    ''' <summary>
    ''' BenchInitDT marks the start of the current command and is reset when another command
    ''' remains.
    ''' </summary>
    Private LastLineD As Date, BenchInitDT As Date
    ''' <summary>
    ''' Filled from the process output handler and emptied on the UI thread by DrainBenchQueue.
    ''' </summary>
    Private BenchQueue As ConcurrentQueue(Of String)
    Private BenchQueueArgs As String
    Private testCompleted As Boolean

    ''' <summary>
    ''' Blocks until Proc exits, then does the UI work through Invoke and decides whether another
    ''' command is pending or the whole preset is done.
    ''' </summary>
    Private Sub OnBenchExitedReceived(e As EventArgs, Proc As System.Diagnostics.Process)
        'Interceptamos la salida de texto
        If Interceptor Is Nothing Then Interceptor = New ddbench_log(Console.Out, DateInterval.Second, 6, 333)
        LastLineD = Now
        ' The handler is removed before being added, so repeated exits leave exactly one
        ' subscription.
        RemoveHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        AddHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        Console.SetOut(Interceptor)

        Try
            Proc.WaitForExit()
        Catch

        End Try

        Invoke(Sub()
                   ' Integer.MaxValue lets the drain take every line still queued before the timer
                   ' and status are reset.
                   DrainBenchQueue(Integer.MaxValue)
                   BenchTimer.Stop()
                   StatusProgressBar.Value = 0
                   TSSL.Text = ""
               End Sub)

        ToogleOnOffFooterIcon(True)

        If Not CurrentProcessList Is Nothing Then
            For Each job As Process In CurrentProcessList

                ' Only the listed process whose arguments match the exited one is handled, and the
                ' loop ends after it.
                If job.StartInfo.Arguments = Proc.StartInfo.Arguments Then
                    ' nextIndex becomes the first command that differs from the exited one and has
                    ' not yet run; if none qualifies it stays 0.
                    Dim nextIndex As Int16 = 0, lastIndex As Int16 = Preset.Commands.Count - 1
                    For commandIndex As Int16 = 0 To lastIndex
                        If Preset.Commands.Item(commandIndex) <> Proc.StartInfo.Arguments Then
                            If Not CommandsExecutedList.Contains(Preset.Commands.Item(commandIndex)) Then
                                nextIndex = commandIndex
                                Exit For
                            End If
                        End If
                    Next

                    ' With three commands all in the executed list, no index qualifies, nextIndex
                    ' stays 0 and 3 >= 3, so the preset is marked done and the process and command
                    ' lists are cleared.
                    If nextIndex = 0 And CommandsExecutedList.Count >= Preset.Commands.Count Then
                        CurrentProcessList = Nothing
                        CommandsExecutedList = Nothing
                        testCompleted = True
                        ' The upload runs only when IsInternet is True.
                        If IsInternet = True Then 'Fem Upload
                            UploadBench()
                        End If
                    Else
                        ' Otherwise the clock restarts, so the next command's ETA is measured from
                        ' now.
                        BenchInitDT = Date.Now
                    End If
                    Exit For
                End If

            Next
        End If

    End Sub

    Private Sub OnBenchDisposedReceived()
        MsgBox("Disposed")
    End Sub

    ''' <summary>
    ''' Before any process is listed, output is dropped and only the sender is kept as
    ''' CurrentProcess; after that, each line is queued along with the sender's arguments.
    ''' </summary>
    Private Sub OnBenchDataReceived(texto As String, Sender As System.Diagnostics.Process)
        If IsNothing(CurrentProcessList) Then Exit Sub

        If CurrentProcessList.Count = 0 Then
            CurrentProcess = Sender
        Else
            BenchQueueArgs = Sender.StartInfo.Arguments
            BenchQueue.Enqueue(texto)
        End If

    End Sub

    Private Sub CMB_Drives_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMB_Drives.OnSelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Lists only ready drives, in GiB (1024^3) rounded to two decimals; 500107862016 bytes shows
    ''' as 465.76.
    ''' </summary>
    Private Sub FillDrives()

        CMB_Drives.Items.Clear()

        For Each drive As IO.DriveInfo In IO.DriveInfo.GetDrives()

            If drive.IsReady = True Then


                Dim totalGB As Double = Math.Round(drive.TotalSize / (1024 * 1024 * 1024), 2)
                Dim freeGB As Double = Math.Round(drive.TotalFreeSpace / (1024 * 1024 * 1024), 2)
                ' Left(.., 2) keeps the drive letter with its colon, as in "C:"; a shorter name such as "/" stays whole.
                CMB_Drives.Items.Add(String.Format(" {0} | Total: {1} GB | Free: {2} GB", Strings.Left(drive.Name, 2), totalGB, freeGB))

            End If
        Next

        If CMB_Drives.Items.Count > 0 Then CMB_Drives.SelectedIndex = 0

    End Sub


    ''' <summary>
    ''' Applies the chosen type to every existing series, pads the series to equal length and
    ''' redraws; on failure it only writes a console message.
    ''' </summary>
    Private Sub CMB_ChartModel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMB_ChartModel.OnSelectedIndexChanged
        Try
            If CMB_ChartModel.SelectedItem IsNot Nothing Then
                Dim selectedType As SeriesChartType = CType(CMB_ChartModel.SelectedItem, SeriesChartType)
                ' Aplica el nou tipus a totes les sèries ja existents
                For Each s As Series In Chart_Bench_Realtime.Series
                    s.ChartType = selectedType
                Next
                NormalizeSeriesPointsCount()
                Chart_Bench_Realtime.Refresh()
            End If
        Catch ex As Exception
            Console.WriteLine("Unable to use the Chart model: " & CType(CMB_ChartModel.SelectedItem, SeriesChartType).ToString)
        End Try
    End Sub


    ''' <summary>
    ''' FlagLogin is set on the first tab change, so the login message shows from the second change
    ''' on for as long as PressedLogin is False.
    ''' </summary>
    Private FlagLogin As Boolean, PressedLogin As Boolean
    ''' <summary>
    ''' Hides the right-hand controls, then shows the set that belongs to the selected tab.
    ''' </summary>
    Private Sub MTC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MaterialTabs.SelectedIndexChanged

        If PressedLogin = False And FlagLogin = True Then MsgBox("You must login in order to activate functionality on this software. Go to License and click NEXT. Then this application will take some time to load its core functionalities.")

        FlagLogin = True

        HideAllPnlRightControls()

        Select Case MaterialTabs.SelectedIndex
            Case 0 'Drive Info
                Pnl_Detail.Enabled = True
                CTCTop.Enabled = True
                'Explorer info
                Btn_ShowFileSReadMostActivityPerDisk.Visible = True
                Btn_ShowFileSWriteMostActivityPerDisk.Visible = True
                Btn_ShowFileSReadMostActivity.Visible = True
                Btn_ShowFileSWriteMostActivity.Visible = True
                Pnl_DriveList_Bar.Visible = True 'Enable TabLeft
                Pnl_BottomCnt.Visible = True
                FLP_DriveList.Visible = True
                Btn_DisplayInfo.Text = "Display from selected devices"
                MaterialTabs.SelectTab("TPInfo")


                Btn_DisplayInfo.Visible = True

            Case 1 'Bench
                Btn_DisplayInfo.Visible = True
                Pnl_Detail.Enabled = True

                Pnl_BENCH_Detail_Top.Visible = True
                Pnl_BENCH_Detail_Top.Dock = DockStyle.Fill

                ' A stored profile of -1 or 0 selects index 0; any other stored value is used as
                ' the index.
                CBI_Bench_Profile.SelectedIndex = CInt(IIf(My.Settings.CBI_Bench_Profile = -1 Or My.Settings.CBI_Bench_Profile = 0, 0, My.Settings.CBI_Bench_Profile))

                Btn_DisplayInfo.Text = "BENCH"
                MaterialTabs.SelectTab("TPBench")

                SetSkinTPBench()

            Case 3 'Disc Usage

                Btn_DisplayInfo.Visible = False
                Pnl_Detail.Enabled = False
                ' Every visit to this tab builds a new tree in place of the last visit's, adds it to
                ' the panel and attaches its handlers.
                FullFileAndPaths = New List(Of String)
                If TreeView1 IsNot Nothing Then TreeView1.Dispose()
                TreeView1 = New NativeTreeView()
                TreeView1.Dock = DockStyle.Fill
                AddHandler TreeView1.BeforeExpand, AddressOf TreeView1_BeforeExpand
                AddHandler TreeView1.AfterSelect, AddressOf TreeView1_AfterSelect
                SplitContainer1.Panel1.Controls.Add(TreeView1)
                TreeView1.Nodes.Clear()
                Dim nodeRoot As New TreeNode
                For Each drive As IO.DriveInfo In IO.DriveInfo.GetDrives()

                    If drive.IsReady = True Then
                        ' Only ready NTFS drives get a root node, named in the form "C:\", which
                        ' AddAllFolders then fills.
                        If drive.DriveFormat.ToLower = "ntfs" Then
                            nodeRoot = TreeView1.Nodes.Add(drive.Name.Substring(0, 2) + "\")
                            AddAllFolders(nodeRoot, drive.Name.Substring(0, 2) + "\")
                        End If
                    End If

                Next

            Case 5 'Instrucctions

                Btn_DisplayInfo.Visible = False
        End Select

    End Sub

    Private Sub MTC_Click(sender As Object, e As EventArgs) Handles MaterialTabs.Click
    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CTCTop As System.Windows.Forms.CustomTabControl

    Friend WithEvents Btn_ShowFileSWriteMostActivityPerDisk As System.Windows.Forms.Button
    Friend WithEvents Btn_ShowFileSReadMostActivityPerDisk As System.Windows.Forms.Button
    Friend WithEvents Btn_ShowFileSWriteMostActivity As System.Windows.Forms.Button
    Friend WithEvents Btn_ShowFileSReadMostActivity As System.Windows.Forms.Button

    ''' <summary>
    ''' Its series and area are rebuilt by ConfigureChartByParameters, and it is shown once
    ''' testCompleted is set.
    ''' </summary>
    Friend WithEvents Chart_Bench_Realtime As System.Windows.Forms.DataVisualization.Charting.Chart

    ''' <summary>
    ''' The grid code looks up cells by the strings "COL_...", so each column's Name must keep these
    ''' spellings.
    ''' </summary>
    Friend WithEvents COL_BlockSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_FileSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_MeasuredSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_Loops As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_QDepth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_MTExecutions As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_MTCores As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_Direct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_Buffered As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_ACP As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents COL_Latency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_IOPS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_Speed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_Mode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pnl_BENCH_Detail_Top As System.Windows.Forms.Panel
    ''' <summary>
    ''' Index 2 of CBI_Bench_Mode doubles the parsed ETA; CBI_Bench_Profile's index is restored from
    ''' the stored setting.
    ''' </summary>
    Friend WithEvents CBI_Bench_Mode As ComboBoxInet.ComboBoxInet
    Friend WithEvents CBI_Bench_Profile As ComboBoxInet.ComboBoxInet

End Class
