Imports System.Reflection

''' <summary>
''' The Device Bench tab behind the licence: its combos with the trial's checks, the custom size
''' dialog's rule, and a BENCH of the General profile's first preset run by fio on the root drive.
''' </summary>
Public Class BenchJobTests

    ''' <summary>
    ''' Answers the program's modal boxes while a test waits on them: an input box gets the next of
    ''' the given answers and OK, any other box is closed; every box's text is kept.
    ''' </summary>
    Private Class Dialogs
        Implements IDisposable
        Public ReadOnly Seen As New List(Of String)
        Public ReadOnly Answers As New Queue(Of String)
        Private ReadOnly Tick As New Timer With {.Interval = 50}

        Public Sub New()
            AddHandler Tick.Tick, Sub()
                                      For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                                          Dim text = box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                          Seen.Add(If(text IsNot Nothing, CStr(text.GetValue(box)), box.Text))
                                          Dim input = box.Controls.OfType(Of TextBox).FirstOrDefault
                                          If input IsNot Nothing AndAlso Answers.Count > 0 Then
                                              input.Text = Answers.Dequeue
                                              box.AcceptButton.PerformClick()
                                          Else
                                              box.Close()
                                          End If
                                      Next
                                  End Sub
            Tick.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Tick.Dispose()
        End Sub
    End Class

    Private Shared Function OpenBenchTab() As Global.DSTBench.DSTBench
        Dim form = OpenInitialized()
        Find(Of TabControl)(form, "MTC").SelectedIndex = 1
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' The bench tab: General's presets listed and the first chosen; the trial turns any other
    ''' profile back to General with its message and keeps mode 2; the drive, cores and chart model
    ''' combos filled.
    ''' </summary>
    <Fact>
    Public Sub BenchTabFillsItsCombosAndKeepsTheTrialChecks()
        Using boxes As New Dialogs, form = OpenBenchTab()
            Dim profile = Find(Of ComboBoxInet.ComboBoxInet)(form, "CBI_Bench_Profile")
            Dim preset = Find(Of ComboBoxInet.ComboBoxInet)(form, "CBI_Bench_Preset")
            Assert.Equal({"Standard", "Sequential", "Random", "Mixed 70 30"}, preset.Items.Cast(Of String).ToArray)
            Assert.Equal(0, preset.SelectedIndex)
            Assert.False(profile.Enabled)
            profile.SelectedIndex = 1
            Assert.Equal(0, profile.SelectedIndex)
            Assert.Contains(boxes.Seen, Function(s) s.StartsWith("Sorry, trial / Demo version only allows"))
            Assert.Equal(2, Find(Of ComboBoxInet.ComboBoxInet)(form, "CBI_Bench_Mode").SelectedIndex)
            Assert.Contains(Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_Drives").Items.Cast(Of String), Function(d) d.StartsWith(" / | Total: "))
            Assert.Equal({"default", "1"}, Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_Cores").Items.Cast(Of String).Take(2).ToArray)
            Dim model = Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_ChartModel")
            Assert.Equal(16, model.Items.Count)
            Assert.Equal("Spline", model.SelectedItem.ToString)
        End Using
    End Sub

    ''' <summary>
    ''' The custom size: 0, 256 or text is refused with its message and leaves "custom"; choosing
    ''' the custom entry again asks anew, and a number from 1 to 255 is kept as its caption. The
    ''' saved size is put back afterwards.
    ''' </summary>
    <Fact>
    Public Sub CustomSizeKeepsOneTo255AndRefusesTheRest()
        Dim settings = Type.GetType("DSTBench.My.MySettings, DSTBench").GetProperty("Default").GetValue(Nothing)
        Dim saved = CallByName(settings, "CustomSize", CallType.Get)
        Try
            Using boxes As New Dialogs, form = OpenBenchTab()
                Dim size = Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_Size")
                For Each wrong In {"0", "256", "abc"}
                    boxes.Answers.Enqueue(wrong)
                    form.EnterCustomSize()
                    Assert.Equal("wrong, value must be min 1 and max 255", boxes.Seen.Last)
                    Assert.Equal("custom", size.Items(size.Items.Count - 1))
                Next
                boxes.Answers.Enqueue("255")
                size.SelectedIndex = size.Items.Count - 1
                Assert.StartsWith("Ok Custom size.", boxes.Seen.Last)
                Assert.Equal("255 GB", size.Items(size.Items.Count - 1))
            End Using
            ' The save kept the settings that were only read, as the next start reads them.
            CallByName(settings, "Reload", CallType.Method)
            Assert.Equal("255", CStr(CallByName(settings, "CustomSize", CallType.Get)))
            Assert.StartsWith("http://", CStr(CallByName(settings, "BenchServiceUrl", CallType.Get)))
        Finally
            CallByName(settings, "CustomSize", CallType.Let, saved)
            CallByName(settings, "Save", CallType.Method)
        End Try
    End Sub

    ''' <summary>
    ''' BENCH with the General profile's first preset, the smallest size and the Real-Time chart on
    ''' the root drive: one grid row per job, fio's output fills every row's sizes, queue, threads,
    ''' IOPS, speed and latency, the chart, the remaining time and the progress bar; when fio exits
    ''' the timer stops and the status is cleared, with no message box on the way.
    ''' </summary>
    <Fact>
    Public Sub BenchRunsTheFirstGeneralPresetThroughFio()
        Dim exited As Boolean
        Dim onExit As BenchData.eng.FIFA_ExitedEventHandler = Sub(e, p) exited = True
        Using boxes As New Dialogs, form = OpenBenchTab()
            AddHandler BenchData.eng.FIFA_Exited, onExit
            Try
                Dim drives = Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_Drives")
                drives.SelectedIndex = drives.Items.Cast(Of String).ToList.FindIndex(Function(d) d.StartsWith(" / |"))
                Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_Size").SelectedIndex = 1
                Find(Of CheckBox)(form, "Chk_Bench_Realtime").Checked = True
                Dim status = Find(Of StatusStrip)(form, "SSLog")
                Dim progress = status.Items.OfType(Of ToolStripProgressBar).First
                Dim shown As New List(Of String), progressed As Integer
                AddHandler status.Items("TSSL").TextChanged, Sub(l, e) shown.Add(CType(l, ToolStripItem).Text)
                Dim before = boxes.Seen.Count
                Find(Of Button)(form, "Btn_DisplayInfo").PerformClick()
                Dim rows = Find(Of DataGridView)(form, "DGV_L").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList
                Assert.Equal(6, rows.Count)
                Dim watch = Stopwatch.StartNew
                While Not exited AndAlso watch.Elapsed.TotalSeconds < 300
                    Application.DoEvents()
                    progressed = Math.Max(progressed, progress.Value)
                    Threading.Thread.Sleep(20)
                End While
                Application.DoEvents()
                Assert.True(exited)
                For Each row In rows
                    ' Each value under its own header, the link in the ACP column.
                    Assert.Equal(15, row.Cells.Count)
                    Assert.Equal("Edit command", row.Cells("COL_ACP").Value)
                    Assert.Equal("1000 MB", row.Cells("COL_FileSize").Value)
                    Assert.EndsWith(" KiB", row.Cells("COL_BlockSize").Value)
                    Assert.NotNull(row.Cells("COL_QDepth").Value)
                    Assert.NotNull(row.Cells("COL_MTExecutions").Value)
                    Assert.True(row.Cells("COL_IOPS").Value > 0)
                    Assert.EndsWith(" /sec.", row.Cells("COL_Speed").Value)
                    Assert.EndsWith(" ms.", row.Cells("COL_Latency").Value)
                Next
                Dim chart = Find(Of DataVisualization.Charting.Chart)(form, "Chart_Bench_Realtime")
                Assert.True(chart.Series("Bandwidth").Points.Count > 1)
                Assert.Contains(shown, Function(t) Text.RegularExpressions.Regex.IsMatch(t, "^(Estimated remaining time: \d+ seconds|Wait)$"))
                Assert.True(progressed > 0)
                Assert.Equal(0, progress.Value)
                Assert.Equal("", status.Items("TSSL").Text)
                Assert.Empty(boxes.Seen.Skip(before).Where(Function(s) s <> "File/s creation"))
            Finally
                RemoveHandler BenchData.eng.FIFA_Exited, onExit
            End Try
        End Using
    End Sub

End Class
