' Turns fio text output from the selected benchmark into per-command bandwidth, IOPS and latency
' samples, uploads them, and shows the returned ranking page. A timer drains up to 400 queued
' output lines per tick into UpdateBenchUI, and the parser UP_TrackLine fills the MY_Cmd* lists
' through UP_Commit; UP_Reset must run before parsing starts, since UP_TrackLine ignores every
' line until it has. UploadBench then reads those lists together with the disk and volume state,
' builds one summary per command and one detail row per sample, and passes the uploader's reply to
' ShowBenchResultInRanking. That method moves itself onto the UI thread, rewrites the reply into
' an https base URL, shows it in an embedded WebBrowser and in a LinkLabel that opens the system
' browser.
Imports System.IO
Imports System.Text.RegularExpressions
Imports MaterialSkin.Controls
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Collections.Concurrent


Partial Public Class DSTBench
    Inherits System.Windows.Forms.Form

    Public Database As BenchData.BenchDatabase
    ''' <summary>
    ''' Both IDs are turned into enums with CType from String, so each must hold a numeric string;
    ''' prsID also prefixes every summary key built in UploadBench.
    ''' </summary>
    Private prsID As String
    Private proID As String
    ''' <summary>
    ''' Its four IDs are copied into every unique-id, snapshot, profile and detail object that
    ''' UploadBench builds.
    ''' </summary>
    Private dba_dbd_env_osm_com_bui As BenchData.BenchUnit

    ''' <summary>
    ''' One inner list per benchmark command, indexed by the parser's row; the BW, IOPS and Lat
    ''' lists and their _ms twins grow together in UP_Commit, so entry x of each describes the same
    ''' sample.
    ''' </summary>
    Private MY_CmdBW As List(Of List(Of Double))
    Private MY_CmdIOPS As List(Of List(Of Double))
    Private MY_CmdLat As List(Of List(Of Double))
    ''' <summary>
    ''' Session-relative timestamps in msec for the matching samples above; all three get the same
    ''' value for a given sample.
    ''' </summary>
    Private MY_CmdBW_ms As List(Of List(Of Double))
    Private MY_CmdIOPS_ms As List(Of List(Of Double))
    Private MY_CmdLat_ms As List(Of List(Of Double))

    'BENCH QUEUE 
    Private DrainingBatch As Boolean
    ''' <summary>
    ''' Source data for RedrawBenchRealtimeChart, which rebuilds each chart series from these lists
    ''' on every redraw.
    ''' </summary>
    Private RealtimeBWList As List(Of Double)
    Private RealtimeIOPSList As List(Of Double)
    Private RealtimeLatList As List(Of Double)
    ''' <summary>
    ''' Per command, the largest elapsed msec seen so far in a fio status line; later lines with an
    ''' equal or smaller value are dropped as repeats.
    ''' </summary>
    Private UP_LastJobMs As List(Of Long)
    ''' <summary>
    ''' Per command, the session time at which that command's first segment was seen, or -1 until it
    ''' is stamped.
    ''' </summary>
    Private UP_CmdStartMs As List(Of Long)
    ''' <summary>
    ''' Command row that the current fio job block belongs to; -1 outside any job.
    ''' </summary>
    Private UP_Row As Integer
    ''' <summary>
    ''' True while a parsed BW/IOPS sample is held in UP_BW, UP_IOPS and UP_Ms waiting for its
    ''' latency.
    ''' </summary>
    Private UP_Pending As Boolean
    Private UP_BW As Double
    Private UP_IOPS As Double
    Private UP_Ms As Long
    ''' <summary>
    ''' Latency of the last committed sample, reused when a pending sample is committed by a header
    ''' or group end without its own latency line.
    ''' </summary>
    Private UP_LastLat As Double

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer


