Imports System.Configuration
Imports System.Net
Imports System.Reflection
Imports BenchData

''' <summary>
''' After a run: the upload of its results and the ranking page's link on the Ranking tab; the
''' preset editor, opened from a result row and from its link, saving a custom preset that the
''' Custom profile reads back.
''' </summary>
Public Class UploadAndPresetTests

    ''' <summary>
    ''' Answers every modal box (message, key prompt) the code under test opens: types Answer into
    ''' its text box, if any, and presses its default button (or closes it); keeps their titles.
    ''' </summary>
    Private Class Dialogs
        Implements IDisposable
        Public ReadOnly Titles As New List(Of String)
        Private ReadOnly Answer As String
        Private WithEvents Tick As New Timer With {.Interval = 100}
        Public Sub New(Optional answer As String = "")
            Me.Answer = answer
            Tick.Start()
        End Sub
        Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles Tick.Tick
            For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                Titles.Add(box.Text)
                For Each field In box.Controls.OfType(Of TextBox)
                    field.Text = Answer
                Next
                If box.AcceptButton IsNot Nothing Then box.AcceptButton.PerformClick() Else box.Close()
            Next
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Tick.Dispose()
        End Sub
    End Class

    Private Shared ReadOnly RootLetter As Char = Path.GetPathRoot(AppDomain.CurrentDomain.BaseDirectory)(0)

    Private Shared Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    ''' <summary>Calls a non-public method: a form's handler, or a control's On... that raises its event.</summary>
    Private Shared Sub Raise(target As Object, method As String, ParamArray args As Object())
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>
    ''' The form as a one-command run of the General profile's first preset on the root drive
    ''' leaves it (two samples), then fio's exit handled. (Handled here on the UI thread, where a
    ''' throw in the upload or the ranking tab reaches the test instead of dying in BeginInvoke.)
    ''' </summary>
    Private Shared Sub FinishRun(form As Global.DSTBench.DSTBench)
        Dim drives = Find(Of ComboBoxInet.ComboBoxInet)(form, "CMB_Drives")
        drives.SelectedItem = drives.Items.Cast(Of String).First(Function(d) d.StartsWith(" " & Strings.Left(Path.GetPathRoot(AppDomain.CurrentDomain.BaseDirectory), 2) & " "))
        SetField(form, "proID", "0")
        SetField(form, "prsID", "0")
        For Each list In {"MY_CmdBW 100 200", "MY_CmdIOPS 25600 51200", "MY_CmdLat 40 20", "MY_CmdBW_ms 1000 2000", "MY_CmdIOPS_ms 1000 2000", "MY_CmdLat_ms 1000 2000"}
            Dim v = list.Split(" "c)
            SetField(form, v(0), New List(Of List(Of Double)) From {New List(Of Double) From {CDbl(v(1)), CDbl(v(2))}})
        Next
        SetField(form, "BenchQueue", New Concurrent.ConcurrentQueue(Of String))
        Dim out = Console.Out
        Dim fio = Process.Start(New ProcessStartInfo("true") With {.UseShellExecute = False})
        fio.WaitForExit()
        ' The run's one command, its process and what it ran, as the start of a run records them.
        Dim preset As New BenchPreset()
        preset.GetSetCommands(0, 0, 2, RootLetter, False, 0, 0, 0, "")
        preset.CommandsFia.RemoveRange(1, preset.CommandsFia.Count - 1)
        form.GetType().GetField("Preset", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, preset)
        SetField(form, "CurrentProcessList", New List(Of Process) From {fio})
        SetField(form, "CommandsExecutedList", New List(Of String) From {preset.Commands(0)})
        Try
            Raise(form, "OnBenchExitedReceived", EventArgs.Empty, fio)
        Finally
            Console.SetOut(out)
        End Try
    End Sub

    <Fact>
    Public Sub FinishedRunUploadsItsResults_TheRankingTabLinksThePageThatListsThem()
        Dim service As Process = StartService()
        Try
            Using dialogs As New Dialogs, form = OpenInitialized()
                FinishRun(form)
                Assert.Equal("TPRanking", Find(Of TabControl)(form, "MTC").SelectedTab.Name)
                ' The link takes the place of the designer's link, which it hides.
                Dim link = Find(Of TabPage)(form, "TPRanking").Controls.OfType(Of LinkLabel).Single(Function(l) l.Visible)
                ' The service's first upload: the run's results go up once.
                Assert.Matches("^https://localhost:\d+/ranking/1/$", link.Text)
                ' Aligned where Mono draws a link label's text.
                Assert.Equal(ContentAlignment.TopLeft, link.TextAlign)
                ' The stand-in serves the page over plain http at the link's address.
                Dim page = New WebClient().DownloadString("http" & link.Text.Substring(5))
                ' Command 0 of preset 0 on the root drive: 2 samples, 150 MiB/s, 38400 IOPS, 30 usec.
                Assert.Contains("<td>" & RootLetter & "</td><td>0</td><td>00</td><td>2</td><td>150.00</td><td>38400</td><td>30.00</td>", page)
            End Using
        Finally
            StopService(service)
        End Try
    End Sub

    <Fact>
    Public Sub WithTheServiceDown_AFinishedRunUploadsNothing()
        ' The stand-in's address, with nothing answering there.
        StopService(StartService())
        Using dialogs As New Dialogs, form = OpenInitialized()
            Dim shown = dialogs.Titles.Count
            FinishRun(form)
            Assert.Equal({"LinkLabel2"}, Find(Of TabPage)(form, "TPRanking").Controls.OfType(Of LinkLabel).Select(Function(l) l.Name))
            Assert.NotEqual("TPRanking", Find(Of TabControl)(form, "MTC").SelectedTab.Name)
            Assert.Equal(shown, dialogs.Titles.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UploadSamplesTakeTheLatencyInTheUnitFioNames()
        Using form = OpenInitialized()
            For Each list In {"MY_CmdBW", "MY_CmdIOPS", "MY_CmdLat", "MY_CmdBW_ms", "MY_CmdIOPS_ms", "MY_CmdLat_ms"}
                SetField(form, list, New List(Of List(Of Double)) From {New List(Of Double)})
            Next
            Raise(form, "UP_Reset", 1)
            For Each line In {"seq_read: (groupid=0, jobs=1): err= 0: pid=1",
                              "read: IOPS=1000, BW=4000KiB/s (4096kB/s)(4000KiB/1000msec)", "lat (nsec): min=100, max=900, avg=500.00, stdev=10.00",
                              "read: IOPS=1000, BW=4000KiB/s (4096kB/s)(8000KiB/2000msec)", "lat (msec): min=1, max=2, avg=1.50, stdev=0.10",
                              "Run status group 0 (all jobs):"}
                Raise(form, "UP_TrackLine", line, 0)
            Next
            ' In usec, one sample per stats line.
            Assert.Equal({0.5, 1500.0}, CType(form.GetType().GetField("MY_CmdLat", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), List(Of List(Of Double)))(0))
        End Using
    End Sub

    <Fact>
    Public Sub EditCommandOfAResultRowOpensTheEditorOnThatCommand()
        Using dialogs As New Dialogs, form = OpenInitialized()
            Dim presets = New BenchPreset().GetSetCommands(0, 0, 2, RootLetter, False, 0, 0, 0, "")
            SetField(form, "Presets", presets)
            Dim grid = Find(Of DataGridView)(form, "DGV_L")
            grid.Rows.Add(presets.Count)
            Raise(grid, "OnCellContentClick", New DataGridViewCellEventArgs(10, 1))
            Using editor = Application.OpenForms.OfType(Of Global.DSTBench.PresetEditor).Single
                Assert.Same(presets(1), Find(Of PropertyGrid)(editor, "PropertyGrid1").SelectedObject)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Save adds the command to the chosen custom preset, New / Delete all empties it, Save and Exit
    ''' asks for the key (its spaces dropped) and writes the preset to the settings and to
    ''' presets/custom beside the program, which the Custom profile reads.
    ''' </summary>
    <Fact>
    Public Sub PresetEditorSavesTheChosenCustomPreset_TheCustomProfileReadsItBack()
        ' The program ships the folder beside itself (test.sh runs the runner from the tests' folder).
        Dim saved = Path.Combine(Application.StartupPath, "presets", "custom", "custom_preset_2.dstcp")
        Try
            Using dialogs As New Dialogs("my key"), form = OpenInitialized()
                Dim lnk = Find(Of LinkLabel)(form, "LnkLbl_PresetEditor")
                Raise(lnk, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(lnk.Links(0)))
                Dim editor = Application.OpenForms.OfType(Of Global.DSTBench.PresetEditor).Single
                Dim grid = Find(Of PropertyGrid)(editor, "PropertyGrid1")
                Find(Of ComboBoxInet.ComboBoxInet)(editor, "CBI_Bench_Preset").SelectedIndex = 1
                For Each name In {"dropped", "kept"}
                    CType(grid.SelectedObject, BenchCommand2).Main.name = name
                    CType(grid.SelectedObject, BenchCommand2).IODepth.iodepth = 4
                    Find(Of Button)(editor, "BtnSave").PerformClick()
                    If name = "dropped" Then Find(Of Button)(editor, "BtnDelete").PerformClick()
                Next
                Find(Of Button)(editor, "BtnSaveAndExit").PerformClick()
                Assert.True(editor.IsDisposed)
                Dim settings = CType(GetType(Global.DSTBench.DSTBench).Assembly.GetType("DSTBench.My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
                Assert.Equal(File.ReadAllText(saved), settings("Custom_Preset_2"))
                Assert.StartsWith(BenchPreset.PresetsToCommandLine(New List(Of BenchCommand2), Nothing, "mykey") & " --name=kept ", File.ReadAllText(saved))
                Dim custom = New BenchPreset().GetSetCommands(10, 1, 2, RootLetter, False, 0, 0, 0, "")
                Assert.Equal({"kept"}, custom.Select(Function(j) j.Main.name))
                Assert.Equal(4, custom(0).IODepth.iodepth)
            End Using
        Finally
            File.Delete(saved)
        End Try
    End Sub

    ''' <summary>The Custom profile's jobs read back from the saved custom preset of that slot.</summary>
    Private Shared Function SavedNames(slot As Integer) As String()
        Return New BenchPreset().GetSetCommands(10, slot, 2, RootLetter, False, 0, 0, 0, "").Select(Function(j) j.Main.name).ToArray
    End Function

    Private Shared Function OpenEditor(form As Global.DSTBench.DSTBench, slot As Integer) As Global.DSTBench.PresetEditor
        Dim lnk = Find(Of LinkLabel)(form, "LnkLbl_PresetEditor")
        Raise(lnk, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(lnk.Links(0)))
        Dim editor = Application.OpenForms.OfType(Of Global.DSTBench.PresetEditor).Single
        Find(Of ComboBoxInet.ComboBoxInet)(editor, "CBI_Bench_Preset").SelectedIndex = slot
        Return editor
    End Function

    ''' <summary>
    ''' The editor starts from the chosen preset's saved commands: closed untouched it keeps them,
    ''' and a command saved to it is added after them.
    ''' </summary>
    <Fact>
    Public Sub PresetEditorAddsToTheChosenPresetsSavedCommands()
        Dim saved = Path.Combine(Application.StartupPath, "presets", "custom", "custom_preset_3.dstcp")
        Try
            File.WriteAllText(saved, BenchPreset.PresetsToCommandLine(New BenchPreset().GetSetCommands(0, 0, 2, RootLetter, False, 0, 0, 0, "").Take(1).ToList))
            Dim first = SavedNames(2)
            Using dialogs As New Dialogs, form = OpenInitialized()
                OpenEditor(form, 2).Close()
                Assert.Equal(first, SavedNames(2))
                Dim editor = OpenEditor(form, 2)
                CType(Find(Of PropertyGrid)(editor, "PropertyGrid1").SelectedObject, BenchCommand2).Main.name = "second"
                Find(Of Button)(editor, "BtnSave").PerformClick()
                editor.Close()
                Assert.Equal(first.Concat({"second"}), SavedNames(2))
            End Using
        Finally
            File.Delete(saved)
        End Try
    End Sub

    <Fact>
    Public Sub SaveAndExitAddsTheCommandEditedInTheGrid()
        Dim saved = Path.Combine(Application.StartupPath, "presets", "custom", "custom_preset_3.dstcp")
        Try
            Using dialogs As New Dialogs, form = OpenInitialized()
                Dim editor = OpenEditor(form, 2)
                Find(Of Button)(editor, "BtnDelete").PerformClick()
                Dim grid = Find(Of PropertyGrid)(editor, "PropertyGrid1")
                CType(grid.SelectedObject, BenchCommand2).Main.name = "edited"
                Raise(grid, "OnPropertyValueChanged", New PropertyValueChangedEventArgs(grid.SelectedGridItem, ""))
                Find(Of Button)(editor, "BtnSaveAndExit").PerformClick()
                Assert.Equal({"edited"}, SavedNames(2))
            End Using
        Finally
            File.Delete(saved)
        End Try
    End Sub

    <Fact>
    Public Sub ClickOnTheEditColumnsHeaderOpensNoEditor()
        Using dialogs As New Dialogs, form = OpenInitialized()
            SetField(form, "Presets", New BenchPreset().GetSetCommands(0, 0, 2, RootLetter, False, 0, 0, 0, ""))
            ' The form's handler, as Windows Forms calls it for the header's content (Mono's grid throws first).
            Raise(form, "DGV_L_CellContentClick", Find(Of DataGridView)(form, "DGV_L"), New DataGridViewCellEventArgs(10, -1))
            Assert.Empty(Application.OpenForms.OfType(Of Global.DSTBench.PresetEditor))
        End Using
    End Sub

End Class
