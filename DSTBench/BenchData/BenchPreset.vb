Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' The benchmark presets of each profile, as fio jobs. GetSetCommands picks one for a drive and
''' mode; Commands and CommandAllJobs give the fio arguments that run it. The enums' member names
''' are the captions of the preset combo ("_" shown as a space), their values its positions.
''' </summary>
Public Class BenchPreset

    Public Enum ben_e_profile_General
        Standard
        Sequential
        Random
        Mixed_70_30
    End Enum

    Public Enum ben_e_profile_Pure
        Sequential_1M
        Random_4K
    End Enum

    Public Enum ben_e_profile_Video
        Editing
        Playback
        Recording
    End Enum

    Public Enum ben_e_profile_Files
        Small_Files
        Large_Files
    End Enum

    Public Enum ben_e_profile_Gaming
        Level_Loading
        Game_Install
    End Enum

    Public Enum ben_e_profile_Developer
        Compile
        Source_Checkout
    End Enum

    Public Enum ben_e_profile_Database
        OLTP
        Transaction_Log
    End Enum

    Public Enum ben_e_profile_Server
        File_Server
        Web_Server
    End Enum

    Public Enum ben_e_profile_RAID
        Stripe_Sequential
        Stripe_Random
    End Enum

    Public Enum ben_e_profile_Maximum_Theoretical_Speed
        Sequential
        Random
    End Enum

    Public Enum ben_e_profile_Custom_presets
        Custom_Preset_1
        Custom_Preset_2
        Custom_Preset_3
    End Enum

    ''' <summary>
    ''' A write job and a read job on the same pattern, named name_Write and name_Read; sizes in MB.
    ''' </summary>
    Private Shared Function WR(name As String, random As Boolean, bs As Integer, qd As Integer, threads As Integer, mb As Integer, Optional extra As String = "") As String
        Return Job(name & "_Write", If(random, "randwrite", "write"), bs, qd, threads, mb, extra) & " " & Job(name & "_Read", If(random, "randread", "read"), bs, qd, threads, mb, extra)
    End Function

    Private Shared Function Job(name As String, rw As String, bs As Integer, qd As Integer, threads As Integer, mb As Integer, Optional extra As String = "") As String
        Return String.Format("--name={0} --rw={1} --bs={2} --size={3} --ioengine=windowsaio --iodepth={4} --numjobs={5} --direct=1 {6}", name, rw, bs, mb * 1000000L, qd, threads, extra).Trim
    End Function

    ''' <summary>
    ''' The presets of each profile, in the order of the enums above, as fio job options.
    ''' </summary>
    Private Shared ReadOnly PresetTexts As String()() = {
        New String() {WR("SEQ1M_Q8T1", False, 1048576, 8, 1, 1000) & " " & WR("RND4K_Q32T1", True, 4096, 32, 1, 256) & " " & WR("RND4K_Q1T1", True, 4096, 1, 1, 256),
                      WR("SEQ1M_Q8T1", False, 1048576, 8, 1, 1000) & " " & WR("SEQ128K_Q32T1", False, 131072, 32, 1, 1000),
                      WR("RND4K_Q32T4", True, 4096, 32, 4, 256) & " " & WR("RND4K_Q1T1", True, 4096, 1, 1, 256),
                      Job("RND4K_Q8T1_Mix", "randrw", 4096, 8, 1, 256, "--rwmixread=70") & " " & Job("SEQ1M_Q8T1_Mix", "rw", 1048576, 8, 1, 1000, "--rwmixread=70")},
        New String() {WR("SEQ1M_Q1T1", False, 1048576, 1, 1, 1000), WR("RND4K_Q1T1", True, 4096, 1, 1, 256)},
        New String() {WR("SEQ1M_Q4T2", False, 1048576, 4, 2, 1000), WR("SEQ512K_Q2T1", False, 524288, 2, 1, 1000), WR("SEQ2M_Q1T1", False, 2097152, 1, 1, 1000)},
        New String() {WR("RND4-64K_Q4T1", True, 4096, 4, 1, 256, "--bssplit=4096/50:16384/30:65536/20"), WR("SEQ1M_Q1T1", False, 1048576, 1, 1, 1000)},
        New String() {WR("RND64K_Q4T1", True, 65536, 4, 1, 512), WR("SEQ1M_Q2T1", False, 1048576, 2, 1, 1000)},
        New String() {Job("RND4K_Q1T4_Mix", "randrw", 4096, 1, 4, 128, "--rwmixread=70"), WR("RND16K_Q4T1", True, 16384, 4, 1, 256)},
        New String() {Job("RND8K_Q16T4_Mix", "randrw", 8192, 16, 4, 256, "--rwmixread=70"), WR("SEQ4K_Q1T1", False, 4096, 1, 1, 256)},
        New String() {Job("RND64K_Q16T4_Mix", "randrw", 65536, 16, 4, 256, "--rwmixread=60"), Job("RND4K_Q32T4_Mix", "randrw", 4096, 32, 4, 256, "--rwmixread=90")},
        New String() {WR("SEQ1M_Q32T4", False, 1048576, 32, 4, 500), WR("RND4K_Q64T4", True, 4096, 64, 4, 256)},
        New String() {WR("SEQ1M_Q32T1", False, 1048576, 32, 1, 1000), WR("RND4K_Q64T4", True, 4096, 64, 4, 256)}}

    Private Const CustomProfile As Integer = Profile.pro_e_Profiles.Custom

    Private TargetDirectory As String
    Private Realtime As Boolean

    ''' <summary>
    ''' The jobs of the preset set by GetSetCommands, in run order.
    ''' </summary>
    Public Property CommandsFia As New List(Of BenchCommand2)

    ''' <summary>
    ''' The tooltip of each job of the last preset set, separated by ";".
    ''' </summary>
    Public Shared Property CommandDescriptions As String

    ''' <summary>
    ''' Options for every run: the ETA every second even through a pipe, one stats block per job,
    ''' test files deleted afterwards, and stats every second when the chart is realtime.
    ''' </summary>
    Private Function GlobalArgs() As String
        Return "--eta=always --eta-newline=1 --group_reporting --unlink=1" & If(Realtime, " --status-interval=1", "")
    End Function

    ''' <summary>
    ''' One fio argument string for each job, in the order of CommandsFia.
    ''' </summary>
    Public ReadOnly Property Commands As List(Of String)
        Get
            Return CommandsFia.Select(Function(c) GlobalArgs() & " " & PresetsToCommandLine(New List(Of BenchCommand2) From {c}, TargetDirectory)).ToList
        End Get
    End Property

    ''' <summary>
    ''' The fio arguments that run all jobs in one process, one after another.
    ''' </summary>
    Public ReadOnly Property CommandAllJobs As String
        Get
            Return GlobalArgs() & " " & PresetsToCommandLine(CommandsFia, TargetDirectory)
        End Get
    End Property

    ''' <summary>
    ''' Sets the preset (profile, preset) for the drive with the given letter and returns its jobs
    ''' (the CommandsFia list). Mode 0 keeps the read jobs, 1 the write jobs, 2 all (mixed jobs stay
    ''' in every mode). Size (GB), queue depth, threads and cpus replace the preset's values when not
    ''' 0 or empty. The Custom profile reads the saved presets/custom/custom_preset_N.dstcp.
    ''' </summary>
    Public Function GetSetCommands(profile As Integer, preset As Integer, mode As Integer, driveLetter As Char, realtime As Boolean, sizeGB As Byte, queue As Byte, threads As Byte, cpus As String) As List(Of BenchCommand2)
        Dim Jobs As List(Of BenchCommand2)
        If profile = CustomProfile Then
            Dim Saved As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "presets", "custom", "custom_preset_" & (preset + 1) & ".dstcp")
            Jobs = CommandLineToPresets(If(File.Exists(Saved), File.ReadAllText(Saved), ""))
        Else
            Jobs = CommandLineToPresets(PresetTexts(profile)(preset))
        End If
        Dim Reads As BenchCommand2.fia_e_IOType_readwrite() = {BenchCommand2.fia_e_IOType_readwrite.readg, BenchCommand2.fia_e_IOType_readwrite.randread}
        Dim Writes As BenchCommand2.fia_e_IOType_readwrite() = {BenchCommand2.fia_e_IOType_readwrite.write, BenchCommand2.fia_e_IOType_readwrite.randwrite}
        Jobs = Jobs.Where(Function(j) Not If(mode = 0, Writes, If(mode = 1, Reads, New BenchCommand2.fia_e_IOType_readwrite() {})).Contains(j.IOType.readwrite)).ToList
        For Each J As BenchCommand2 In Jobs
            If sizeGB > 0 Then J.IOSize.size = New BenchCommand2.fia_s_IOSize_size With {.valueInt = sizeGB * 1000000000L}
            If queue > 0 Then J.IODepth.iodepth = queue
            If threads > 0 Then J.Main.numjobs = threads
            If cpus <> "" AndAlso cpus <> "0" Then J.Threads.cpus_allowed = cpus
        Next
        TargetDirectory = BenchDirectory(driveLetter)
        Me.Realtime = realtime
        CommandsFia = Jobs
        CommandDescriptions = String.Join(";", Jobs.Select(Function(j) j.Describe))
        Return Jobs
    End Function

    ''' <summary>
    ''' The letters in a drive's name, as the form takes them from the drive combo: "C:" gives
    ''' "C", "/" gives none.
    ''' </summary>
    Private Shared Function LettersOf(name As String) As String
        Return Regex.Replace(name.Replace(" ", "").Replace(":", ""), "[^A-Za-z]", "").ToUpperInvariant
    End Function

    ''' <summary>
    ''' The folder for the test files on the ready drive whose name (its first two characters, as
    ''' the drive combo shows it) gives that letter: DSTBench at its root, or in the temp folder
    ''' when the root can't be written. Nothing when no drive gives the letter.
    ''' </summary>
    Friend Shared Function BenchDirectory(driveLetter As Char) As String
        Dim Drive As DriveInfo = DriveInfo.GetDrives().FirstOrDefault(Function(d) d.IsReady AndAlso LettersOf(Strings.Left(d.Name, 2)) = LettersOf(CStr(driveLetter)))
        If Drive Is Nothing Then Return Nothing
        Dim Folder As String = Path.Combine(Drive.RootDirectory.FullName, "DSTBench")
        Try
            Directory.CreateDirectory(Folder)
        Catch ex As UnauthorizedAccessException
            Folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "DSTBench")).FullName
        End Try
        Return Folder
    End Function

    ''' <summary>
    ''' The jobs as one fio command line, each after the first waiting for the one before
    ''' (stonewall). A directory is written as fio's --directory (with ":" escaped as fio wants);
    ''' a private key is kept only as its SHA-256 ("key=..." first).
    ''' </summary>
    Public Shared Function PresetsToCommandLine(commands As List(Of BenchCommand2), Optional directory As String = Nothing, Optional privateKey As String = "") As String
        Dim Parts As New List(Of String)
        If Not String.IsNullOrEmpty(privateKey) Then
            Using Sha As SHA256 = SHA256.Create()
                Parts.Add("key=" & BitConverter.ToString(Sha.ComputeHash(Encoding.UTF8.GetBytes(privateKey))).Replace("-", ""))
            End Using
        End If
        If Not String.IsNullOrEmpty(directory) Then Parts.Add("--directory=" & directory.Replace(":", "\:"))
        For i As Integer = 0 To commands.Count - 1
            Parts.Add(commands(i).ToArgs(i > 0))
        Next
        Return String.Join(" ", Parts)
    End Function

    ''' <summary>
    ''' The jobs of a command line written by PresetsToCommandLine (or any fio command line): each
    ''' --name starts a job; what comes before the first (global options, key) is skipped.
    ''' </summary>
    Public Shared Function CommandLineToPresets(commandLine As String) As List(Of BenchCommand2)
        Dim Jobs As New List(Of BenchCommand2)
        For Each Token As String In commandLine.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            If Not Token.StartsWith("--") Then Continue For
            Dim Pair As String() = Token.Substring(2).Split({"="c}, 2)
            If Pair(0) = "name" Then Jobs.Add(New BenchCommand2)
            If Jobs.Count > 0 AndAlso Pair.Length = 2 Then Jobs.Last.SetArg(Pair(0), Pair(1))
        Next
        Return Jobs
    End Function
End Class
