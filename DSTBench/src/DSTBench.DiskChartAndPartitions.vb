' Samples the Windows PhysicalDisk performance counters for one physical drive and plots active
' time, read speed and write speed on Chart_RealTime as a rolling 60-point window. A PostPaint
' handler then draws each series again on top as glowing gradient lines. The same partial form
' also fills the partition and drive-letter combo boxes for the volume chosen in CMB_Volumes,
' using the disks held in _diskList. UpdateDiskPerformanceChart is meant to be called over and
' over: a call that creates counters only primes them, and a drive change returns before plotting,
' so real samples arrive from the next call on. Both refill methods route Console output through
' Interceptor, and ReFillLetters reads the current selections of CMB_Volumes, CMB_PhysicalIndex
' and CMB_Partitions.
Imports System.Diagnostics
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports BenchData
Imports Microsoft.Win32


Partial Public Class DSTBench
    Inherits Form

    Private SelectedDisk As Disk
    ''' <summary>
    ''' Both refill methods walk these disks, and ReFillLetters indexes them by the physical drive
    ''' number parsed from CMB_PhysicalIndex, so position N must be physical drive N.
    ''' </summary>
    Private _diskList As DriveCollectionBase

    ''' <summary>
    ''' After ReFillLetters this holds the letters of the chosen partition, and the If fallback
    ''' there makes it an empty list rather than Nothing.
    ''' </summary>
    Public TotalLettersByPartitionByVolumeByDisk As List(Of Char)
    ''' <summary>
    ''' ReFillLetters clears this list, and no method here adds to it.
    ''' </summary>
    Public TotalLettersByPartitionsByVolumesByDisks As New List(Of String)

    ''' <summary>
    ''' The three counters always share one PhysicalDisk instance and are recreated together, with
    ''' TrackedDriveIndex recording which drive they watch. TrackedDriveIndex starts at 0, so a
    ''' first call for drive 0 counts as no drive change: it creates the counters and plots in the
    ''' same call, unlike any other drive.
    ''' </summary>
    Public ActiveCounter As PerformanceCounter
    Public ReadCounter As PerformanceCounter
    Public WriteCounter As PerformanceCounter
    Public TrackedDriveIndex As Integer


    Dim _waiter As WaitHandler


    Private Const STORAGE_PROTOCOL_SPECIFIC_DATA_SIZE As Integer = 40

    ''' <summary>
    ''' When set, the next UpdateDiskPerformanceChart call recolours the titles for the current skin
    ''' and then clears the flag.
    ''' </summary>
    Private FlagToSetColors_Chart_RealTime As Boolean

    Friend WithEvents CMB_PhysicalIndex As ComboBoxInet.ComboBoxInet
    Friend WithEvents CMB_Letters As ComboBoxInet.ComboBoxInet
    Friend WithEvents MLBL_Letters As MaterialSkin.Controls.MaterialLabel
    Friend WithEvents CMB_Partitions As ComboBoxInet.ComboBoxInet
    Friend WithEvents MLBL_Partitions As MaterialSkin.Controls.MaterialLabel
    ''' <summary>
    ''' Each item in CMB_Volumes must contain "GUID: " followed by the volume GUID, since both
    ''' refill methods take the GUID from the text after that marker.
    ''' </summary>
    Friend WithEvents CMB_Volumes As ComboBoxInet.ComboBoxInet


#Region "TestBench Benchmark Tab"

    Public Sub UpdateDiskPerformanceChart(ByVal PhysicalDriveIndex As Integer)
        Try
            ' Counters are rebuilt either on the first call or when the caller asks for a
            ' different drive than the one tracked.
            Dim driveChanged As Boolean = PhysicalDriveIndex <> TrackedDriveIndex

            If ActiveCounter Is Nothing OrElse driveChanged Then

                ' The old counters are released before they are replaced, so no system counter
                ' handles are left open.
                If ActiveCounter IsNot Nothing Then ActiveCounter.Dispose()
                If ReadCounter IsNot Nothing Then ReadCounter.Dispose()
                If WriteCounter IsNot Nothing Then WriteCounter.Dispose()


                ' The points are cleared so that samples from the previous drive are not drawn
                ' next to the new one.
                If Chart_RealTime.Series.FindByName("ActiveTime") IsNot Nothing Then Chart_RealTime.Series("ActiveTime").Points.Clear()
                If Chart_RealTime.Series.FindByName("ReadSpeed") IsNot Nothing Then Chart_RealTime.Series("ReadSpeed").Points.Clear()
                If Chart_RealTime.Series.FindByName("WriteSpeed") IsNot Nothing Then Chart_RealTime.Series("WriteSpeed").Points.Clear()

                TrackedDriveIndex = PhysicalDriveIndex
                ' PhysicalDisk instance names begin with the disk number and a space, followed by
                ' its letters. Matching "N " or exactly "N" picks drive 1 from "1 D:" but not from
                ' "10 E:". If nothing matches, the bare number is used.
                Dim instanceName As String = PhysicalDriveIndex.ToString()
                Dim instances = New PerformanceCounterCategory("PhysicalDisk").GetInstanceNames()
                For Each inst As String In instances
                    If inst.StartsWith(PhysicalDriveIndex.ToString() & " ") OrElse inst = PhysicalDriveIndex.ToString() Then
                        instanceName = inst
                        Exit For
                    End If
                Next

                ActiveCounter = New PerformanceCounter("PhysicalDisk", "% Disk Time", instanceName)
                ReadCounter = New PerformanceCounter("PhysicalDisk", "Disk Read Bytes/sec", instanceName)
                WriteCounter = New PerformanceCounter("PhysicalDisk", "Disk Write Bytes/sec", instanceName)
                ' Rate counters need two readings to compute a value, so this first NextValue sets
                ' the baseline that the next reading is measured from.
                ActiveCounter.NextValue()
                ReadCounter.NextValue()
                WriteCounter.NextValue()

                ' After a drive change the method returns here, so the first plotted point comes
                ' from a real interval on the next call and not one taken just after priming.
                If driveChanged Then Exit Sub
            End If

            ' Series are styled only when they are created. A series that already exists keeps the
            ' look of the skin it was created under. Active time uses the primary 0–100 axis, and
            ' both speeds use the secondary axis.
            If CurrentSkin = Skinning.SkinManager.skn_e_SkinName.Standard Then
                If Chart_RealTime.Series.FindByName("ActiveTime") Is Nothing Then
                    Chart_RealTime.Series.Add("ActiveTime")
                    Chart_RealTime.Series("ActiveTime").ChartType = SeriesChartType.Spline
                    Chart_RealTime.Series("ActiveTime").Color = Color.Green
                    Chart_RealTime.Series("ActiveTime").BorderWidth = 2
                    Chart_RealTime.Series("ActiveTime").IsValueShownAsLabel = False
                End If
                If Chart_RealTime.Series.FindByName("ReadSpeed") Is Nothing Then
                    Chart_RealTime.Series.Add("ReadSpeed")
                    Chart_RealTime.Series("ReadSpeed").ChartType = SeriesChartType.Spline
                    Chart_RealTime.Series("ReadSpeed").Color = Color.Blue
                    Chart_RealTime.Series("ReadSpeed").BorderWidth = 2
                    Chart_RealTime.Series("ReadSpeed").YAxisType = AxisType.Secondary
                    Chart_RealTime.Series("ReadSpeed").IsValueShownAsLabel = False
                End If
                If Chart_RealTime.Series.FindByName("WriteSpeed") Is Nothing Then
                    Chart_RealTime.Series.Add("WriteSpeed")
                    Chart_RealTime.Series("WriteSpeed").ChartType = SeriesChartType.Spline
                    Chart_RealTime.Series("WriteSpeed").Color = Color.Red
                    Chart_RealTime.Series("WriteSpeed").BorderWidth = 2
                    Chart_RealTime.Series("WriteSpeed").YAxisType = AxisType.Secondary
                    Chart_RealTime.Series("WriteSpeed").IsValueShownAsLabel = False
                End If
            Else 'Dark
                If Chart_RealTime.Series.FindByName("ActiveTime") Is Nothing Then
                    Chart_RealTime.Series.Add("ActiveTime")
                    Chart_RealTime.Series("ActiveTime").ChartType = SeriesChartType.StepLine
                    Chart_RealTime.Series("ActiveTime").Color = Color.LimeGreen
                    Chart_RealTime.Series("ActiveTime").BorderWidth = 0
                    Chart_RealTime.Series("ActiveTime").IsValueShownAsLabel = False
                End If
                If Chart_RealTime.Series.FindByName("ReadSpeed") Is Nothing Then
                    Chart_RealTime.Series.Add("ReadSpeed")
                    Chart_RealTime.Series("ReadSpeed").ChartType = SeriesChartType.StepLine
                    Chart_RealTime.Series("ReadSpeed").Color = Color.DodgerBlue
                    Chart_RealTime.Series("ReadSpeed").BorderWidth = 0
                    Chart_RealTime.Series("ReadSpeed").YAxisType = AxisType.Secondary
                    Chart_RealTime.Series("ReadSpeed").IsValueShownAsLabel = False
                End If
                If Chart_RealTime.Series.FindByName("WriteSpeed") Is Nothing Then
                    Chart_RealTime.Series.Add("WriteSpeed")
                    Chart_RealTime.Series("WriteSpeed").ChartType = SeriesChartType.StepLine
                    Chart_RealTime.Series("WriteSpeed").Color = Color.Red
                    Chart_RealTime.Series("WriteSpeed").BorderWidth = 0
                    Chart_RealTime.Series("WriteSpeed").YAxisType = AxisType.Secondary
                    Chart_RealTime.Series("WriteSpeed").IsValueShownAsLabel = False
                End If

                ' Legend entries are set to follow series order, so the legend matches the order
                ' in which the series were added.
                If Chart_RealTime.Legends.Count > 0 Then

                    For Each lg As Legend In Chart_RealTime.Legends
                        lg.LegendItemOrder = LegendItemOrder.SameAsSeriesOrder
                    Next
                End If


            End If

            ' Bytes per second are divided by 1024², so 52,428,800 B/s is plotted as 50 MB/s.
            Dim activeTimeValue As Single = ActiveCounter.NextValue()
            Dim readSpeedValue As Double = ReadCounter.NextValue() / (1024.0 * 1024.0)
            Dim writeSpeedValue As Double = WriteCounter.NextValue() / (1024.0 * 1024.0)

            ' % Disk Time can report more than 100, so it is clamped to fit the fixed 0–100
            ' primary axis.
            If activeTimeValue > 100 Then activeTimeValue = 100

            ' The chart must already have at least one chart area, and the first one is the only
            ' one configured.
            Dim area As ChartArea = Chart_RealTime.ChartAreas(0)
            area.AxisX.LabelStyle.Enabled = False

            area.AxisY.Minimum = 0
            area.AxisY.Maximum = 100
            area.AxisY.MajorGrid.LineColor = Color.FromArgb(240, 240, 240)
            area.AxisX.MajorGrid.LineColor = Color.FromArgb(240, 240, 240)

            area.AxisY2.Minimum = 0
            area.AxisY2.MajorGrid.Enabled = False
            If CurrentSkin = Skinning.SkinManager.skn_e_SkinName.Standard Then
                area.AxisY.LabelStyle.ForeColor = Color.Black
                area.AxisY2.LabelStyle.ForeColor = Color.Black
            Else

                area.AxisY.LabelStyle.ForeColor = Color.WhiteSmoke
                area.AxisY2.LabelStyle.ForeColor = Color.WhiteSmoke
                area.AxisY.LineColor = Color.FromArgb(33, 25, 17)
                area.AxisY2.LineColor = Color.FromArgb(33, 25, 17)
            End If

            Chart_RealTime.Series("ActiveTime").Points.AddY(activeTimeValue)
            Chart_RealTime.Series("ReadSpeed").Points.AddY(readSpeedValue)
            Chart_RealTime.Series("WriteSpeed").Points.AddY(writeSpeedValue)

            ' Each call adds exactly one point per series, so removing one point when the count
            ' passes 60 keeps every series at 60 points or fewer.
            If Chart_RealTime.Series("ActiveTime").Points.Count > 60 Then
                Chart_RealTime.Series("ActiveTime").Points.RemoveAt(0)
            End If
            If Chart_RealTime.Series("ReadSpeed").Points.Count > 60 Then
                Chart_RealTime.Series("ReadSpeed").Points.RemoveAt(0)
            End If
            If Chart_RealTime.Series("WriteSpeed").Points.Count > 60 Then
                Chart_RealTime.Series("WriteSpeed").Points.RemoveAt(0)
            End If

            ' Starting at 0.01 keeps the secondary axis range above zero on an idle disk, where
            ' the maximum becomes 0.0115.
            Dim maxSpeed As Double = 0.01
            ' WriteSpeed is indexed with ReadSpeed's count. This works because both series gain
            ' and lose points together on every call and are cleared together on a drive change.
            For i As Integer = 0 To Chart_RealTime.Series("ReadSpeed").Points.Count - 1
                If Chart_RealTime.Series("ReadSpeed").Points(i).YValues(0) > maxSpeed Then
                    maxSpeed = Chart_RealTime.Series("ReadSpeed").Points(i).YValues(0)
                End If
                If Chart_RealTime.Series("WriteSpeed").Points(i).YValues(0) > maxSpeed Then
                    maxSpeed = Chart_RealTime.Series("WriteSpeed").Points(i).YValues(0)
                End If
            Next

            ' The axis gets 15% headroom above the peak. A peak of 200 MB/s gives a maximum of 230
            ' and an interval of 57.5, so the axis shows four bands.
            Dim yAxisMax As Double = maxSpeed * 1.15

            area.AxisY2.Maximum = yAxisMax
            area.AxisY2.Interval = yAxisMax / 4

            ' The axis holds MB/s, so its labels say MB/s at every scale; SpeedToString below
            ' gives the titles in KB/s, MB/s or GB/s.
            area.AxisY2.LabelStyle.Format = "0.00' MB/s'"
            If CurrentSkin = Skinning.SkinManager.skn_e_SkinName.Standard Then
                area.AxisY2.LabelStyle.ForeColor = Color.Black
            Else
                area.AxisY2.LabelStyle.ForeColor = Color.WhiteSmoke
            End If

            ' The label unit follows the size of the value: 0.5 MB/s shows as "512 KB/s", 2048
            ' MB/s as "2 GB/s", and 37.456 MB/s as "37.46 MB/s".
            Dim SpeedToString As Func(Of Double, String) = Function(SpeedMB As Double)
                                                               If SpeedMB < 1 Then
                                                                   Return Math.Round(SpeedMB * 1024, 2) & " KB/s"
                                                               ElseIf SpeedMB >= 1024 Then
                                                                   Return Math.Round(SpeedMB / 1024, 2) & " GB/s"
                                                               Else
                                                                   Return Math.Round(SpeedMB, 2) & " MB/s"
                                                               End If
                                                           End Function


            ' The scale title shows the raw peak across the window, not the axis maximum with its
            ' 15% headroom.
            Dim currentInfo As String = "Máx Scale: " & SpeedToString(maxSpeed)

            Dim speedInfoString = "R: " & SpeedToString(readSpeedValue) & " | W: " & SpeedToString(writeSpeedValue)

            ' Titles are rebuilt every call, in the skin's text colour, so clearing (and freeing
            ' their fonts) keeps them from piling up.
            For Each oldTitle As Title In Chart_RealTime.Titles
                oldTitle.Font.Dispose()
            Next
            Chart_RealTime.Titles.Clear()
            ' The scale title sits at the top right and the current read and write speeds at the
            ' top left. In the Standard skin the scale title is DimGray until the flag below turns
            ' it black.
            Chart_RealTime.Titles.Add(New Title() With {.Text = currentInfo, .Alignment = ContentAlignment.TopRight, .Font = New Font("Segoe UI", 9, FontStyle.Bold), .ForeColor = If(CurrentSkin = Skinning.SkinManager.skn_e_SkinName.Standard, Color.DimGray, Color.WhiteSmoke)})
            Chart_RealTime.Titles.Add(New Title() With {.Text = speedInfoString, .Alignment = ContentAlignment.TopLeft, .Font = New Font("Segoe UI", 9, FontStyle.Regular), .ForeColor = If(CurrentSkin = Skinning.SkinManager.skn_e_SkinName.Standard, Color.Black, Color.WhiteSmoke)})

            ' On a call where the flag is set (after a skin change) the titles are coloured for the
            ' skin once more. The flag is then cleared.
            If FlagToSetColors_Chart_RealTime Then

                For a As Integer = 0 To Chart_RealTime.Titles.Count - 1
                    If CurrentSkin = Skinning.SkinManager.skn_e_SkinName.Standard Then
                        Chart_RealTime.Titles(a).ForeColor = Color.Black
                    Else
                        Chart_RealTime.Titles(a).ForeColor = Color.WhiteSmoke
                    End If
                Next
                FlagToSetColors_Chart_RealTime = False
            End If

            ' Invalidate asks for a repaint, and that repaint raises PostPaint, where the glow
            ' overlay is drawn.
            Chart_RealTime.Invalidate()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs after each chart element is painted, and draws only for the chart area. Each named
    ''' series is drawn three times: a wide faint line, a medium half-opaque line and a thin
    ''' gradient line on top. The colours come from the fixed table below, not from the series' own
    ''' Color.
    ''' </summary>
    Private Sub Chart_RealTime_PostPaint(sender As Object, e As ChartPaintEventArgs) Handles Chart_RealTime.PostPaint
        If TypeOf e.ChartElement Is ChartArea Then
            Dim g As Graphics = e.ChartGraphics.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim area As ChartArea = CType(e.ChartElement, ChartArea)
            Dim seriesColors As New Dictionary(Of String, Color) From {
            {"ActiveTime", Color.FromArgb(0, 255, 200)},
            {"ReadSpeed", Color.FromArgb(0, 180, 255)},
            {"WriteSpeed", Color.FromArgb(255, 40, 80)}
        }

            For Each seriesName As String In seriesColors.Keys
                Dim series As Series = Chart_RealTime.Series.FindByName(seriesName)
                ' DrawLines needs at least two points, so a missing series or one with fewer
                ' points is skipped.
                If series Is Nothing OrElse series.Points.Count < 2 Then Continue For
                Dim pts As New List(Of PointF)
                For i As Integer = 0 To series.Points.Count - 1
                    Dim dp As DataPoint = series.Points(i)
                    ' Points added with AddY sit at X positions 1 to n on the chart, so i + 1 puts
                    ' the overlay on top of the chart's own line.
                    Dim xVal As Double = i + 1
                    Dim yVal As Double = dp.YValues(0)
                    Dim xPix As Double = area.AxisX.ValueToPixelPosition(xVal)
                    Dim yPix As Double
                    ' Each series is converted with the axis it is plotted against, so read and
                    ' write follow the MB/s scale and active time follows the 0–100 scale.
                    If series.YAxisType = AxisType.Secondary Then
                        yPix = area.AxisY2.ValueToPixelPosition(yVal)
                    Else
                        yPix = area.AxisY.ValueToPixelPosition(yVal)
                    End If
                    pts.Add(New PointF(CSng(xPix), CSng(yPix)))
                Next
                Dim chartPts = pts.ToArray()
                Dim baseColor As Color = seriesColors(seriesName)
                Using glowPen As New Pen(Color.FromArgb(40, baseColor), 8)
                    glowPen.LineJoin = LineJoin.Round
                    g.DrawLines(glowPen, chartPts)
                End Using
                Using midGlowPen As New Pen(Color.FromArgb(100, baseColor), 4)
                    midGlowPen.LineJoin = LineJoin.Round
                    g.DrawLines(midGlowPen, chartPts)
                End Using

                If chartPts.Length > 1 Then
                    Dim minX As Single = pts.Min(Function(p) p.X)
                    Dim maxX As Single = pts.Max(Function(p) p.X)
                    Dim minY As Single = pts.Min(Function(p) p.Y)
                    Dim maxY As Single = pts.Max(Function(p) p.Y)
                    ' The gradient spans the bounding box of the line. Width and height are at
                    ' least 1 because a LinearGradientBrush cannot be built on an empty rectangle,
                    ' which would happen for a flat line.
                    Dim rectF As New RectangleF(minX, minY, Math.Max(maxX - minX, 1), Math.Max(maxY - minY, 1))

                    ' At 90 degrees the gradient runs from white at the top of the box to the base
                    ' colour at the bottom, so higher values look lighter.
                    Using brush As New LinearGradientBrush(rectF, Color.White, baseColor, 90.0!)
                        Using pen As New Pen(brush, 2.0!)
                            pen.LineJoin = LineJoin.Round
                            g.DrawLines(pen, chartPts)
                        End Using
                    End Using
                End If
            Next
        End If
    End Sub

    Public Sub ReFillPartitionsAndLetters(ByVal CMDVolSelectedIndex As Integer)


        ' Interceptor is created once, and later calls reuse it with its first settings. Removing
        ' the handler before adding it keeps repeated calls from attaching OnConsoleLineWritten
        ' more than once.
        If Interceptor Is Nothing Then Interceptor = New ddbench_log(Console.Out, DateInterval.Second, 2, 33)
        LastLineD = Now()
        RemoveHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        AddHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        Console.SetOut(Interceptor)
        Console.WriteLine("Filling (or ReFilling) Partitions and Letters ")

        ' The GUID is the text after "GUID: " in the chosen volume entry, and it is compared with
        ' each logical volume's VolumeGUID.
        Dim cur_pguid As String = CMB_Volumes.Items(CMDVolSelectedIndex).ToString.Substring(CMB_Volumes.Items(CMDVolSelectedIndex).ToString.IndexOf("GUID: ") + "GUID: ".Length)

        CMB_Letters.Items.Clear()

        ' Every disk is searched, and each volume that matches clears CMB_Partitions and fills it
        ' again, so if several volumes match, the last one fills the list.
        For Each diskd As Disk In _diskList
            For Each lv As Disk.dsd_LogicalVolumen In diskd.dsd_LogicalVolumes
                If cur_pguid = lv.VolumeGUID Then
                    Dim TotalVolSize As Long = 0
                    Dim partCount As Integer = 0
                    CMB_Partitions.Items.Clear()

                    ' One entry is added per partition, numbered from 1, but the sizes shown are
                    ' the volume's, so every entry carries the same size, used, free and
                    ' percentage figures.
                    For Each partX As Disk.PARTITION_INFORMATION_EX In lv.LogicalVolumePartitions
                        TotalVolSize = lv.LogicalVolume_TotalVolumenSize
                        partCount += 1

                        ' The free percentage is (total − used) × 100 / total, rounded by CInt:
                        ' total 500 and used 125 give 75, shown as "75% F". Dots and spaces are
                        ' removed from the used and free sizes only.
                        CMB_Partitions.Items.Add("Vol" & CMDVolSelectedIndex + 1 & " Par" & partCount & " S/U/F: " & Tools.ParseCapacity(lv.LogicalVolume_TotalVolumenSize, False) & " " & Tools.ParseCapacity(lv.LogicalVolume_UsedVolumenSize, False).Replace(".", "").Replace(" ", "") & " " & Tools.ParseCapacity((TotalVolSize - lv.LogicalVolume_UsedVolumenSize), False).Replace(".", "").Replace(" ", "") & " " & CInt(((lv.LogicalVolume_TotalVolumenSize - lv.LogicalVolume_UsedVolumenSize) * 100) / lv.LogicalVolume_TotalVolumenSize) & "% F")


                    Next
                    For Each ppp As Disk.PARTITION_INFORMATION_EX In lv.LogicalVolumePartitions

                    Next


                    ' The label gives the partition count and the volume's total, used and free
                    ' sizes, in the same form as the entries.
                    MLBL_Partitions.Text = "Vol" & CMDVolSelectedIndex + 1 & " Parts: " & lv.LogicalVolumePartitions.Count & " T/U/F: " & Tools.ParseCapacity(TotalVolSize, False).Replace(".", "").Replace(" ", "") & " " & Tools.ParseCapacity(lv.LogicalVolume_UsedVolumenSize, False).Replace(".", "").Replace(" ", "") & " " & Tools.ParseCapacity((TotalVolSize - lv.LogicalVolume_UsedVolumenSize), False).Replace(".", "").Replace(" ", "") & " " & CInt(((lv.LogicalVolume_TotalVolumenSize - lv.LogicalVolume_UsedVolumenSize) * 100) / lv.LogicalVolume_TotalVolumenSize) & "% F"


                End If
            Next

        Next

        ' The first partition is selected, taken from the list the last matching volume filled.
        CMB_Partitions.SelectedIndex = 0
    End Sub

    Public Sub ReFillLetters(ByVal CMDPartitionSelectedIndex As Integer)
        ' The Interceptor arguments here only take effect if no earlier call has created it.
        If Interceptor Is Nothing Then Interceptor = New ddbench_log(Console.Out, DateInterval.Second, 3, 33)
        LastLineD = Now()
        RemoveHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        AddHandler Interceptor.lWritten, AddressOf OnConsoleLineWritten
        Console.SetOut(Interceptor)
        Console.WriteLine("Filling letters")

        ' The GUID comes from the current CMB_Volumes selection, not from an argument.
        Dim cur_pguid As String = CMB_Volumes.Items(CMB_Volumes.SelectedIndex).ToString.Substring(CMB_Volumes.Items(CMB_Volumes.SelectedIndex).ToString.IndexOf("GUID: ") + "GUID: ".Length)
        Dim TotalLettersByPartition As Short = 0

        TotalLettersByPartitionsByVolumesByDisks.Clear()

        ' The text after the first "|" in the chosen CMB_PhysicalIndex item is read as the
        ' physical drive number and used to index _diskList.
        Dim PhysicalDriveIndex = CType(CMB_PhysicalIndex.Items(CMB_PhysicalIndex.SelectedIndex).Split("|")(1), Integer)

        ' The volume's position in CMB_Volumes is also its index in that disk's
        ' dsd_LogicalVolumes. The loop counts partitions that have at least one letter: three
        ' partitions with letters on two give 2.
        For ParCounter As Short = 0 To _diskList(PhysicalDriveIndex).dsd_LogicalVolumes(CMB_Volumes.SelectedIndex).LogicalVolumePartitions.Count - 1

            TotalLettersByPartitionByVolumeByDisk = Disk.GetDriveLettersForPartitionOfVolume(_diskList(PhysicalDriveIndex).dsd_LogicalVolumes(CMB_Volumes.SelectedIndex).LogicalVolumePartitions(ParCounter), PhysicalDriveIndex, cur_pguid)

            If Not (IsNothing(TotalLettersByPartitionByVolumeByDisk)) AndAlso TotalLettersByPartitionByVolumeByDisk.Count > 0 Then
                TotalLettersByPartition += 1
            End If

        Next
        ' The letters listed are those of the chosen partition.
        TotalLettersByPartitionByVolumeByDisk = If(Disk.GetDriveLettersForPartitionOfVolume(_diskList(PhysicalDriveIndex).dsd_LogicalVolumes(CMB_Volumes.SelectedIndex).LogicalVolumePartitions(CMDPartitionSelectedIndex), PhysicalDriveIndex, cur_pguid), New List(Of Char))

        ' Each letter is listed with its cluster size, formatted by Tools.ParseCapacity.
        CMB_Letters.Items.Clear()
        For Each letter As Char In TotalLettersByPartitionByVolumeByDisk
            CMB_Letters.Items.Add(letter & " cluster: " & Tools.ParseCapacity(Disk.GetClusterSize(letter), True, False))
        Next

        ' The letter count in the label is the number of letter-bearing partitions in the volume,
        ' not the number of letters on the chosen partition.
        MLBL_Letters.Text = "Vol" & CMB_Volumes.SelectedIndex + 1 & " Part" & CMB_Partitions.SelectedIndex + 1 & " Letters: " & TotalLettersByPartition & " T/U/F: "

        ' The letter box is shown with its first entry selected only when the chosen partition has
        ' letters, and hidden otherwise.
        If TotalLettersByPartitionByVolumeByDisk.Count > 0 Then
            CMB_Letters.SelectedIndex = 0
            CMB_Letters.Visible = True
        Else
            CMB_Letters.Visible = False
        End If
    End Sub

#End Region


End Class
