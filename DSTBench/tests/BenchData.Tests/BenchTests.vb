Imports System.Collections.Concurrent
Imports System.Text.RegularExpressions
Imports System.Threading
Imports BenchData

' BenchData's benchmark side as the form uses it: presets for this machine's root drive, run by fio.
Public Class BenchTests

    ' The root drive and the letter Btn_DisplayInfo_Click takes from its drive combo item (the
    ' letters of the first field; "/" gives none).
    Private Shared ReadOnly Root As New DriveInfo(Path.GetPathRoot(AppDomain.CurrentDomain.BaseDirectory))
    Private Shared ReadOnly Letter As Char = Regex.Replace(String.Format(" {0} | Total: 1 GB | Free: 1 GB", Strings.Left(Root.Name, 2)).Split("|")(0).Trim.Replace(" ", "").Replace(":", ""), "[^A-Za-z]", "")

    <Fact>
    Public Sub Run_GeneralFirstPreset_HandsOnTheLinesTheFormParses()
        Dim Preset As New BenchPreset
        Preset.GetSetCommands(0, 0, 2, Letter, True, 0, 0, 0, "")
        ' The test files go to a folder on that drive (DSTBench at its root when it can be written).
        Dim Folder As String = Regex.Match(Preset.CommandAllJobs, "--directory=(\S+)").Groups(1).Value.Replace("\:", ":")
        Assert.StartsWith(Root.RootDirectory.FullName, Folder)
        Assert.True(Directory.Exists(Folder))
        ' A small size; the first job is slowed to 1 MiB/s so that fio prints its ETA for a while.
        For Each Job As BenchCommand2 In Preset.CommandsFia
            Job.IOSize.size.valueInt = 2097152
        Next
        Preset.CommandsFia(0).IOSize.size.valueInt = 4194304
        Preset.CommandsFia(0).IORate.rate = New BenchCommand2.IntegerLimitedArray({1048576, 1048576}, 16)

        Dim Lines As New ConcurrentQueue(Of String)
        Dim Ended As New ManualResetEventSlim
        Dim OnLine As eng.FIFA_LineEventHandler = Sub(texto, sender) Lines.Enqueue(texto)
        Dim OnExited As eng.FIFA_ExitedEventHandler = Sub(e, proc) Ended.Set()
        AddHandler eng.FIFA_Line, OnLine
        AddHandler eng.FIFA_Exited, OnExited
        Try
            Dim Proc As Process = BenchCommand2.Run(Preset.CommandAllJobs)
            Assert.True(Ended.Wait(TimeSpan.FromMinutes(2)))
            Assert.Equal(Preset.CommandAllJobs, Proc.StartInfo.Arguments)
            Assert.Equal(0, Proc.ExitCode)
        Finally
            RemoveHandler eng.FIFA_Line, OnLine
            RemoveHandler eng.FIFA_Exited, OnExited
        End Try

        ' UpdateBenchUI: a job's rows start with "name: (", the ETA is the 13 characters from "[eta".
        For Each Job As BenchCommand2 In Preset.CommandsFia
            Assert.Contains(Lines, Function(l) l.StartsWith(Job.Main.name & ": (groupid="))
        Next
        Assert.Contains(Lines, Function(l) l.Contains("[eta") AndAlso l.Length >= l.IndexOf("[eta") + 13 AndAlso Regex.IsMatch(l.Substring(l.IndexOf("[eta"), 13), "^\[eta (\d+)m:(\d+)s\]$"))
        ' ParseAndRefreshAllJobsAtOnceChart and UP_TrackLine read the trimmed "read:"/"write:" lines.
        Dim Stats As String = "IOPS=([\d.]+)(k?),\s*BW=([\d.]+)(GiB|MiB|KiB)/s\s*\([^)]*\)\(([\d.]+)\w+/(\d+)msec\)"
        Assert.Contains(Lines, Function(l) l.Trim.StartsWith("read: IOPS=") AndAlso Regex.IsMatch(l, Stats))
        Assert.Contains(Lines, Function(l) l.Trim.StartsWith("write: IOPS=") AndAlso Regex.IsMatch(l, Stats))
        ' Realtime: periodic stats give the first job more than one block.
        Assert.True(Lines.Where(Function(l) l.StartsWith(Preset.CommandsFia(0).Main.name & ": (groupid=")).Count > 1)
    End Sub

    <Fact>
    Public Sub GetSetCommands_ModeFiltersAndOverridesReplaceThePresetsValues()
        Dim Preset As New BenchPreset
        Dim Reads As Integer = Preset.GetSetCommands(0, 0, 0, Letter, False, 0, 0, 0, "").Count
        Assert.All(Preset.CommandsFia, Sub(j) Assert.Contains(j.IOType.readwrite, {BenchCommand2.fia_e_IOType_readwrite.readg, BenchCommand2.fia_e_IOType_readwrite.randread}))
        Dim Writes As Integer = Preset.GetSetCommands(0, 0, 1, Letter, False, 0, 0, 0, "").Count
        Assert.All(Preset.CommandsFia, Sub(j) Assert.Contains(j.IOType.readwrite, {BenchCommand2.fia_e_IOType_readwrite.write, BenchCommand2.fia_e_IOType_readwrite.randwrite}))
        Assert.Equal(Reads + Writes, Preset.GetSetCommands(0, 0, 2, Letter, False, 0, 0, 0, "").Count)
        Assert.True(Reads > 0 AndAlso Writes > 0)

        ' 0 and "" keep the preset's own values; the "0" the form's cores combo gives also.
        Assert.Equal(8, Preset.CommandsFia(0).IODepth.iodepth)
        Assert.Equal(1000000000L, Preset.CommandsFia(0).IOSize.size.valueInt)
        Assert.DoesNotContain("--status-interval", Preset.CommandAllJobs)
        Assert.DoesNotContain("windowsaio", Preset.CommandAllJobs)
        Dim Jobs As List(Of BenchCommand2) = Preset.GetSetCommands(0, 0, 2, Letter, True, 2, 4, 3, "0-1")
        Assert.Same(Preset.CommandsFia, Jobs)
        Assert.Equal(Jobs.Count, Preset.Commands.Count)
        Assert.Equal(Jobs.Count, BenchPreset.CommandDescriptions.Split(";").Length)
        For i As Integer = 0 To Jobs.Count - 1
            Assert.Equal(2000000000L, Jobs(i).IOSize.size.valueInt)
            For Each Arg As String In {"--name=" & Jobs(i).Main.name & " ", "--size=2000000000 ", "--iodepth=4 ", "--numjobs=3 ", "--cpus_allowed=0-1", "--status-interval=1 "}
                Assert.Contains(Arg, Preset.Commands(i))
            Next
        Next
    End Sub

    <Fact>
    Public Sub PresetsToCommandLine_GivesBackTheSameJobs_FioAcceptsEveryPreset_CustomReadsTheSavedOne()
        ' A command as the preset editor builds it, besides the General profile's first preset.
        Dim Editor As New BenchCommand2
        Editor.Main.name = "edited"
        Editor.IOType.readwrite = BenchCommand2.fia_e_IOType_readwrite.randrw
        Editor.IOType.rwmixread = 70
        Editor.IOType.random_distribution.value = BenchCommand2.fia_e_IOType_random_distribution.zipf
        Editor.IOType.random_distribution.zipf_Input = {1.2D, 0, 0}
        Editor.BlockSize.bssplit = New BenchCommand2.BlockSizeSplitGroup({New BenchCommand2.BlockSizeSplitGroup.BsSplitEntry(4096, 60), New BenchCommand2.BlockSizeSplitGroup.BsSplitEntry(65536, 40)})
        Editor.BlockSize.blockalign = New BenchCommand2.IntegerLimitedArray({4096, 4096, 4096, 4096}, 16)
        Editor.IOSize.size.valueInt = 1000000000L
        Editor.IORate.rate_iops = New BenchCommand2.Integer32LimitedArray({500, 0, 0}, 3)
        Editor.Threads.cpus_allowed = "0"
        Dim Jobs As List(Of BenchCommand2) = New BenchPreset().GetSetCommands(0, 0, 2, Letter, False, 0, 0, 0, "")
        Jobs.Add(Editor)
        Dim Text As String = BenchPreset.PresetsToCommandLine(Jobs, Nothing, "secret")
        Assert.DoesNotContain("secret", Text)
        Dim Back As List(Of BenchCommand2) = BenchPreset.CommandLineToPresets(Text)
        Assert.Equal(Jobs.Select(Function(j) j.Main.name), Back.Select(Function(j) j.Main.name))
        Assert.Equal(Text, BenchPreset.PresetsToCommandLine(Back, Nothing, "secret"))
        ' A saved copy shares nothing with the command the editor goes on changing.
        Dim Copy As BenchCommand2 = CType(Editor.Clone(), BenchCommand2)
        Editor.Main.name = "changed"
        Editor.IOType.random_distribution.zipf_Input(0) = 2D
        Assert.Equal("edited", Copy.Main.name)
        Assert.Equal(1.2D, Copy.IOType.random_distribution.zipf_Input(0))

        ' Every preset of every profile is a command line fio accepts.
        Dim Profiles As Type() = {GetType(BenchPreset.ben_e_profile_General), GetType(BenchPreset.ben_e_profile_Pure), GetType(BenchPreset.ben_e_profile_Video), GetType(BenchPreset.ben_e_profile_Files),
            GetType(BenchPreset.ben_e_profile_Gaming), GetType(BenchPreset.ben_e_profile_Developer), GetType(BenchPreset.ben_e_profile_Database), GetType(BenchPreset.ben_e_profile_Server),
            GetType(BenchPreset.ben_e_profile_RAID), GetType(BenchPreset.ben_e_profile_Maximum_Theoretical_Speed)}
        For p As Integer = 0 To Profiles.Length - 1
            For k As Integer = 0 To [Enum].GetValues(Profiles(p)).Length - 1
                Dim Preset As New BenchPreset
                Preset.GetSetCommands(p, k, 2, Letter, True, 0, 0, 0, "")
                Using Fio As Process = Process.Start(New ProcessStartInfo("fio", "--parse-only " & Preset.CommandAllJobs) With {.UseShellExecute = False, .RedirectStandardError = True})
                    Dim Errors As String = Fio.StandardError.ReadToEnd()
                    Fio.WaitForExit()
                    Assert.True(Fio.ExitCode = 0, Profiles(p).Name & " " & k & ": " & Errors)
                End Using
            Next
        Next

        ' The Custom profile's second preset is the one the editor saved as custom_preset_2.dstcp.
        Dim Saved As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "presets", "custom", "custom_preset_2.dstcp")
        Directory.CreateDirectory(Path.GetDirectoryName(Saved))
        File.WriteAllText(Saved, Text)
        Try
            Dim Custom As New BenchPreset
            Custom.GetSetCommands(Profile.pro_e_Profiles.Custom, 1, 2, Letter, False, 0, 0, 0, "")
            Assert.Equal(Back.Select(Function(j) j.Main.name), Custom.CommandsFia.Select(Function(j) j.Main.name))
        Finally
            File.Delete(Saved)
        End Try
    End Sub
End Class
