' Runs a disk benchmark from a form and charts its text output. On tab 1, the Display-info button
' reads the drive, size, queue and thread choices and builds the preset's command list through
' GetSetCommands. It then resets the per-command maxima and realtime series, checks that the drive
' has enough free space, and starts one process for all jobs along with BenchTimer.
' ParseAndRefreshAllJobsAtOnceChart takes a chunk of that output for one grid row and pulls out
' IOPS, bandwidth in MiB/s and average latency in usec. It keeps per-row maxima, repopulates the
' grid when a maximum rises, and rebuilds the realtime chart. Parsing indexes Presets and
' MaxBW/MaxIOPS/MaxLat by RowIndex, so the button path must have filled those form fields first.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.VisualStyles
Imports System.Data.OleDb
Imports System.Security.Permissions
Imports System.Security.Principal
Imports System.Collections.Concurrent
Imports Microsoft.Win32
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Globalization

Partial Public Class DSTBench
    Inherits Form

    ''' <summary>
    ''' Empty handler; Panel9 keeps its default painting.
    ''' </summary>
    Private Sub Panel9_Paint(sender As Object, e As PaintEventArgs) Handles Panel9.Paint

    End Sub
    ''' <summary>
    ''' Starts or stops DiskTimer, which may not exist yet. On disable, it also closes every open
    ''' form whose caption starts with "Showing most".
    ''' </summary>
    Private Sub ToogleOnOffRealTimeInspector(enable As Boolean)
        If Not DiskTimer Is Nothing Then
            DiskTimer.Enabled = enable
        End If
        If Not enable Then
            ' Walks OpenForms from the end because Close removes the form from that collection,
            ' which would shift the indices of a forward loop and skip forms.
            For i = System.Windows.Forms.Application.OpenForms.Count - 1 To 0 Step -1
                Dim form = System.Windows.Forms.Application.OpenForms(i)
                If form.Text.StartsWith("Showing most") Then form.Close()
            Next
        End If
    End Sub
    ''' <summary>
    ''' What the button does depends on the selected tab: tab 0 lists devices and tab 1 prepares and
    ''' starts a benchmark run.
    ''' </summary>
    Private Sub Btn_DisplayInfo_Click(sender As Object, e As EventArgs) Handles Btn_DisplayInfo.Click

        Select Case MaterialTabs.SelectedIndex
            Case 0

                ' Device view: hides the footer icon, fills the all-devices grid and shows the
                ' info panel.
                ToogleOnOffFooterIcon(False)

                FillGridAllDevices()

                DisplayInfo(True)

            ' Drive combo items are split on "|". Field 0 gives the letter once spaces, colons and
            ' non-letters are stripped, so "C: " gives C. Field 2 gives the free space with only
            ' its digits kept, so "120 GB" gives 120.
            Case 1
                'Extract drive letter
                Dim driveLetter As Char = System.Text.RegularExpressions.Regex.Replace(CMB_Drives.SelectedItem.split("|")(0).ToString.Trim.Replace(" ", "").Replace(":", ""), "[^A-Za-z]", "")
                Dim freeSpace As Integer = System.Text.RegularExpressions.Regex.Replace(CMB_Drives.SelectedItem.split("|")(2), "[^\d]", "")
                ' A drive reporting under 1 GB ends the Select before any state is reset or any
                ' process is started.
                If freeSpace < 1 Then
                    MsgBox("Drive letter must have at least 1 GB of free space")
                    Exit Select
                End If

                ' The last size item means a custom size. The user is asked for it only while
                ' CustomSize is still unset.
                If CMB_Size.SelectedIndex = CMB_Size.Items.Count - 1 Then
                    If CustomSize = Nothing Then EnterCustomSize()
                End If
                ' Clears the read/write detection state left over from a previous run before the
                ' chart is reconfigured.
                LastLayoutSet = False
                BenchHasRead = False
                BenchHasReadLine = ""
                BenchHasWrite = False
                BenchHasWriteLine = ""
                R_or_W_or_RW = ""

                ConfigureChartByParameters("")

                BenchInitDT = Now


                ' The grid must be empty because the loop below addresses new rows as Rows(i),
                ' which assumes row i is the i-th one added.
                DGV_L.Rows.Clear()

                'Creating a preset line

                Preset = New BenchData.BenchPreset

                Presets = New List(Of BenchData.BenchCommand2)
                ' Byte holds sizes of 0 to 255 GB. It stays 0 when the first size item is selected
                ' and no positive CustomSize exists.
                Dim bsize_g As Byte = Nothing

                ' A positive CustomSize is kept even when item 0 is selected. A middle item
                ' replaces it, and the last item sets it again.
                If CustomSize > 0 Then
                    bsize_g = CustomSize
                End If
                'Assign file size, depending on preset or custom number
                If CMB_Size.SelectedIndex = CMB_Size.Items.Count - 1 Then
                    bsize_g = CustomSize

                ElseIf CMB_Size.SelectedIndex > 0 And CMB_Size.SelectedIndex < CMB_Size.Items.Count - 1 Then
                    ' Middle items are read as "N GB", so "4 GB" gives 4.
                    bsize_g = CInt(CMB_Size.SelectedItem.replace(" GB", ""))
                End If

                Dim bqueue As Byte = Nothing
                ' The first and last queue items leave 0. Any item in between is converted to
                ' Byte. Threads below follow the same rule.
                If CMB_Queue.SelectedIndex > 0 And CMB_Queue.SelectedIndex < CMB_Queue.Items.Count - 1 Then
                    bqueue = CMB_Queue.SelectedItem
                End If

                Dim bthreads As Byte = Nothing
                If CMB_Threads.SelectedIndex > 0 And CMB_Threads.SelectedIndex < CMB_Threads.Items.Count - 1 Then
                    bthreads = CMB_Threads.SelectedItem
                End If

                Dim bcore As String = "0"
                If CMB_Cores.SelectedIndex > 0 And CMB_Cores.SelectedIndex < CMB_Cores.Items.Count - 1 Then
                    bcore = CMB_Cores.SelectedItem
                End If

                ' Presets receives one command object per benchmark command. The parser later
                ' indexes it by RowIndex to find each command's IOType and read/write mix.
                ' Preset.CommandsFia supplies the rows and names used below.
                Presets = Preset.GetSetCommands(CBI_Bench_Profile.SelectedIndex, CBI_Bench_Preset.SelectedIndex, CBI_Bench_Mode.SelectedIndex, driveLetter, Chart_Bench_Realtime.Visible, bsize_g, bqueue, bthreads, "")
                FlagCustomSizeReset = False

                'One grid row per command
                For i As Short = 0 To Preset.CommandsFia.Count - 1
                    ' Both the row Tag and cell 0 carry the command's Main.name.
                    Dim row As New DataGridViewRow
                    row.Tag = Preset.CommandsFia(i).Main.name
                    DGV_L.Rows.Add(row)
                    DGV_L.Rows(i).Cells(0).Value = Preset.CommandsFia(i).Main.name
                    Try
                        ' The tooltip is the i-th ";"-separated description. When there are fewer
                        ' descriptions than commands, the index error is swallowed and the row
                        ' gets no tooltip.
                        DGV_L.Rows(i).Cells(0).ToolTipText = BenchData.BenchPreset.CommandDescriptions.Split(";")(i)
                    Catch ex As Exception

                    End Try
                Next

                ' One maximum per command, each starting at 0. The first positive reading for a
                ' row therefore always raises it and triggers a grid refresh.
                MaxBW = New List(Of Double)
                MaxIOPS = New List(Of Double)
                MaxLat = New List(Of Double)
                For i As Integer = 0 To Preset.Commands.Count - 1
                    MaxBW.Add(0)
                    MaxIOPS.Add(0)
                    MaxLat.Add(0)
                Next

                ' The realtime series start empty for each run, so the chart shows only this run's
                ' points.
                RealtimeBWList = New List(Of Double)
                RealtimeIOPSList = New List(Of Double)
                RealtimeLatList = New List(Of Double)
                RealtimeBWMinList = New List(Of Double)
                RealtimeBWMaxList = New List(Of Double)
                RealtimeIOPSMinList = New List(Of Double)
                RealtimeIOPSMaxList = New List(Of Double)
                RealtimeLatMinList = New List(Of Double)
                RealtimeLatMaxList = New List(Of Double)

                ' One history list per command row for bandwidth, IOPS and latency, plus a
                ' parallel set of _ms lists.
                MY_CmdBW = New List(Of List(Of Double))
                MY_CmdIOPS = New List(Of List(Of Double))
                MY_CmdLat = New List(Of List(Of Double))
                For i As Integer = 0 To Preset.CommandsFia.Count - 1
                    MY_CmdBW.Add(New List(Of Double))
                    MY_CmdIOPS.Add(New List(Of Double))
                    MY_CmdLat.Add(New List(Of Double))
                Next

                MY_CmdBW_ms = New List(Of List(Of Double))
                MY_CmdIOPS_ms = New List(Of List(Of Double))
                MY_CmdLat_ms = New List(Of List(Of Double))
                For i As Integer = 0 To Preset.CommandsFia.Count - 1
                    MY_CmdBW_ms.Add(New List(Of Double))
                    MY_CmdIOPS_ms.Add(New List(Of Double))
                    MY_CmdLat_ms.Add(New List(Of Double))
                Next

                ' Resets the line tracking used by UP_TrackLine, sized to the number of commands.
                UP_Reset(Preset.CommandsFia.Count)

                CurrentProcessList = New List(Of Process)
                CommandsExecutedList = New List(Of String)
                testCompleted = False
                LastRowIndexFound = -1
                ETA = 1
                StatusProgressBar.Value = 6

                Console.WriteLine("Preparing commands.. please wait")

                'Checking if there's enought space to run large file size
                Dim RequiredFileCount As Integer = 0
                Dim TotalClusterSizeRequired As Int64 = 0
                ' Disk space estimate in GB: file size times jobs, per command. For example, 3
                ' commands at 4 GB with 2 threads need 3*4*2 = 24 GB. RequiredFileCount counts
                ' the files, one per job. IIf evaluates both branches, so SelectedItem and numjobs
                ' are both read.
                For i = 0 To Preset.CommandsFia.Count - 1
                    'Update sum of Cluster usage
                    If CMB_Threads.SelectedIndex > 0 Then
                        ' A chosen thread count replaces every command's own numjobs when counting
                        ' files.
                        RequiredFileCount += CMB_Threads.SelectedItem
                    Else
                        RequiredFileCount += Preset.CommandsFia(i).Main.numjobs
                    End If
                    ' Size items 1 to 9 are treated as fixed GB sizes; for example "8 GB" with 4
                    ' jobs adds 32.
                    If CMB_Size.SelectedIndex > 0 And CMB_Size.SelectedIndex < 10 Then
                        TotalClusterSizeRequired += CMB_Size.SelectedItem.ToString.Replace(" GB", "") * IIf(CMB_Threads.SelectedIndex > 0, CMB_Threads.SelectedItem, Preset.CommandsFia(i).Main.numjobs)
                    ElseIf CMB_Size.SelectedIndex = CMB_Size.Items.Count - 1 Then
                        TotalClusterSizeRequired += CustomSize * IIf(CMB_Threads.SelectedIndex > 0, CMB_Threads.SelectedItem, Preset.CommandsFia(i).Main.numjobs)
                    Else
                        ' With no size chosen, the command's own IO size is used in decimal GB;
                        ' for example 2000000000 divided by 10^9 gives 2, which with 3 jobs adds
                        ' 6.
                        TotalClusterSizeRequired += (Preset.CommandsFia(i).IOSize.size.valueInt / 1000000000) * IIf(CMB_Threads.SelectedIndex > 0, CMB_Threads.SelectedItem, Preset.CommandsFia(i).Main.numjobs)

                    End If
                Next


                Dim DriveFreeSpace As Int64
                ' The first four characters of the item, with spaces and colon removed, name the
                ' drive. Free bytes are divided by 10^9 and rounded by CInt, so 249600000000
                ' becomes 250.
                DriveFreeSpace = CInt(New System.IO.DriveInfo(CMB_Drives.SelectedItem.ToString.Substring(0, 4).Replace(" ", "").Replace(":", "").Trim()).AvailableFreeSpace / 1000000000)

                ' An estimate equal to the free space also stops the run. By this point the grid
                ' and series lists have already been reset.
                If TotalClusterSizeRequired >= DriveFreeSpace Then
                    MsgBox("Unable to proceed, as there's not enought space on selected drive to run all commands. Try other preset.")
                    Exit Select
                End If

                ' The notice shows until the user ticks "Don't Show Again", and the dialog's
                ' result is stored in settings.
                If Not My.Settings.NotShowMsg_CreationFiles Then
                    My.Settings.NotShowMsg_CreationFiles = CheckboxDialog.ShowDialog("File/s creation", "Don't Show Again", "Many temporary files will be created in selected drive " & CMB_Drives.SelectedItem.ToString.Substring(0, 4) & vbNewLine &
                "This may take some time depending on number of commands, filesize per command and Threads. If a command uses 1GB size and 4 Threads are apply for, then 4*1Gb files are being created for this commmand. Each row defines a command. " & vbNewLine & vbNewLine &
                "Total size to be created: " & TotalClusterSizeRequired & " GB. max. aprox. ( " & RequiredFileCount & " )" & "", 190)
                End If

                ' The wait window stays up until the parser hides it, once the first combined or
                ' maximum values are ready.
                _waiter = New WaitHandler
                _waiter.Show()

                ToogleOnOffFooterIcon(False)

                'Setting ProfileID|PresetID
                prsID = CInt(CBI_Bench_Profile.SelectedIndex & CBI_Bench_Preset.SelectedIndex)
                'Setting ProfileID
                proID = CBI_Bench_Profile.SelectedIndex

                ' Each run gets a new thread-safe queue, so no lines from an earlier run remain.
                BenchQueue = New System.Collections.Concurrent.ConcurrentQueue(Of String)

                'Begin Test for this preset
                BenchTimer.Start()

                ' All commands run as one fio process started with CommandAllJobs, so every command
                ' is recorded as executed.
                CurrentProcessList.Add(BenchData.BenchCommand2.Run(Preset.CommandAllJobs))
                CommandsExecutedList.AddRange(Preset.Commands)
                ' Taken again after the process has started, so later reads of BenchInitDT see the
                ' start time rather than the preparation time.
                BenchInitDT = Now


                Console.WriteLine("Calculating remaining time")


        End Select

    End Sub


    ''' <summary>
    ''' With an email entered, an empty password shows the hint and a filled one blanks the label.
    ''' With no email, the label is left as it is.
    ''' </summary>
    Private Sub MTXT_Email_TextChanged(sender As Object, e As EventArgs) Handles MTXT_Email.TextChanged
        If MTXT_Email.Text <> "" Then
            If MTXT_Pass.Text = "" Then
                LBL_Advert.Text = "It it not mandatory to set a password, but it is recommended "
            Else
                LBL_Advert.Text = " "
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the email handler, run whenever the password text changes.
    ''' </summary>
    Private Sub MTXT_Pass_Click_1(sender As Object, e As EventArgs) Handles MTXT_Pass.TextChanged
        If MTXT_Email.Text <> "" Then
            If MTXT_Pass.Text = "" Then
                LBL_Advert.Text = "It it not mandatory to set a password, but it is recommended "
            Else
                LBL_Advert.Text = " "
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter (carriage return) in the email box triggers license step 1; exceptions from that click
    ''' are swallowed.
    ''' </summary>
    Private Sub MTXT_Email_Click(sender As Object, e As KeyPressEventArgs) Handles MTXT_Email.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                MBTN_GetLicense_Step1.PerformClick()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter in the password box triggers the same license step as in the email box.
    ''' </summary>
    Private Sub MTXT_Pass_Click(sender As Object, e As KeyPressEventArgs) Handles MTXT_Pass.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                MBTN_GetLicense_Step1.PerformClick()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Timer that reads fio task output.
    ''' </summary>
    Private WithEvents BenchTimer As System.Windows.Forms.Timer