#Region "BENCH"
    ''' <summary>
    ''' Each command must have at least one sample in every metric, since Average, Max and Min below
    ''' fail on an empty list.
    ''' </summary>
    Public Sub UploadBench()
        For n As Integer = 0 To MY_CmdLat.Count - 1
            If MY_CmdLat(n).Count = 0 Then NotUploadCauseCommandMissingData()
        Next
        For n As Integer = 0 To MY_CmdBW.Count - 1
            If MY_CmdBW(n).Count = 0 Then NotUploadCauseCommandMissingData()
        Next
        For n As Integer = 0 To MY_CmdIOPS.Count - 1
            If MY_CmdIOPS(n).Count = 0 Then NotUploadCauseCommandMissingData()
        Next

        Dim dsd As BenchData.Disk
        Dim LetterBenchNameChar As Char = GetSelectedBenchLetter()
        dsd = GetDsdByLetter(LetterBenchNameChar)
        Dim BenchProductNameString As String
        BenchProductNameString = dsd.dsd_Vendor
        ' The vendor loses its parentheses and spaces; if nothing is left, the first word of the
        ' product string names the brand instead.
        BenchProductNameString = If(BenchProductNameString, "").Replace("(", "").Replace(")", "").Trim
        If BenchProductNameString = "" Then BenchProductNameString = dsd.dsd_Product.Split(" "c)(0)


        Dim BenchSerialNumberString As String = ""
        Dim format As String = GetDriveFormat(LetterBenchNameChar)


        Dim part As New BenchData.Disk.PARTITION_INFORMATION_EX
        Dim SelectedBenchVolumeHasPartition As Boolean = GetLetterPartition(dsd, LetterBenchNameChar, part)
        ' A volume counts as RAW when the file system reports RAW or when its partition style is
        ' raw.
        Dim BenchVolumeIsRAW = format.ToUpper = "RAW" OrElse (SelectedBenchVolumeHasPartition AndAlso part.PartitionStyle = BenchData.Disk.PARTITION_INFORMATION_EX.PARTITION_STYLE.PARTITION_STYLE_RAW)


        ' Appending "/" gives GetPathRoot a full path, so its first character is the letter of the
        ' system drive.
        Dim SystemDiskChar = Char.ToUpper(Path.GetPathRoot(Environment.SystemDirectory & "/")(0))
        Dim SelectedBenchDiskContainsSystemDriveLetter = False
        ' Flags the disk if any of its letters is the system drive, even when the bench runs on
        ' another volume of it.
        For Each DriveLetterBelongsToSameDsd In dsd.dsd_DriveLettersByPhysicalDevice
            If Char.ToUpper(DriveLetterBelongsToSameDsd) = SystemDiskChar Then SelectedBenchDiskContainsSystemDriveLetter = True
        Next

        Dim UsedBytes As Long = 0
        Dim FreeBytes As Long = 0
        ' Only the selected letter is queried, so these sums come from that one volume.
        For Each lettersInfo In BenchData.Disk.GetSpaceForDriveLetters(New List(Of String)({LetterBenchNameChar.ToString}))
            UsedBytes += lettersInfo.UsedBytes
            FreeBytes += lettersInfo.FreeBytes
        Next


        Dim prslist As New List(Of BenchData.BenchProfile)

        Dim dba_dbd_env_osm_com_dui = New BenchData.DiskUniqueId(dba_dbd_env_osm_com_bui.dba_dbd_ID,
                                                  dba_dbd_env_osm_com_bui.dba_dbd_env_ID,
                                                  dba_dbd_env_osm_com_bui.dba_enu_osm_ID,
                                                  dba_dbd_env_osm_com_bui.dba_enu_osm_com_ID,
                                                  dsd.dsd_UniqueId.Header.Version,
                                                  dsd.dsd_UniqueId.Header.Size,
                                                  dsd.dsd_UniqueId.Header.StorageDeviceIdOffset,
                                                  dsd.dsd_UniqueId.Header.StorageDeviceOffset,
                                                  dsd.dsd_UniqueId.Header.DriveLayoutSignatureOffset,
                                                  0, dsd)

        ' The unallocated figure is the disk size minus what the volumes cover: a 1000 GB disk
        ' with volumes holding 600 GB used and 390 GB free gives 10 GB outside any volume.
        Dim dba_dbd_env_osm_com_bui_bes As New BenchData.DiskSnapshot(dba_dbd_env_osm_com_bui.dba_dbd_ID,
                                                       dba_dbd_env_osm_com_bui.dba_dbd_env_ID,
                                                       dba_dbd_env_osm_com_bui.dba_enu_osm_ID,
                                                       dba_dbd_env_osm_com_bui.dba_enu_osm_com_ID,
                                                       dba_dbd_env_osm_com_dui.dba_dbd_env_osm_com_dui_ID,
                                                       0, DateTime.UtcNow,
                                                       dsd.dsd_PhysicallyUsedSpace,
                                                       dsd.dsd_PhysicallyFreeSpace,
                                                       dsd.dsd_PhysicallyDiskSize - (dsd.LogicalVolumensUsedSpace + dsd.LogicalVolumensFreeSpace),
                                                       SelectedBenchDiskContainsSystemDriveLetter,
                                                       GetPartitionFormatID(SelectedBenchVolumeHasPartition, part, format),
                                                       format.ToUpper = "NTFS",
                                                       BenchVolumeIsRAW, dsd.dsd_PhysicalDriveIndex, BenchData.UsnJournal.IsJournalActive(LetterBenchNameChar), Global.env.env.GetCurrentCpuMhz, True, UsedBytes, FreeBytes, LetterBenchNameChar = SystemDiskChar, LetterBenchNameChar)

        ' CType from String to an enum parses the string as a number, so proID and prsID must be
        ' numeric text.
        Dim dba_dbd_env_osm_com_dui_bes_prs_pro = New BenchData.Profile(CType(proID, BenchData.Profile.pro_e_Profiles))
        Dim dba_dbd_env_osm_com_dui_bes_prs_enu_prs_ = New BenchData.ProfileSelection(dba_dbd_env_osm_com_dui_bes_prs_pro, prsID, System.Enum.GetName(GetType(BenchData.ProfileSelection.prs_all_names), CType(prsID, BenchData.ProfileSelection.prs_all_names)), System.DateTime.UtcNow, 1, 0)
        dba_dbd_env_osm_com_dui_bes_prs_enu_prs_.dba_enu_Name = "STO"
        dba_dbd_env_osm_com_dui_bes_prs_enu_prs_.dba_enu_ID = 3
        Dim dba_dbd_env_osm_com_dui_bes_prs As New BenchData.BenchProfile(dba_dbd_env_osm_com_bui.dba_dbd_ID, dba_dbd_env_osm_com_bui.dba_dbd_env_ID, dba_dbd_env_osm_com_bui.dba_enu_osm_ID, dba_dbd_env_osm_com_bui.dba_enu_osm_com_ID, dba_dbd_env_osm_com_dui, dba_dbd_env_osm_com_bui_bes, dba_dbd_env_osm_com_dui_bes_prs_enu_prs_)
        ' The list gets a single profile, so the outer loop below runs once.
        prslist.Add(dba_dbd_env_osm_com_dui_bes_prs)


        Dim lista_ars As New BenchData.ResultUploader
        Dim lista_cre As New BenchData.ResultSummaryList


        For Each prs In prslist
            ' The bound comes from MY_CmdBW_ms, so the other metric lists must hold at least as
            ' many commands. Bandwidth, which UP_TrackLine keeps in MiB/s, is multiplied by 1000
            ' in both summary and detail.
            For i = 0 To MY_CmdBW_ms.Count - 1
                ' The summary key joins prsID and the command index: prsID "12" with command 3
                ' gives "123".
                Dim dba_dbd_env_osm_com_dui_bes_prs_cre = New BenchData.ResultSummary(dba_dbd_env_osm_com_dui, dba_dbd_env_osm_com_bui_bes, dba_dbd_env_osm_com_dui_bes_prs,
                                                         prsID & i.ToString,
                                                         MY_CmdLat(i).Average, MY_CmdLat(i).Max, MY_CmdLat(i).Min,
                                                         MY_CmdIOPS(i).Average, MY_CmdIOPS(i).Max, MY_CmdIOPS(i).Min,
                                                         MY_CmdBW(i).Average * 1000, MY_CmdBW(i).Max * 1000, MY_CmdBW(i).Min * 1000)
                lista_cre.Add(dba_dbd_env_osm_com_dui_bes_prs_cre)

                ' One detail row per sample; each repeats the disk and volume context and the
                ' command's summary stats, and adds sample x with its three timestamps.
                For x = 0 To MY_CmdBW(i).Count - 1
                    Dim dba_dbd_env_osm_com_dui_bes_prs_ars = New BenchData.ResultDetail(dba_dbd_env_osm_com_bui.dba_dbd_ID, dba_dbd_env_osm_com_bui.dba_dbd_env_ID, dba_dbd_env_osm_com_bui.dba_enu_osm_ID, dba_dbd_env_osm_com_bui.dba_enu_osm_com_ID,
                                                            dba_dbd_env_osm_com_dui.dba_dbd_env_osm_com_dui_Version, dba_dbd_env_osm_com_dui.dba_dbd_env_osm_com_dui_Size, dba_dbd_env_osm_com_dui.dba_dbd_env_osm_com_dui_StorageDeviceIdOffset,
                                                            dba_dbd_env_osm_com_dui.dba_dbd_env_osm_com_dui_StorageDeviceOffset, dba_dbd_env_osm_com_dui.dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset,
                                                            dsd.dsd_Interface,
                                                            System.Enum.GetName(GetType(BenchData.StorageBus.STORAGE_BUS_TYPE), dsd.dsd_BusType),
                                                            System.Enum.GetName(GetType(BenchData.Disk.STORAGE_DEVICE_FORM_FACTOR), dsd.dsd_STORAGE_DEVICE_FORM_FACTOR),
                                                            System.Enum.GetName(GetType(BenchData.Disk.STORAGE_MEDIUM_PRODUCT_TYPE), dsd.dsd_MEDIUM_PRODUCT_TYPE),
                                                            BenchProductNameString, BenchProductNameString,
                                                            dsd.dsd_Product, dsd.dsd_PhysicallyDiskSize, dsd.PhysicalDriveUsedSizeInBytes, dsd.PhysicalDriveFreeSizeInBytes,
                                                            dsd.dsd_PhysicallyDiskSize - (dsd.LogicalVolumensUsedSpace + dsd.LogicalVolumensFreeSpace),
                                                            SelectedBenchDiskContainsSystemDriveLetter,
                                                            GetPartitionFormatID(SelectedBenchVolumeHasPartition, part, format),
                                                            format.ToUpper = "NTFS", BenchVolumeIsRAW, dsd.dsd_PhysicalDriveIndex, BenchData.UsnJournal.IsJournalActive(LetterBenchNameChar), Global.env.env.GetCurrentCpuMhz, True, UsedBytes, FreeBytes, LetterBenchNameChar = SystemDiskChar, LetterBenchNameChar,
                                                            dba_dbd_env_osm_com_dui_bes_prs.dba_dbd_env_osm_com_dui_bes_prs.dba_enu_prs_ID, dba_dbd_env_osm_com_dui_bes_prs_cre.dba_dbd_env_osm_com_dui_bes_prs_cre_ID,
                                                            MY_CmdLat(i).Average, MY_CmdLat(i).Max, MY_CmdLat(i).Min,
                                                            MY_CmdIOPS(i).Average, MY_CmdIOPS(i).Max, MY_CmdIOPS(i).Min,
                                                            MY_CmdBW(i).Average * 1000, MY_CmdBW(i).Max * 1000, MY_CmdBW(i).Min * 1000,
                                                            False, 0, MY_CmdBW(i).Count, MY_CmdBW(i)(x) * 1000, MY_CmdIOPS(i)(x), MY_CmdLat(i)(x),
                                                            MY_CmdBW_ms(i)(x), MY_CmdIOPS_ms(i)(x), MY_CmdLat_ms(i)(x))
                    lista_ars.Add(dba_dbd_env_osm_com_dui_bes_prs_ars)
                Next
            Next

        Next



        Dim urlResult As String
        ' The reply may be a URL or other text; ShowBenchResultInRanking handles both.
        urlResult = lista_ars.Upload

        ShowBenchResultInRanking(urlResult)

        Dim uploadSuceed As Boolean = True

    End Sub
    ''' <summary>
    ''' Each command starts with 0 msec seen and an unstamped start of -1, and no job is open. Call
    ''' it with the command count before any output line reaches UP_TrackLine.
    ''' </summary>
    Private Sub UP_Reset(nCmds As Integer)
        UP_LastJobMs = New List(Of Long)
        UP_CmdStartMs = New List(Of Long)
        For i As Integer = 0 To nCmds - 1
            UP_LastJobMs.Add(0)
            UP_CmdStartMs.Add(-1)
        Next
        UP_Row = -1
        UP_Pending = False
        UP_BW = -1
        UP_IOPS = -1
        UP_Ms = 0
        UP_LastLat = 0
    End Sub
    Private Sub UP_Commit(lat As Double)
        ' Does nothing without a pending sample or with a row outside the command lists, so
        ' repeated commits from headers and group ends cannot add duplicates.
        If Not UP_Pending OrElse UP_Row < 0 OrElse UP_Row >= MY_CmdBW.Count Then Return
        MY_CmdBW(UP_Row).Add(UP_BW)
        MY_CmdBW_ms(UP_Row).Add(UP_Ms)
        MY_CmdIOPS(UP_Row).Add(UP_IOPS)
        MY_CmdIOPS_ms(UP_Row).Add(UP_Ms)
        MY_CmdLat(UP_Row).Add(lat)
        MY_CmdLat_ms(UP_Row).Add(UP_Ms)
        ' Remembered so a later sample committed without a latency line reuses it.
        UP_LastLat = lat
        UP_Pending = False
    End Sub
    ''' <summary>
    ''' Microseconds per unit of a fio latency line: "lat (nsec)" gives 0.001, "lat (msec)" 1000,
    ''' and "lat (usec)" 1.
    ''' </summary>
    Private Shared Function UsecPerLatencyUnit(line As String) As Double
        ' Any other unit, including "usec", keeps the factor 1.
        Return If(line.StartsWith("lat (nsec)"), 0.001, If(line.StartsWith("lat (msec)"), 1000.0, 1.0))
    End Function
    ' BW/IOPS y la marca de tiempo del rotativo salen de la línea "read:/write:"; la latencia de la "lat (usec):" siguiente.
    Private Sub UP_TrackLine(rawLine As String, RowIndex As Integer)
        ' Lines are ignored until UP_Reset has created the per-command lists.
        If UP_LastJobMs Is Nothing OrElse UP_LastJobMs.Count = 0 Then Return
        Dim line As String = rawLine.Trim()
        If line.Length = 0 Then Return

        ' Invariant culture so values such as "12.5" parse with a dot whatever the system locale.
        Dim ci As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        ' A job header commits any pending sample with the last latency and opens the row given by
        ' the caller.
        If line.Contains(": (groupid=") Then
            UP_Commit(UP_LastLat)
            UP_Row = RowIndex
        ElseIf line.StartsWith("Run status group") Then
            UP_Commit(UP_LastLat)
            UP_Row = -1
        ElseIf UP_Row >= 0 AndAlso UP_Row < UP_LastJobMs.Count Then
            If line.StartsWith("read:") OrElse line.StartsWith("write:") Then
                ' Groups: 1 IOPS, 2 optional "k", 3 BW value, 4 its unit, 5 amount transferred, 6
                ' elapsed msec. For "IOPS=12.5k, BW=1.5GiB/s (1611MB/s)(45.0GiB/30001msec)" this
                ' gives 12500 IOPS, 1536 MiB/s and 30001 msec.
                Dim statMatch As Match = Regex.Match(line, "IOPS=([\d.]+)(k?),\s*BW=([\d.]+)(GiB|MiB|KiB)/s\s*\([^)]*\)\(([\d.]+)\w+/(\d+)msec\)")
                If Not statMatch.Success Then Return
                Dim Ms As Long = CLng(statMatch.Groups(6).Value)
                ' A status line whose elapsed time does not advance this command's clock is a
                ' repeat and is skipped.
                If Ms <= UP_LastJobMs(UP_Row) Then Return
                Dim iops As Double = Double.Parse(statMatch.Groups(1).Value, ci) * If(statMatch.Groups(2).Value = "k", 1000.0, 1.0)
                Dim bw As Double = Double.Parse(statMatch.Groups(3).Value, ci) *
                    If(statMatch.Groups(4).Value = "GiB", 1024.0, If(statMatch.Groups(4).Value = "KiB", 1.0 / 1024.0, 1.0))
                ' Primer segmento del row.cmd.job -> stampa su tiempo acumulado de la sesión
                If UP_CmdStartMs(UP_Row) < 0 Then
                    ' The stamp is the sum of the last elapsed times of all earlier rows: if rows
                    ' 0 and 1 ended at 30000 and 30001 msec, row 2 starts at 60001, and its
                    ' segment at 5000 msec gets UP_Ms 65001.
                    Dim acc As Long = 0
                    For k As Integer = 0 To UP_Row - 1
                        acc += UP_LastJobMs(k)
                    Next
                    UP_CmdStartMs(UP_Row) = acc
                End If
                UP_LastJobMs(UP_Row) = Ms
                UP_BW = bw
                UP_IOPS = iops
                UP_Ms = UP_CmdStartMs(UP_Row) + Ms
                ' The sample stays pending until the "lat (...):" line supplies its latency, or
                ' until the next header or group end commits it.
                UP_Pending = True
            ElseIf UP_Pending AndAlso line.StartsWith("lat (") AndAlso line.Contains("avg=") Then
                ' Only lines starting with "lat (" are read, so "clat" and "slat" lines are
                ' skipped, and the check for "avg=" leaves out the latency distribution lines.
                Dim m2 As Match = Regex.Match(line, "avg=([\d.]+)")
                ' Latency is stored in usec, from the avg field in the unit that the line names
                ' (fio gives nsec or msec where they suit the value better).
                If m2.Success Then UP_Commit(Double.Parse(m2.Groups(1).Value, ci) * UsecPerLatencyUnit(line))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each tick handles at most 400 lines so the UI thread stays responsive while output keeps
    ''' arriving.
    ''' </summary>
    Private Sub BenchTimer_Tick(sender As Object, e As EventArgs) Handles BenchTimer.Tick
        DrainBenchQueue(400)
    End Sub
    Private Sub DrainBenchQueue(maxLines As Integer)
        Dim line As String = Nothing
        Dim consumed As Integer = 0
        ' Set for the whole batch and cleared in Finally, so it is reset even when UpdateBenchUI
        ' throws.
        DrainingBatch = True

        Try
            ' TryDequeue stops the loop as soon as the queue is empty, so a tick may handle fewer
            ' lines than the limit.
            While consumed < maxLines AndAlso BenchQueue.TryDequeue(line)
                UpdateBenchUI(line, BenchQueueArgs)
                consumed += 1

            End While
        Finally
            DrainingBatch = False
        End Try

        ' The chart is redrawn once per batch, not once per line, and not at all on an empty tick.
        If consumed > 0 Then RedrawBenchRealtimeChart()
    End Sub
    Private Sub RedrawBenchRealtimeChart()
        ' Each series present on the chart is cleared and refilled from its list; a missing series
        ' is skipped.
        If Chart_Bench_Realtime.Series.IndexOf("Bandwidth") >= 0 Then
            Chart_Bench_Realtime.Series("Bandwidth").Points.Clear()
            For Each v In RealtimeBWList : Chart_Bench_Realtime.Series("Bandwidth").Points.AddY(v) : Next
        End If
        If Chart_Bench_Realtime.Series.IndexOf("IOPS") >= 0 Then
            Chart_Bench_Realtime.Series("IOPS").Points.Clear()
            For Each v In RealtimeIOPSList : Chart_Bench_Realtime.Series("IOPS").Points.AddY(v) : Next
        End If
        If Chart_Bench_Realtime.Series.IndexOf("Latency") >= 0 Then
            Chart_Bench_Realtime.Series("Latency").Points.Clear()
            For Each v In RealtimeLatList : Chart_Bench_Realtime.Series("Latency").Points.AddY(v) : Next
        End If
        ' Data is loaded even while hidden, so ticking the checkbox later shows the latest points
        ' at once.
        If Chk_Bench_Realtime.Checked Then
            Chart_Bench_Realtime.Visible = True
            Chart_Bench_Realtime.Refresh()
        Else
            Chart_Bench_Realtime.Visible = False
        End If
    End Sub
