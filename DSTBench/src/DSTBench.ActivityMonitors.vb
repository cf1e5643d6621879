' Partial members of the DSTBench form that forward console logging and chart refresh to other
' form members, give a tree view the Explorer theme, declare a native window-position structure,
' and define two monitors that rank processes by disk read or write throughput. Each monitor reads
' per-process cumulative I/O byte counters and keeps the last count and sample time per process id
' in two dictionaries. It turns the difference between consecutive samples into bytes per second.
' Event handlers invoke an OnRefresh delegate, and the refresh methods fill a DataGridView with
' the ten fastest processes. A process shows a rate only from its second sample on, because the
' first sample only records a baseline.
Option Infer On

Imports System.Runtime.InteropServices
Imports System.Threading
Imports ComboBoxInet.ComboBoxInet.Item
Imports Microsoft.Win32
Imports System.Runtime.CompilerServices
Imports System.Data.SqlClient

Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.IO

Imports DSTBench.Common ' DO NOT DELETE IT
Imports DSTBench.Languages ' DO NOT DELETE IT
Imports DSTBench.Variables ' DO NOT DELETE IT

Partial Public Class DSTBench
    Inherits Form

    Friend WithEvents Lbl_Bench_UseCache As Label
    Friend WithEvents lLbl_Bench_pSLC As Label
    Friend WithEvents CBI_Bench_Preset As ComboBoxInet.ComboBoxInet
    Friend WithEvents lnkLbl_CheckpSLC As LinkLabel
    Friend WithEvents Lbl_DisableUSN As Label
    Friend WithEvents Pnl_License_MarginTop As Panel

    ''' <summary>
    ''' Passes the message to OnConsoleLineWritten with fixed extra arguments; LogConsoleMessage
    ''' below makes the identical call.
    ''' </summary>
    Private Sub LogConsoleLine(message As String)
        OnConsoleLineWritten(message, DateInterval.Second, 3, 33)
    End Sub

    Private Sub HandleBenchDisposed(e As EventArgs)
        OnBenchDisposedReceived()
    End Sub

    ''' <summary>
    ''' Redraws the performance chart for whichever drive TrackedDriveIndex currently selects.
    ''' </summary>
    Private Sub RefreshDiskChart()
        UpdateDiskPerformanceChart(TrackedDriveIndex)
    End Sub

    Private Sub LogConsoleMessage(message As String)
        OnConsoleLineWritten(message, DateInterval.Second, 3, 33)
    End Sub

    Class NativeTreeView
        Inherits TreeView
        Private Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" (ByVal hWnd As IntPtr, ByVal pszSubAppName As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal pszSubIdList As String) As Integer
        ''' <summary>
        ''' SetWindowTheme needs a valid window handle, so it must run after the base class has
        ''' created it; calling it earlier would theme nothing.
        ''' </summary>
        Protected Overrides Sub CreateHandle()
            MyBase.CreateHandle()
            SetWindowTheme(Handle, "Explorer", Nothing)
        End Sub
    End Class
    Private Class NativeMethods
        ''' <summary>
        ''' Sequential layout keeps the fields in declaration order so the structure matches the
        ''' native WINDOWPOS layout when marshaled; reordering the fields would misread the message
        ''' data.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)>
        Public Structure WINDOWPOS
            Public hwnd As IntPtr
            Public hwndInsertAfter As IntPtr
            Public x As Integer
            Public y As Integer
            Public cx As Integer
            Public cy As Integer
            Public flags As Integer
        End Structure
    End Class

    Friend NotInheritable Class ReadActivityMonitor
        Public ProcessGrid As DataGridView
        ''' <summary>
        ''' Holds the last cumulative read byte count per process id. A rate is computed only when
        ''' an entry already exists here.
        ''' </summary>
        Public PreviousReadBytes As Dictionary(Of Integer, ULong)
        ''' <summary>
        ''' Holds, per process id, when the matching PreviousReadBytes value was taken; the two
        ''' dictionaries are always updated together.
        ''' </summary>
        Public LastSampleTimes As Dictionary(Of Integer, DateTime)
        Public OnRefresh As Action
        Public RefreshTimer As System.Windows.Forms.Timer

        ''' <summary>
        ''' Copies references, not contents: the new instance shares the same grid, dictionaries,
        ''' delegate and timer with other. With Nothing, every field stays Nothing until assigned.
        ''' </summary>
        Public Sub New(other As ReadActivityMonitor)
            If other IsNot Nothing Then
                ProcessGrid = other.ProcessGrid
                PreviousReadBytes = other.PreviousReadBytes
                LastSampleTimes = other.LastSampleTimes
                OnRefresh = other.OnRefresh
                RefreshTimer = other.RefreshTimer
            End If
        End Sub

        Friend Sub RefreshReadRates()
            Try
                ' Rows are rebuilt from scratch on each refresh, so the grid shows only this
                ' sample's top entries.
                ProcessGrid.Rows.Clear()
                Dim samples As New List(Of Object)
                ' Starting at 1 keeps the later percentage divisor nonzero. For example, speeds of
                ' 3,000,000 and 1,000,000 B/s give a total of 4,000,001, so the first row shows
                ' 75%.
                Dim totalSpeed As Double = 1
                ' One timestamp is shared by every process in this pass, so all elapsed times are
                ' measured to the same instant.
                Dim sampleTime As DateTime = DateTime.Now
                For Each proc As Process In Process.GetProcesses()
                    Try
                        If proc.HasExited Then
                            Continue For
                        End If
                        Dim counters As New IO_COUNTERS()
                        ' Opening can fail for protected or exited processes; the handle is then
                        ' zero, readBytes stays 0 and the process is skipped.
                        Dim hProcess As IntPtr = OpenProcess(ProcessAccessFlags.QueryInformation Or ProcessAccessFlags.VmRead, False, proc.Id)
                        Dim readBytes As ULong = 0
                        If hProcess <> IntPtr.Zero Then
                            If GetProcessIoCounters(hProcess, counters) Then readBytes = counters.ReadTransferCount
                            CloseHandle(hProcess)
                        End If
                        ' Processes with no reads, or whose counters could not be read, get no
                        ' dictionary entry and no row.
                        If readBytes = 0 Then
                            Continue For
                        End If
                        Dim speed As Double = 0
                        If PreviousReadBytes.ContainsKey(proc.Id) Then
                            Dim lastTime As DateTime = LastSampleTimes(proc.Id)
                            Dim lastBytes As ULong = PreviousReadBytes(proc.Id)
                            Dim elapsed As Double = (sampleTime - lastTime).TotalSeconds
                            If elapsed > 0 Then
                                ' If the counter went down, the rate is 0 rather than an unsigned
                                ' underflow. For example, 5,000,000 bytes after 3,000,000 over 2 s
                                ' gives 1,000,000 B/s.
                                speed = CDbl(If(readBytes >= lastBytes, readBytes - lastBytes, 0)) / elapsed
                                ' When elapsed is not positive, the old baseline is kept so the
                                ' next pass measures over a longer span.
                                LastSampleTimes(proc.Id) = sampleTime
                                PreviousReadBytes(proc.Id) = readBytes
                            End If
                        Else
                            ' On the first sighting, speed stays 0, so the process appears only
                            ' from the next refresh on.
                            LastSampleTimes.Add(proc.Id, sampleTime)
                            PreviousReadBytes.Add(proc.Id, readBytes)
                        End If
                        If speed > 0 Then
                            totalSpeed += speed
                            Dim filePath As String = ""
                            Try
                                ' Reading MainModule can throw for some processes, such as ones
                                ' without access rights; the path is then left empty while the row
                                ' is still added.
                                If proc.MainModule IsNot Nothing Then filePath = proc.MainModule.FileName
                            Catch moduleEx As Exception
                            End Try
                            samples.Add(New With {.Name = proc.ProcessName, .Sp = speed, .Path = filePath})
                        End If
                    Catch procEx As Exception
                    Finally
                        ' Runs on every path, including Continue For and swallowed exceptions, so
                        ' each Process object from GetProcesses is disposed.
                        proc.Dispose()
                    End Try
                Next
                ' Members of the anonymous items are reached through late binding, because the
                ' list holds Object.
                For Each item As Object In samples.OrderByDescending(Function(x) x.Sp).Take(10)
                    Dim kb As Object = item.Sp / 1024.0
                    Dim mb As Object = kb / 1024.0
                    Dim gb As Object = mb / 1024.0
                    Dim speedText As Object
                    ' Units use 1024 steps. For example, 3,145,728 B/s gives kb = 3072, mb = 3 and
                    ' gb of about 0.003, so the text is "3 MB/s".
                    If gb >= 1.0 Then
                        speedText = Math.Round(gb, 2) & " GB/s"
                    ElseIf mb >= 1.0 Then
                        speedText = Math.Round(mb, 2) & " MB/s"
                    Else
                        speedText = Math.Round(kb, 2) & " KB/s"
                    End If
                    ' The column order here fixes column 3 as the path that
                    ' HandleReadGridCellClick reads.
                    ProcessGrid.Rows.Add(item.Name, Math.Round(item.Sp / totalSpeed * 100.0, 2) & "%", speedText, item.Path)
                Next
            Catch ex As Exception
            End Try
        End Sub

        Friend Sub HandleReadRefresh(s As Object, ev As EventArgs)
            OnRefresh.Invoke()
        End Sub

        Friend Sub HandleReadGridCellClick(s As Object, ev As DataGridViewCellEventArgs)
            ' Column 3 holds the executable path; a negative row index is the header row, which is
            ' ignored.
            If ev.ColumnIndex = 3 AndAlso Not ev.RowIndex < 0 Then
                Dim filePath As String = ProcessGrid.Rows(ev.RowIndex).Cells(ev.ColumnIndex).Value?.ToString()
                ' Empty paths, which come from unreadable modules, and files that no longer exist
                ' are not opened.
                If Not String.IsNullOrEmpty(filePath) AndAlso File.Exists(filePath) Then OpenFileLocation(filePath)
            End If
        End Sub

        ''' <summary>
        ''' Refreshes right away instead of waiting for the first timer interval. With empty
        ''' dictionaries, this first pass only records baselines.
        ''' </summary>
        Friend Sub HandleReadLoaded(s As Object, ev As EventArgs)
            OnRefresh.Invoke()
            RefreshTimer.Start()
        End Sub

        Friend Sub HandleReadClosed(s As Object, ev As FormClosedEventArgs)
            ' Stopping before disposing prevents further calls to OnRefresh after the window has
            ' closed; the timer cannot be restarted afterwards.
            RefreshTimer.Stop()
            RefreshTimer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Same sampling scheme as ReadActivityMonitor, but it uses the cumulative write byte count.
    ''' </summary>
    Friend NotInheritable Class WriteActivityMonitor
        Public ProcessGrid As DataGridView
        Public PreviousWriteBytes As Dictionary(Of Integer, ULong)
        Public LastSampleTimes As Dictionary(Of Integer, DateTime)
        Public OnRefresh As Action
        Public RefreshTimer As System.Windows.Forms.Timer

        ''' <summary>
        ''' Shares references with other, exactly like the read monitor's constructor.
        ''' </summary>
        Public Sub New(other As WriteActivityMonitor)
            If other IsNot Nothing Then
                ProcessGrid = other.ProcessGrid
                PreviousWriteBytes = other.PreviousWriteBytes
                LastSampleTimes = other.LastSampleTimes
                OnRefresh = other.OnRefresh
                RefreshTimer = other.RefreshTimer
            End If
        End Sub

        Friend Sub RefreshWriteRates()
            Try
                ProcessGrid.Rows.Clear()
                Dim samples As New List(Of Object)
                Dim totalSpeed As Double = 1
                Dim sampleTime As DateTime = DateTime.Now
                For Each proc As Process In Process.GetProcesses()
                    Try
                        If proc.HasExited Then
                            Continue For
                        End If
                        Dim counters As New IO_COUNTERS()
                        Dim hProcess As IntPtr = OpenProcess(ProcessAccessFlags.QueryInformation Or ProcessAccessFlags.VmRead, False, proc.Id)
                        Dim writeBytes As ULong = 0
                        If hProcess <> IntPtr.Zero Then
                            ' Only WriteTransferCount is used, so processes that only read are
                            ' skipped by the zero check below.
                            If GetProcessIoCounters(hProcess, counters) Then writeBytes = counters.WriteTransferCount
                            CloseHandle(hProcess)
                        End If
                        If writeBytes = 0 Then
                            Continue For
                        End If
                        Dim speed As Double = 0
                        If PreviousWriteBytes.ContainsKey(proc.Id) Then
                            Dim lastTime As DateTime = LastSampleTimes(proc.Id)
                            Dim lastBytes As ULong = PreviousWriteBytes(proc.Id)
                            Dim elapsed As Double = (sampleTime - lastTime).TotalSeconds
                            If elapsed > 0 Then
                                ' A counter that went down yields 0 B/s, and the baseline advances
                                ' only when elapsed time is positive.
                                speed = CDbl(If(writeBytes >= lastBytes, writeBytes - lastBytes, 0)) / elapsed
                                LastSampleTimes(proc.Id) = sampleTime
                                PreviousWriteBytes(proc.Id) = writeBytes
                            End If
                        Else
                            LastSampleTimes.Add(proc.Id, sampleTime)
                            PreviousWriteBytes.Add(proc.Id, writeBytes)
                        End If
                        If speed > 0 Then
                            totalSpeed += speed
                            Dim filePath As String = ""
                            Try
                                If proc.MainModule IsNot Nothing Then filePath = proc.MainModule.FileName
                            Catch moduleEx As Exception
                            End Try
                            ' Only processes with a positive write rate since their previous
                            ' sample become candidates for the top ten.
                            samples.Add(New With {.Name = proc.ProcessName, .Sp = speed, .Path = filePath})
                        End If
                    Catch procEx As Exception
                    Finally
                        proc.Dispose()
                    End Try
                Next
                For Each item As Object In samples.OrderByDescending(Function(x) x.Sp).Take(10)
                    Dim kb As Object = item.Sp / 1024.0
                    Dim mb As Object = kb / 1024.0
                    Dim gb As Object = mb / 1024.0
                    Dim speedText As Object
                    If gb >= 1.0 Then
                        speedText = Math.Round(gb, 2) & " GB/s"
                    ElseIf mb >= 1.0 Then
                        speedText = Math.Round(mb, 2) & " MB/s"
                    Else
                        speedText = Math.Round(kb, 2) & " KB/s"
                    End If
                    ' Percentages are shares of the summed write rates plus the initial 1, so they
                    ' total slightly under 100.
                    ProcessGrid.Rows.Add(item.Name, Math.Round(item.Sp / totalSpeed * 100.0, 2) & "%", speedText, item.Path)
                Next
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Delegates to OnRefresh, which is expected to call RefreshWriteRates or an equivalent.
        ''' </summary>
        Friend Sub HandleWriteRefresh(s As Object, ev As EventArgs)
            OnRefresh.Invoke()
        End Sub
    End Class

End Class