#Region "Carousel on: A-All jobs one chart different colors, 1-All jobs in separated charts, 4-One job splitted 10 charts"
    ''' <summary>
    ''' Parses one chunk of output for the command at RowIndex. Each parsed value starts at -1 to
    ''' mean "not found", and only values of 0 or more reach the series. Read, write and latency
    ''' values for mixed commands live in form fields, so a read line and its matching write line
    ''' may arrive in different calls.
    ''' </summary>
    Private Sub ParseAndRefreshAllJobsAtOnceChart(ByVal textData As String, ByVal RowIndex As Integer, ByVal Identifier As String)

        Dim CommandsCount As Integer = Preset.CommandsFia.Count
        Dim parsedBW As Double = -1
        Dim parsedIOPS As Double = -1
        Dim parsedLat As Double = -1
        Dim parsedProgress As Double = -1
        Dim parsedM As Double = -1
        'ETA/ETC
        Dim parsedETA As Integer = -1
        Dim PanelInfoIndex As Integer = -1

        Dim CommittedMaxIOPS As Double = -1
        Dim CommittedMaxMBS As Double = -1

        ' Splitting on both CR and LF with empties removed turns CRLF endings into single lines
        ' without blanks.
        Dim lines() As String = textData.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)

        ' Used for the latency parses below.
        Dim ci As CultureInfo = CultureInfo.InvariantCulture

        Try

            Dim ParsedBW_Read_Line As String = ""
            Dim ParsedBW_Write_Line As String = ""
            Dim BWReadString As String = ""
            Dim BWWriteString As String = ""

            For Each line2 As String In lines


                Dim line As String = line2.Trim()
                Dim RunStatusFound As Boolean
                If line.Contains("Run status") Then
                    RunStatusFound = True
                End If

                ' Takes the text between the last "=" and the following " IOPS", so a line ending
                ' "=12k IOPS]" yields "12k".
                If line.Contains("k IOPS]") Then

                    Dim ixRead As Byte = Nothing
                    ixRead = line.LastIndexOf("=") + "=".Length
                    Dim ixIO As Byte = Nothing
                    ixIO = line.IndexOf(" IOPS", ixRead)
                    Dim Cant = line.Substring(ixRead, ixIO - ixRead)
                    Dim IOPS_PARSED As Integer = Nothing
                    If Cant.Contains("k") Then
                        ' A "k" suffix is stripped and the number multiplied by 1000, so "3k"
                        ' gives 3000.
                        IOPS_PARSED = CInt(Cant.Replace("k", "")) * 1000
                    Else
                        IOPS_PARSED = Cant
                    End If

                    parsedIOPS = IOPS_PARSED

                End If


                ' Mixed commands (rw and randrw) report read and write separately. The two are
                ' merged by the rwmix weights once the write line follows a read line.
                If Presets(RowIndex).IOType.readwrite = BenchData.BenchCommand2.fia_e_IOType_readwrite.randrw Or Presets(RowIndex).IOType.readwrite = BenchData.BenchCommand2.fia_e_IOType_readwrite.rw Then

                    Dim z As String = line
                    'RW Need better parsing


                    Dim PanelInfoOK As Boolean = True

                    Dim PanelInfoTextSplited() As String
                    PanelInfoTextSplited = z.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)

                    ' Readline = read: IOPS=3063k, BW=9399MiB/s (9855MB/s)(1000MiB/106msec)

                    If z.StartsWith("read:") Then

                        ' For "read: IOPS=3063k, BW=9399MiB/s (9855MB/s)", field 0 after "=" is
                        ' "3063k", giving 3063000. The BW field cut at the first space and at "/"
                        ' is "9399MiB", which contains "m" and so gives 9399 MiB/s.
                        If z.Split(",")(0).Split("=")(1).Contains("k") Then
                            parsedIOPS_Read = CDbl(z.Split(",")(0).Split("=")(1).Replace("k", "")) * 1000
                        Else
                            parsedIOPS_Read = CDbl(z.Split(",")(0).Split("=")(1).Replace("k", ""))
                        End If

                        ParsedBW_Read_Line = z.Split(",")(1).Split("=")(1).Split(" ")(0)
                        BWReadString = ParsedBW_Read_Line.Split("/")(0)
                        If BWReadString.ToLower.Contains("g") Then
                            parsedBWRead = CDbl(BWReadString.ToLower.Replace("gib", "")) * 1024
                        Else
                            If BWReadString.ToLower.Contains("m") Then
                                parsedBWRead = CDbl(BWReadString.ToLower.Replace("mib", ""))
                            Else

                                If BWReadString.ToLower.Contains("k") Then
                                    parsedBWRead = CDbl(BWReadString.ToLower.Replace("kib", "")) / 1024
                                End If

                            End If
                        End If

                        'Determine lat is read or write
                        IsLat_Read1_or_Write2 = 1

                        'EqualizedCalculations
                        EsMomentoDeCalculoAVG = True

                    ElseIf z.StartsWith("write") Then

                        ' Marks the latency lines that follow as write latency.
                        IsLat_Read1_or_Write2 = 2

                        If z.Split(",")(0).Split("=")(1).Contains("k") Then
                            parsedIOPS_Write = CDbl(z.Split(",")(0).Split("=")(1).Replace("k", "")) * 1000
                        Else
                            parsedIOPS_Write = CDbl(z.Split(",")(0).Split("=")(1).Replace("k", ""))
                        End If

                        ParsedBW_Write_Line = z.Split(",")(1).Split("=")(1).Split(" ")(0)
                        BWWriteString = ParsedBW_Write_Line.Split("/")(0)
                        If BWWriteString.ToLower.Contains("g") Then
                            parsedBWWrite = CDbl(BWWriteString.ToLower.Replace("gib", "")) * 1024
                        Else
                            If BWWriteString.ToLower.Contains("m") Then
                                parsedBWWrite = CDbl(BWWriteString.ToLower.Replace("mib", ""))
                            Else
                                If BWWriteString.ToLower.Contains("k") Then
                                    parsedBWWrite = CDbl(BWWriteString.ToLower.Replace("kib", "")) / 1024
                                End If

                            End If

                        End If


                        ' Combines values only when a read line has set the flag since the last
                        ' combination.
                        If EsMomentoDeCalculoAVG Then

                            Dim PercentReadSpeed As Double = 0
                            Dim PercentWriteSpeed As Double = 0
                            ' The read weight comes from rwmixread. A value of Nothing or 0 means
                            ' 50. The write weight below follows the same rule.
                            If Not IsNothing(Presets(RowIndex).IOType.rwmixread) Then
                                If Presets(RowIndex).IOType.rwmixread <> 0 Then
                                    PercentReadSpeed = Presets(RowIndex).IOType.rwmixread
                                Else
                                    PercentReadSpeed = 50
                                End If
                            Else
                                PercentReadSpeed = 50
                            End If

                            If Not IsNothing(Presets(RowIndex).IOType.rwmixwrite) Then
                                If Presets(RowIndex).IOType.rwmixwrite <> 0 Then
                                    PercentWriteSpeed = Presets(RowIndex).IOType.rwmixwrite
                                Else
                                    PercentWriteSpeed = 50
                                End If
                            Else
                                PercentWriteSpeed = 50
                            End If


                            ' Weighted mean in percent. For example, read 100 MiB/s at 70 and
                            ' write 40 MiB/s at 30 give (7000 + 1200) / 100 = 82.
                            parsedBW = (parsedBWRead * PercentReadSpeed) + (parsedBWWrite * PercentWriteSpeed)
                            parsedBW = parsedBW / 100

                            'Calculating media


                            parsedIOPS = (parsedIOPS_Read * PercentReadSpeed) + (parsedIOPS_Write * PercentWriteSpeed)
                            parsedIOPS = parsedIOPS / 100

                            ' The first combined result is ready, so the wait window is hidden.
                            _waiter.Hide()

                            ' Cleared so the next combination needs a fresh read line.
                            EsMomentoDeCalculoAVG = False

                        End If

                    ElseIf z.StartsWith("lat (") AndAlso z.Contains("avg=") Then

                        ' First, split the line into segments.
                        Dim segments() As String = z.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)

                        ' Loop through each segment to find the one containing the average latency.
                        For Each segment As String In segments
                            ' Matching StartsWith("lat (") on the trimmed line excludes "clat ("
                            ' and "slat (" lines. Only the total latency average is taken.
                            segment = segment.Trim()
                            If segment.Contains("avg=") Then
                                Console.WriteLine("Retrieving latency ...")

                                ' Extract the value after the equals sign.
                                Dim latencyString As String = segment.Split("=")(1).Trim()

                                ' Parse with the invariant culture to avoid culture issues.
                                Double.TryParse(latencyString, Globalization.NumberStyles.Any, ci, parsedM)
                                ' In usec, as fio names nsec or msec where they suit the value better.
                                parsedM *= UsecPerLatencyUnit(z)

                                ' Read latency is stored and marked as pending until a write
                                ' latency arrives.
                                If IsLat_Read1_or_Write2 = 1 Then

                                    parsedLat_R = parsedM
                                    EsMomentoDeCalculoAVG_Lat = True
                                End If

                                ' Write latency is merged with the stored read latency using the
                                ' same weights. For example, read 50 and write 150 usec at 50/50
                                ' give 100.
                                If IsLat_Read1_or_Write2 = 2 Then

                                    parsedLat_w = parsedM
                                    If EsMomentoDeCalculoAVG_Lat Then

                                        Dim PercentReadSpeed As Double = 0
                                        Dim PercentWriteSpeed As Double = 0
                                        If Not IsNothing(Presets(RowIndex).IOType.rwmixread) Then
                                            If Presets(RowIndex).IOType.rwmixread <> 0 Then
                                                PercentReadSpeed = Presets(RowIndex).IOType.rwmixread
                                            Else
                                                PercentReadSpeed = 50
                                            End If
                                        Else
                                            PercentReadSpeed = 50
                                        End If
                                        If Not IsNothing(Presets(RowIndex).IOType.rwmixwrite) Then
                                            If Presets(RowIndex).IOType.rwmixwrite <> 0 Then
                                                PercentWriteSpeed = Presets(RowIndex).IOType.rwmixwrite
                                            Else
                                                PercentWriteSpeed = 50
                                            End If
                                        Else
                                            PercentWriteSpeed = 50
                                        End If

                                        parsedM = (parsedLat_R * PercentReadSpeed) + (parsedLat_w * PercentWriteSpeed)
                                        parsedM = parsedM / 100


                                        _waiter.Hide()
                                        ' Cleared so the next merge needs a new read latency.
                                        EsMomentoDeCalculoAVG_Lat = False
                                    End If
                                End If

                            End If
                        Next 'END
                    End If


                ElseIf (line.StartsWith("read:") And (Presets(RowIndex).IOType.readwrite = BenchData.BenchCommand2.fia_e_IOType_readwrite.readg Or Presets(RowIndex).IOType.readwrite = BenchData.BenchCommand2.fia_e_IOType_readwrite.randread) Or
                    line.StartsWith("write:") And (Presets(RowIndex).IOType.readwrite = BenchData.BenchCommand2.fia_e_IOType_readwrite.write Or Presets(RowIndex).IOType.readwrite = BenchData.BenchCommand2.fia_e_IOType_readwrite.randwrite)) AndAlso line.Contains("IOPS=") Then

                    ' Reached only for single-direction commands: read lines for readg/randread,
                    ' or write lines for write/randwrite, that contain "IOPS=".
                    Dim safetofill = True

                    Dim PanelInfoTextSplited() As String
                    PanelInfoTextSplited = line.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)

                    For Each Info As String In PanelInfoTextSplited

                        Info = Info.Trim

                        ' "IOPS=12.5k" gives 12.5 × 1000 = 12500. Upper or lower case k is
                        ' accepted, and values without k are taken as they are.
                        If Info.Contains("IOPS=") Then

                            Console.WriteLine("Retrieving IOPS ..")

                            ''BW/IOPS conversion in case they present in K values

                            parsedIOPS = CDbl((Double.Parse(Info.Split("=")(1).Trim().Replace("K", "").Replace("k", "")) * If(Info.Split("=")(1).Trim.ToLower.Contains("k"), 1000, 1)).ToString)

                            safetofill = True

                        ElseIf Info.Contains("BW=") Then

                            ' The value is cut at the first space, so "BW=512KiB/s (524kB/s)"
                            ' yields "512KiB/s". KiB/s is multiplied by 1/1024 (0.0009765625),
                            ' giving 0.5 MiB/s, and GiB/s by 1024.
                            Dim parts() As String = Info.Split("=")
                            Dim parts2() As String = parts(1).Trim.Split(" ")

                            Dim BWpartString As String = parts2(0)
                            parsedBW = Double.Parse(BWpartString.Replace("GiB/s", "").Replace("MiB/s", "").Replace("KiB/s", "")) * If(BWpartString.Contains("KiB/s"), 0.0009765625, If(BWpartString.Contains("GiB/s"), 1024, 1))

                            safetofill = True

                        End If


                    Next 'END

                ElseIf line.StartsWith("lat (") AndAlso line.Contains("avg=") Then

                    ' First, split the line into segments.
                    Dim segments() As String = line.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)

                    ' Loop through each segment to find the one containing the average latency.
                    For Each segment As String In segments
                        ' Same "lat (" filter and usec conversion as in the mixed branch, with no
                        ' read/write merge.
                        segment = segment.Trim()
                        If segment.Contains("avg=") Then
                            Console.WriteLine("Retrieving latency ...")

                            ' Extract the value after the equals sign.
                            Dim latencyString As String = segment.Split("=")(1).Trim()

                            ' Parse with the invariant culture to avoid culture issues.
                            Double.TryParse(latencyString, Globalization.NumberStyles.Any, ci, parsedM)
                            ' In usec, as fio names nsec or msec where they suit the value better.
                            parsedM *= UsecPerLatencyUnit(line)

                        End If

                    Next

                End If
            Next

        Catch ex As Exception
            ' Any parse error stops the remaining lines of this chunk. Values found before the
            ' error are still used below.
            MsgBox("Some parameter of the current command of the preset, has an invalid value, or command failed. Try to run again the preset.")

        End Try

        'Update line status
        For Each line2 As String In lines
            ' Every line is passed to the line tracker, whether or not it parsed.
            UP_TrackLine(line2, RowIndex)
        Next

        ' Only values that were found are appended, since -1 marks one that was not found.
        If parsedBW >= 0 Then
            RealtimeBWList.Add(parsedBW)
        End If
        If parsedIOPS >= 0 Then
            RealtimeIOPSList.Add(parsedIOPS)
        End If
        If parsedM >= 0 Then
            RealtimeLatList.Add(parsedM)
        End If

        ' The grid is rebuilt only when this row's bandwidth, IOPS or latency exceeds its stored
        ' maximum. Latency also keeps its highest value.
        Dim PopulateGrid As Boolean = False
        ' Check if current values are greater than the last maximum values and assign

        If parsedBW > MaxBW(RowIndex) Then
            MaxBW(RowIndex) = parsedBW
            PopulateGrid = True
        End If
        If parsedIOPS > MaxIOPS(RowIndex) Then
            MaxIOPS(RowIndex) = parsedIOPS
            PopulateGrid = True
        End If
        If parsedM > MaxLat(RowIndex) Then
            MaxLat(RowIndex) = parsedM
            PopulateGrid = True
        End If

        If PopulateGrid Then

            Console.WriteLine("Populating grid")

            _waiter.Hide()
            ' Passes the row's maxima, the raw chunk and the read/write mode, which was cleared
            ' when the run started.
            PopulateBenchmarkAllJobsAtonceGrid(MaxBW(RowIndex), MaxIOPS(RowIndex), MaxLat(RowIndex), textData, DGV_L, R_or_W_or_RW, RowIndex, Identifier)
        End If


        Dim CountBW As Integer = If(RealtimeBWList IsNot Nothing, RealtimeBWList.Count, 0)
        Dim CountIOPS As Integer = If(RealtimeIOPSList IsNot Nothing, RealtimeIOPSList.Count, 0)
        Dim CountLat As Integer = If(RealtimeLatList IsNot Nothing, RealtimeLatList.Count, 0)

        ' The longest series sets the common length.
        Dim maxCount As Integer = {CountBW, CountIOPS, CountLat}.Max()


        ' Nothing has been parsed yet, so the chart is left as it is.
        If maxCount = 0 Then
            Return
        End If

        ' Pad each series to have the same number of points
        While RealtimeBWList.Count < maxCount
            ' Shorter series repeat their last value, or 0 if empty. For example, with BW at 5
            ' points and latency at 3, latency gets its last value twice, so all three series have
            ' the same number of x positions.
            RealtimeBWList.Add(If(RealtimeBWList.Count > 0, RealtimeBWList(RealtimeBWList.Count - 1), 0))
        End While
        While RealtimeIOPSList.Count < maxCount
            RealtimeIOPSList.Add(If(RealtimeIOPSList.Count > 0, RealtimeIOPSList(RealtimeIOPSList.Count - 1), 0))
        End While
        While RealtimeLatList.Count < maxCount
            RealtimeLatList.Add(If(RealtimeLatList.Count > 0, RealtimeLatList(RealtimeLatList.Count - 1), 0))
        End While


        ' While DrainingBatch is set the lists keep growing, but the chart is not redrawn.
        If DrainingBatch Then Exit Sub

        ' Rebuild the series entirely
        If Chart_Bench_Realtime.Series.IndexOf("Bandwidth") >= 0 Then
            ' Each series is cleared and rebuilt from its whole list, so the cost grows with run
            ' length. Series absent from the chart are skipped.
            Chart_Bench_Realtime.Series("Bandwidth").Points.Clear()
            For Each yval As Double In RealtimeBWList
                Chart_Bench_Realtime.Series("Bandwidth").Points.AddY(yval)
            Next
        End If

        If Chart_Bench_Realtime.Series.IndexOf("IOPS") >= 0 Then
            Chart_Bench_Realtime.Series("IOPS").Points.Clear()
            For Each yval As Double In RealtimeIOPSList
                Chart_Bench_Realtime.Series("IOPS").Points.AddY(yval)
            Next
        End If

        If Chart_Bench_Realtime.Series.IndexOf("Latency") >= 0 Then
            Chart_Bench_Realtime.Series("Latency").Points.Clear()
            For Each yval As Double In RealtimeLatList
                Chart_Bench_Realtime.Series("Latency").Points.AddY(yval)
            Next
        End If

        ' The checkbox decides visibility on every call, and Refresh forces an immediate redraw.
        If Chk_Bench_Realtime.Checked Then
            Chart_Bench_Realtime.Visible = True
            Chart_Bench_Realtime.Refresh()

        Else
            Chart_Bench_Realtime.Visible = False

        End If


    End Sub

#End Region

End Class