#End Region


#Region "RANKING"

    Private RankingWB As WebBrowser
    ' Plan B: link externo al navegador del sistema
    Private RankingLnk As LinkLabel
    ' Url de la versión "modern" del ranking: es la que genera el link y la
    ' que se abre fuera.
    Private RankingModernUrl As String

    ' Recorre el arbol de controles y devuelve el primer LinkLabel 
    Private Function FindFirstLinkLabel(parent As Control) As LinkLabel
        ' Depth-first over the tree, skipping WebBrowser children, and returns the first LinkLabel
        ' found in control order, or Nothing.
        For Each c As Control In parent.Controls
            If TypeOf c Is LinkLabel Then Return DirectCast(c, LinkLabel)
            If c.HasChildren AndAlso Not TypeOf c Is WebBrowser Then
                Dim l As LinkLabel = FindFirstLinkLabel(c)
                If l IsNot Nothing Then Return l
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' May be called from the upload thread; BeginInvoke queues the same call on the UI thread and
    ''' returns without waiting.
    ''' </summary>
    Private Sub ShowBenchResultInRanking(urlResult As String)
        If Me.InvokeRequired Then
            ' hilo de fondo -> salta al hilo de UI 
            Me.BeginInvoke(New MethodInvoker(Sub() ShowBenchResultInRanking(urlResult)))
            Return
        End If

        ' Si no es una url, se muestra el texto devuelto
        If urlResult Is Nothing OrElse Not urlResult.Trim.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then
            MsgBox("URL: " & urlResult)
            Return
        End If

        Dim url As String = urlResult.Trim()
        Dim q As Integer = url.IndexOf("?")
        If q >= 0 Then url = url.Substring(0, q)
        Dim slash As Integer = url.LastIndexOf("/")
        If slash >= 0 AndAlso url.Substring(slash + 1).IndexOf(".") >= 0 Then
            url = url.Substring(0, slash + 1)
        End If
        If Not url.EndsWith("/") Then url &= "/"
        ' Base sobre la que construimos la url mostrada (link y frame embebido).
        Dim core As String = url.Substring(url.IndexOf("://") + 3)
        Dim modern As String = "https://" & core
        Dim embeddedUrl As String = modern
        RankingModernUrl = modern

        ' WebBrowser integrado 
        If RankingWB Is Nothing Then
            ' If the native browser control cannot be created, RankingWB stays Nothing and only
            ' the link is shown.
            Try
                RankingWB = New WebBrowser With {
                    .Dock = DockStyle.Fill,
                    .ScriptErrorsSuppressed = True,
                    .IsWebBrowserContextMenuEnabled = False,
                    .WebBrowserShortcutsEnabled = False
                }
                ' The handler and the control are attached once, since this block runs only while
                ' RankingWB is Nothing.
                AddHandler RankingWB.DocumentCompleted, AddressOf RankingWB_DocumentCompleted
                TPRanking.Controls.Add(RankingWB)
                RankingWB.BringToFront()
            Catch ex As Exception
                ' Sin el componente nativo (p. ej. entorno restringido)
                RankingWB = Nothing
            End Try
        End If

        ' Link externo que abre el navegador del sistema.
        If RankingLnk Is Nothing Then
            Dim linktochange As LinkLabel = Nothing
            ' Set here the LinkLabel of Form.Designer
            ' It can be found by looking for a control with its name, or the first one found is used
            If "".Length > 0 Then
                Dim found() As Control = TPRanking.Controls.Find("", True)
                If found.Length > 0 AndAlso TypeOf found(0) Is LinkLabel Then
                    linktochange = DirectCast(found(0), LinkLabel)
                End If
            Else
                linktochange = FindFirstLinkLabel(TPRanking)
            End If

            ' The new link takes the found LinkLabel's layout and colours, sits at the same place
            ' in its parent's child order, and the found one is hidden.
            RankingLnk = New LinkLabel()
            If linktochange IsNot Nothing Then
                ' Copy the position and style
                RankingLnk.AutoSize = linktochange.AutoSize
                RankingLnk.Dock = linktochange.Dock
                RankingLnk.Anchor = linktochange.Anchor
                RankingLnk.Font = linktochange.Font
                ' Mono draws a link label's text only when it is aligned top-left.
                RankingLnk.TextAlign = System.Drawing.ContentAlignment.TopLeft
                RankingLnk.Padding = linktochange.Padding
                RankingLnk.Margin = linktochange.Margin
                RankingLnk.BackColor = linktochange.BackColor
                RankingLnk.ForeColor = linktochange.ForeColor
                RankingLnk.LinkColor = linktochange.LinkColor
                RankingLnk.VisitedLinkColor = linktochange.VisitedLinkColor
                RankingLnk.ActiveLinkColor = linktochange.ActiveLinkColor
                RankingLnk.Size = linktochange.Size
                RankingLnk.Location = linktochange.Location
                ' Place it in the same position of controls as the found LinkLabel and hide this
                Dim Container As Control = linktochange.Parent
                Container.Controls.Add(RankingLnk)
                Container.Controls.SetChildIndex(RankingLnk, Container.Controls.GetChildIndex(linktochange))
                linktochange.Visible = False

            Else
                ' Sin LinkLabel previo: se coloca abajo
                RankingLnk.Dock = DockStyle.Bottom
                ' Fixed 30 px strip across the bottom with centred text.
                RankingLnk.AutoSize = False
                RankingLnk.Height = 30
                RankingLnk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                TPRanking.Controls.Add(RankingLnk)
            End If

            ' Link shown to open external browser
            AddHandler RankingLnk.LinkClicked, AddressOf RankingLnk_LinkClicked
        End If

        ' En la UI solo se muestra la url "modern" (la canónica).
        RankingLnk.Text = modern
        ' One link range over the whole text makes all of it clickable.
        RankingLnk.Links.Clear()
        RankingLnk.Links.Add(0, modern.Length)
        ' Only an undocked link is centred by hand: a 300 px link in an 800 px parent gets Left
        ' 250, and a link wider than its parent is held at 0.
        If RankingLnk.Dock = DockStyle.None AndAlso RankingLnk.Parent IsNot Nothing Then
            RankingLnk.Left = Math.Max(0, (RankingLnk.Parent.ClientSize.Width - RankingLnk.Width) \ 2)
        End If

        'Show tab RANKING with result
        MaterialTabs.SelectTab("TPRanking")

        ' Frame embebido: carga la url https en el WebBrowser.
        If RankingWB IsNot Nothing Then
            ' Limpia las caches asociadas
            If Environment.SystemDirectory <> "" Then Process.Start("rundll32.exe", "InetCpl.cpl,ClearMyTracksByProcess 2")
            ' Loaded after the tab switch; DocumentCompleted then edits the page.
            RankingWB.Navigate(embeddedUrl)
        End If
    End Sub


    ''' <summary>
    ''' Opens RankingModernUrl through the shell, so the system's default browser handles it; any
    ''' launch failure is ignored.
    ''' </summary>
    Private Sub RankingLnk_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            ' Abre la versión modern de la url en el navegador externo del sistema.
            Process.Start(New ProcessStartInfo With {.FileName = RankingModernUrl, .UseShellExecute = True})
        Catch
        End Try
    End Sub



    Private Sub RankingWB_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
        Try
            ' The WebBrowser DOM exposes the class attribute as "className"; each div with class
            ' "bn-notice" is hidden. Errors, such as a document not yet available, are ignored.
            For Each el As HtmlElement In RankingWB.Document.GetElementsByTagName("div")
                If el.GetAttribute("className") = "bn-notice" Then el.Style = "display:none"
            Next
        Catch
        End Try
    End Sub



#End Region

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Designer pattern: owned components are disposed only on an explicit Dispose, and the
            ' base form is disposed even if that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
