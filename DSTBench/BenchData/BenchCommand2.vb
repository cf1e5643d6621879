Imports System.ComponentModel
Imports System.Globalization
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' One fio job (fia: fio arguments), its options kept in groups as properties so a PropertyGrid
''' shows and edits them. Each property stands for the fio option of the same name (bs for
''' blocksize, ba for blockalign, rw for readwrite); ToArgs writes the job as fio command-line
''' options and SetArg reads one back.
''' </summary>
<Serializable>
Public Class BenchCommand2
    Implements ICloneable

    ''' <summary>
    ''' ToArgs writes the member names to fio as they stand through ToString, and SetArg reads them
    ''' back with Enum.Parse, which throws on a name it doesn't know. Renaming a member therefore
    ''' changes the option value written and the one accepted.
    ''' </summary>
    Public Enum fia_e_IOType_readwrite
        readg ' fio "read"
        write
        randread
        randwrite
        rw
        randrw
    End Enum

    ''' <summary>
    ''' ToArgs leaves out tausworthe, the zero value, and writes any other generator by name.
    ''' </summary>
    Public Enum fia_e_IOType_random_generator
        tausworthe
        lfsr
        tausworthe64
    End Enum

    ''' <summary>
    ''' random writes nothing; zipf and pareto are written with the first number of their own input
    ''' array.
    ''' </summary>
    Public Enum fia_e_IOType_random_distribution
        random
        zipf
        pareto
    End Enum

    ''' <summary>
    ''' The mode is written only together with a working-set percentage above 0.
    ''' </summary>
    Public Enum fia_e_BuffersAndMem_dedupe_mode
        working_set
        repeat
    End Enum

    ''' <summary>
    ''' windowsaio is the Windows build's own engine; elsewhere it runs as libaio (direct I/O) or
    ''' psync.
    ''' </summary>
    Public Enum fia_e_IOEngine_ioengine
        sync
        psync
        libaio
        io_uring
        posixaio
        windowsaio
        mmap
    End Enum

    ''' <summary>
    ''' complete, the zero value, is never written; only issue appears on the command line.
    ''' </summary>
    Public Enum fia_e_IORate_thinktime_blocks_type
        complete
        issue
    End Enum

    ''' <summary>
    ''' Both members are bracketed, as is [do] below, because Shared and Do are Visual Basic
    ''' keywords. split is written only when cpus_allowed is set.
    ''' </summary>
    Public Enum fia_e_Threads_cpus_allowed_policy
        [shared]
        split
    End Enum

    ''' <summary>
    ''' Chooses whether the profile's dir option is written; dont is the default, and SetArg
    ''' switches it to do when it reads a dir.
    ''' </summary>
    Public Enum fia_e_Include_Empty
        [do]
        dont
    End Enum

    ''' <summary>
    ''' Written as --profile only while the group's block is above 0.
    ''' </summary>
    Public Enum fia_e_ProfilesACTandTIO_profile
        tiobench
        act
    End Enum

    ''' <summary>
    ''' Up to MaxLength numbers; fio takes the first three as read,write,trim (0 leaves one out).
    ''' </summary>
    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class IntegerLimitedArray
        ''' <summary>
        ''' Fixed when the object is built; every later assignment to Values is cut down to this
        ''' length.
        ''' </summary>
        Private ReadOnly MaxLength As Integer
        Private _Values As Long()
        Public Sub New(values As Long(), maxLength As Integer)
            Me.MaxLength = maxLength
            Me.Values = values
        End Sub
        Public Property Values As Long()
            Get
                Return _Values
            End Get
            Set(value As Long())
                ' For example, 20 numbers with MaxLength 16 keep the first 16. Take needs an
                ' array, so callers pass {} for no values rather than Nothing.
                _Values = value.Take(MaxLength).ToArray
            End Set
        End Property
        ''' <summary>
        ''' This text is what the grid shows and what ToArgs writes. Only three of the up to 16
        ''' stored numbers reach it: {4096} gives "4096", {0, 8192} gives ",8192", and {} gives "",
        ''' which ToArgs drops.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return FioList(_Values)
        End Function
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class Integer32LimitedArray
        Private ReadOnly MaxLength As Integer
        Private _Values As Integer()
        Public Sub New(values As Integer(), maxLength As Integer)
            Me.MaxLength = maxLength
            Me.Values = values
        End Sub
        Public Property Values As Integer()
            Get
                Return _Values
            End Get
            Set(value As Integer())
                _Values = value.Take(MaxLength).ToArray
            End Set
        End Property
        Public Overrides Function ToString() As String
            ' Widened to Long so the same list formatting as IntegerLimitedArray applies.
            Return FioList(_Values.Select(Function(v) CLng(v)))
        End Function
    End Class

    ''' <summary>
    ''' Block size ranges {low, high} for fio bsrange; a range with a 0 is left out.
    ''' </summary>
    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class RangeLimitedArray
        Private ReadOnly MaxLength As Integer
        Private _Values As Integer()()
        Public Sub New(ranges As Integer()(), maxLength As Integer)
            Me.MaxLength = maxLength
            Me.Values = ranges
        End Sub
        Public Property Values As Integer()()
            Get
                Return _Values
            End Get
            Set(value As Integer()())
                _Values = value.Take(MaxLength).ToArray
            End Set
        End Property
        Public Overrides Function ToString() As String
            ' Each inner array must hold at least two numbers, low then high. For example, {{4096,
            ' 65536}, {0, 8192}} gives "4096-65536", and {} gives "".
            Return String.Join(",", _Values.Where(Function(r) r(0) > 0 AndAlso r(1) > 0).Select(Function(r) r(0) & "-" & r(1)))
        End Function
    End Class

    ''' <summary>
    ''' fio bssplit: block size/percent pairs; an entry with block size 0 is left out.
    ''' </summary>
    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class BlockSizeSplitGroup
        <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
        Public Class BsSplitEntry
            Public Sub New(blockSize As Integer, percent As Integer)
                Me.BlockSize = blockSize
                Me.Percent = percent
            End Sub
            Public Property BlockSize As Integer
            Public Property Percent As Integer
        End Class
        Public Sub New(entries As BsSplitEntry())
            Me.Entries = entries
        End Sub
        Public Property Entries As BsSplitEntry()
        Public Overrides Function ToString() As String
            ' Percentages aren't checked here. For example, {4096/50, 0/20, 16384/30} gives
            ' "4096/50:16384/30".
            Return String.Join(":", Entries.Where(Function(s) s.BlockSize > 0).Select(Function(s) s.BlockSize & "/" & s.Percent))
        End Function
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class Percentage
        Public Sub New(v As Integer)
            Value = v
        End Sub
        Public Property Value As Integer
        Public Overrides Function ToString() As String
            ' Written as the bare number; the callers in ToArgs write it only when Value is above
            ' 0, so 0 means off.
            Return CStr(Value)
        End Function
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_Main
        ''' <summary>
        ''' The defaults numjobs = 1 and loops = 1 are never written, since ToArgs writes each of
        ''' them only above 1.
        ''' </summary>
        Public Property name As String = "job"
        Public Property numjobs As Integer = 1
        Public Property loops As Integer = 1
    End Class

    ''' <summary>
    ''' A size in bytes, or a percentage of the file when valueInt is 0.
    ''' </summary>
    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_IOType_Offset
        Public Property valueInt As Long
        Public Property valuePercentil As Integer
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_IOType_random_distribution
        Public Property value As fia_e_IOType_random_distribution
        ''' <summary>
        ''' New Decimal(2) {} has three elements, because 2 is the upper bound. ToArgs uses only
        ''' index 0, and SetArg replaces the whole array with {parsed, 0, 0}.
        ''' </summary>
        Public Property pareto_Input As Decimal() = New Decimal(2) {}
        Public Property zipf_Input As Decimal() = New Decimal(2) {}
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_IOType
        ''' <summary>
        ''' ToArgs writes direct=1 when this is set and ignores buffered then. buffered=0 is written
        ''' only when direct is off and buffered has been cleared, so both defaults write nothing.
        ''' </summary>
        Public Property direct As Boolean
        Public Property buffered As Boolean = True
        Public Property readwrite As fia_e_IOType_readwrite
        Public Property offset As New fia_s_IOType_Offset
        Public Property random_generator As fia_e_IOType_random_generator
        Public Property random_distribution As New fia_s_IOType_random_distribution
        ''' <summary>
        ''' Nothing means unset. In ToArgs, Nothing &gt; 0 gives Nothing, which If treats as False,
        ''' so an unset value writes no option.
        ''' </summary>
        Public Property rwmixread As Integer?
        Public Property rwmixwrite As Integer?
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_BuffersAndMem
        Public Property dedupe_mode As fia_e_BuffersAndMem_dedupe_mode
        ''' <summary>
        ''' A percentage of 0 keeps both dedupe options off the command line.
        ''' </summary>
        Public Property dedupe_working_set_percentage As New Percentage(0)
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_BlockSize
        ''' <summary>
        ''' The default writes --bs=4096. Sixteen numbers can be stored, but only the first three
        ''' (read, write, trim) are ever written.
        ''' </summary>
        Public Property blocksize As New IntegerLimitedArray({4096}, 16)
        ''' <summary>
        ''' Holds up to 8 ranges, starting empty, so bsrange isn't written until ranges are set.
        ''' </summary>
        Public Property blocksize_range As New RangeLimitedArray({}, 8)
        Public Property blockalign As New IntegerLimitedArray({}, 16)
        Public Property bssplit As New BlockSizeSplitGroup({})
    End Class

    ''' <summary>
    ''' The program version the job was written for (no fio option).
    ''' </summary>
    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_c_Version
        Public Property DST_VersionBased As Integer = 1
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_ProfilesACTandTIO_dir
        ''' <summary>
        ''' Together with fia_s_ProfilesACTandTIO.block, this decides whether --dir is written.
        ''' </summary>
        Public Property IncludeThisParam As fia_e_Include_Empty = fia_e_Include_Empty.dont
        Public Property value As String = ""
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_ProfilesACTandTIO_profile
        Public Property value As fia_e_ProfilesACTandTIO_profile
    End Class

    ''' <summary>
    ''' fio's built-in profile (tiobench, act) with its block and dir options; used only when block
    ''' is above 0.
    ''' </summary>
    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_ProfilesACTandTIO
        ''' <summary>
        ''' 0 turns off the whole profile group in ToArgs: profile, block and dir.
        ''' </summary>
        Public Property block As Integer
        Public Property dir As New fia_s_ProfilesACTandTIO_dir
        Public Property profile As New fia_s_ProfilesACTandTIO_profile
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_IOSize_io_size
        ''' <summary>
        ''' Same rule as offset: bytes when valueInt is above 0, otherwise a percentage, otherwise
        ''' nothing (see SizeText).
        ''' </summary>
        Public Property valueInt As Long
        Public Property valuePercentil As Integer
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_IOSize_size
        Public Property valueInt As Long
        Public Property valuePercentil As Integer
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_IOSize
        Public Property fill_device As Boolean
        Public Property io_size As New fia_s_IOSize_io_size
        ''' <summary>
        ''' ToArgs treats two numbers with a non-zero second as a low-high range; otherwise it
        ''' writes the first numbers as a plain list.
        ''' </summary>
        Public Property filesize As New IntegerLimitedArray({}, 16)
        Public Property size As New fia_s_IOSize_size
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_IOEngine
        ''' <summary>
        ''' The default is psync, not the first member. ioengine is always written, because
        ''' EngineName never returns an empty name.
        ''' </summary>
        Public Property ioengine As fia_e_IOEngine_ioengine = fia_e_IOEngine_ioengine.psync
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_IODepth
        ''' <summary>
        ''' 1 is not written; only a depth above 1 reaches the command line.
        ''' </summary>
        Public Property iodepth As Integer = 1
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_IORate
        Public Property rate_ignore_thinktime As Boolean
        Public Property rate_cycle As Integer
        Public Property thinktime_blocks_type As fia_e_IORate_thinktime_blocks_type
        Public Property rate As New IntegerLimitedArray({}, 16)
        Public Property rate_min As New IntegerLimitedArray({}, 16)
        ''' <summary>
        ''' Limited to three numbers, which is all FioList writes.
        ''' </summary>
        Public Property rate_iops As New Integer32LimitedArray({}, 3)
        Public Property rate_iops_min As New Integer32LimitedArray({}, 3)
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_IOLatency
        Public Property latency_percentile As New Percentage(0)
        ''' <summary>
        ''' Only the first number is written, and only when it is above 0.
        ''' </summary>
        Public Property max_latency As New IntegerLimitedArray({}, 16)
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_IOReplay
        ''' <summary>
        ''' An empty path is skipped by ToArgs's Add.
        ''' </summary>
        Public Property read_iolog As String = ""
    End Class

    <Serializable, TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class fia_s_Threads
        ''' <summary>
        ''' 0 is not written.
        ''' </summary>
        Public Property nice As Integer
        ''' <summary>
        ''' While this is empty, neither cpus_allowed nor cpus_allowed_policy is written.
        ''' </summary>
        Public Property cpus_allowed As String = ""
        Public Property cpus_allowed_policy As fia_e_Threads_cpus_allowed_policy
    End Class

    ''' <summary>
    ''' Every group starts as a new object, so ToArgs and Describe can read nested members without
    ''' checking for Nothing unless a caller assigns one.
    ''' </summary>
    Public Property Main As New fia_s_Main
    Public Property IOType As New fia_s_IOType
    Public Property BuffersAndMem As New fia_s_BuffersAndMem
    Public Property BlockSize As New fia_s_BlockSize
    Public Property Version As New fia_c_Version
    Public Property ProfilesACTandTIO As New fia_s_ProfilesACTandTIO
    Public Property IOSize As New fia_s_IOSize
    Public Property IOEngine As New fia_s_IOEngine
    Public Property IODepth As New fia_s_IODepth
    Public Property IORate As New fia_s_IORate
    Public Property IOLatency As New fia_s_IOLatency
    Public Property IOReplay As New fia_s_IOReplay
    Public Property Threads As New fia_s_Threads

    ''' <summary>
    ''' An independent copy: no group or array is shared with this job.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' The serializer walks every object this job reaches. Any type without the Serializable
        ' attribute makes Serialize throw, so a new group class added here needs it as well.
        Dim Formatter As New BinaryFormatter
        Using Buffer As New MemoryStream
            Formatter.Serialize(Buffer, Me)
            ' Rewinding is needed because Serialize leaves the stream at its end, and Deserialize
            ' reads from the current position.
            Buffer.Position = 0
            Return Formatter.Deserialize(Buffer)
        End Using
    End Function

    ''' <summary>
    ''' Starts fio with these arguments exactly as given. Every line it writes (stdout and stderr)
    ''' is raised as eng.FIFA_Line; once both streams have ended and fio has exited, eng.FIFA_Exited
    ''' is raised on a background thread; disposing the Process raises eng.FIFA_Disposed.
    ''' </summary>
    Public Shared Function Run(arguments As String) As Process
        ' UseShellExecute must be False for stdout and stderr to be redirected; CreateNoWindow
        ' keeps a console from opening.
        Dim Proc As New Process
        Proc.StartInfo = New ProcessStartInfo("fio", arguments) With {.UseShellExecute = False, .CreateNoWindow = True,
            .RedirectStandardOutput = True, .RedirectStandardError = True}
        ' Attached before Start, so disposal is reported however early the caller disposes the
        ' Process.
        AddHandler Proc.Disposed, Sub(sender, e) eng.OnDisposed(e)
        Proc.Start()
        Dim Readers As New List(Of Threading.Thread)
        ' Each stream gets its own thread. If one pipe were left unread while fio fills it, fio
        ' would block on its writes and the other stream would stall too.
        For Each Reader As StreamReader In {Proc.StandardOutput, Proc.StandardError}
            ' The For Each variable is fresh on each pass, so each thread keeps its own Reader.
            ' ReadLine returns Nothing only at the end of its stream.
            Readers.Add(New Threading.Thread(Sub()
                                                 Dim Line As String = Reader.ReadLine()
                                                 While Line IsNot Nothing
                                                     eng.OnLine(Line, Proc)
                                                     Line = Reader.ReadLine()
                                                 End While
                                             End Sub) With {.IsBackground = True})
        Next
        ' Joining both readers first makes FIFA_Exited follow the last FIFA_Line; WaitForExit then
        ' makes sure the process itself has ended.
        Dim Waiter As New Threading.Thread(Sub()
                                               Readers.ForEach(Sub(t) t.Join())
                                               Proc.WaitForExit()
                                               eng.OnExited(EventArgs.Empty, Proc)
                                           End Sub) With {.IsBackground = True}
        ' The readers must be started before the Waiter, since Join on a thread that was never
        ' started throws ThreadStateException.
        Readers.ForEach(Sub(t) t.Start())
        Waiter.Start()
        ' Returns at once; lines and the exit arrive later on background threads, not on the
        ' caller's thread.
        Return Proc
    End Function

    ''' <summary>
    ''' Numbers as a fio list: 0 leaves a place empty, trailing empties and places past the third
    ''' (read,write,trim) are dropped; "" when none is set.
    ''' </summary>
    Private Shared Function FioList(values As IEnumerable(Of Long)) As String
        ' For example, {0, 8192, 0, 5} keeps {0, 8192, 0}, joins to ",8192," and trims to ",8192";
        ' {} gives "".
        Return String.Join(",", values.Take(3).Select(Function(v) If(v = 0, "", CStr(v)))).TrimEnd(","c)
    End Function

    Private Shared Function ParseList(text As String) As Long()
        ' The inverse of FioList: ",8192" gives {0, 8192}, and "" gives {0}. A piece that isn't a
        ' number makes CLng throw InvalidCastException.
        Return text.Split(","c).Select(Function(v) If(v = "", 0L, CLng(v))).ToArray
    End Function

    Private Shared Function SizeText(valueInt As Long, valuePercentil As Integer) As String
        ' Bytes win over a percentage: (0, 50) gives "50%", (1000, 50) gives "1000", and (0, 0)
        ' gives "", which Add leaves out.
        Return If(valueInt > 0, CStr(valueInt), If(valuePercentil > 0, valuePercentil & "%", ""))
    End Function

    ''' <summary>
    ''' The engine fio loads on this system: windowsaio only exists in the Windows build.
    ''' </summary>
    Private Function EngineName() As String
        ' On Windows, windowsaio is returned as it is; elsewhere direct picks libaio, otherwise
        ' psync.
        If IOEngine.ioengine = fia_e_IOEngine_ioengine.windowsaio AndAlso Environment.OSVersion.Platform <> PlatformID.Win32NT Then
            Return If(IOType.direct, "libaio", "psync")
        End If
        Return IOEngine.ioengine.ToString
    End Function

    ''' <summary>
    ''' The job as fio command-line options, starting with --name; options left at their unset
    ''' value are not written. Stonewall makes the job wait for the ones before it.
    ''' </summary>
    Friend Function ToArgs(stonewall As Boolean) As String
        ' --name comes first, and --stonewall right after it, because CommandLineToPresets starts
        ' a new job at each --name and gives it the options that follow.
        Dim Args As New List(Of String) From {"--name=" & Main.name}
        If stonewall Then Args.Add("--stonewall")
        ' Every option goes through Add, and an empty value writes nothing; this is how unset
        ' strings and empty arrays stay off the line.
        Dim Add = Sub(name As String, value As String)
                      If value <> "" Then Args.Add("--" & name & "=" & value)
                  End Sub
        ' readg is written as fio's read, the name SetArg maps back to readg.
        Add("rw", If(IOType.readwrite = fia_e_IOType_readwrite.readg, "read", IOType.readwrite.ToString))
        If IOType.rwmixread > 0 Then Add("rwmixread", CStr(IOType.rwmixread))
        If IOType.rwmixwrite > 0 Then Add("rwmixwrite", CStr(IOType.rwmixwrite))
        Add("bs", BlockSize.blocksize.ToString)
        Add("bsrange", BlockSize.blocksize_range.ToString)
        Add("ba", BlockSize.blockalign.ToString)
        Add("bssplit", BlockSize.bssplit.ToString)
        Add("size", SizeText(IOSize.size.valueInt, IOSize.size.valuePercentil))
        Add("io_size", SizeText(IOSize.io_size.valueInt, IOSize.io_size.valuePercentil))
        ' For example, {1000, 5000} gives "1000-5000", while {1000, 0} or {1000} fall through to
        ' ToString and give "1000".
        Add("filesize", If(IOSize.filesize.Values.Length > 1 AndAlso IOSize.filesize.Values(1) > 0, IOSize.filesize.Values(0) & "-" & IOSize.filesize.Values(1), IOSize.filesize.ToString))
        If IOSize.fill_device Then Add("fill_device", "1")
        Add("offset", SizeText(IOType.offset.valueInt, IOType.offset.valuePercentil))
        Add("ioengine", EngineName())
        If IODepth.iodepth > 1 Then Add("iodepth", CStr(IODepth.iodepth))
        If Main.numjobs > 1 Then Add("numjobs", CStr(Main.numjobs))
        If Main.loops > 1 Then Add("loops", CStr(Main.loops))
        ' direct takes precedence, so direct and buffered=0 are never written together.
        If IOType.direct Then
            Add("direct", "1")
        ElseIf Not IOType.buffered Then
            Add("buffered", "0")
        End If
        If IOType.random_generator <> fia_e_IOType_random_generator.tausworthe Then Add("random_generator", IOType.random_generator.ToString)
        With IOType.random_distribution
            ' Only the first number is written, formatted with InvariantCulture so the decimal
            ' point is "." on any locale; 1.2 gives "zipf:1.2".
            If .value = fia_e_IOType_random_distribution.zipf Then Add("random_distribution", "zipf:" & .zipf_Input(0).ToString(CultureInfo.InvariantCulture))
            If .value = fia_e_IOType_random_distribution.pareto Then Add("random_distribution", "pareto:" & .pareto_Input(0).ToString(CultureInfo.InvariantCulture))
        End With
        ' The mode and the percentage are written as a pair, or not at all.
        If BuffersAndMem.dedupe_working_set_percentage.Value > 0 Then
            Add("dedupe_mode", BuffersAndMem.dedupe_mode.ToString)
            Add("dedupe_working_set_percentage", BuffersAndMem.dedupe_working_set_percentage.ToString)
        End If
        Add("rate", IORate.rate.ToString)
        Add("rate_min", IORate.rate_min.ToString)
        Add("rate_iops", IORate.rate_iops.ToString)
        Add("rate_iops_min", IORate.rate_iops_min.ToString)
        If IORate.rate_cycle > 0 Then Add("rate_cycle", CStr(IORate.rate_cycle))
        If IORate.rate_ignore_thinktime Then Add("rate_ignore_thinktime", "1")
        If IORate.thinktime_blocks_type <> fia_e_IORate_thinktime_blocks_type.complete Then Add("thinktime_blocks_type", IORate.thinktime_blocks_type.ToString)
        If IOLatency.latency_percentile.Value > 0 Then Add("latency_percentile", IOLatency.latency_percentile.ToString)
        ' Only the first stored number is written; Length is checked first so an empty array
        ' doesn't throw.
        If IOLatency.max_latency.Values.Length > 0 AndAlso IOLatency.max_latency.Values(0) > 0 Then Add("max_latency", CStr(IOLatency.max_latency.Values(0)))
        Add("read_iolog", IOReplay.read_iolog)
        If Threads.nice <> 0 Then Add("nice", CStr(Threads.nice))
        ' A policy without a CPU list is never written.
        If Threads.cpus_allowed <> "" Then
            Add("cpus_allowed", Threads.cpus_allowed)
            If Threads.cpus_allowed_policy <> fia_e_Threads_cpus_allowed_policy.[shared] Then Add("cpus_allowed_policy", Threads.cpus_allowed_policy.ToString)
        End If
        ' The whole profile group depends on block: profile and block are written together, and
        ' dir only when it was marked do.
        If ProfilesACTandTIO.block > 0 Then
            Add("profile", ProfilesACTandTIO.profile.value.ToString)
            Add("block", CStr(ProfilesACTandTIO.block))
            If ProfilesACTandTIO.dir.IncludeThisParam = fia_e_Include_Empty.[do] Then Add("dir", ProfilesACTandTIO.dir.value)
        End If
        ' Options are joined by single spaces, and CommandLineToPresets splits on spaces, so a
        ' value containing a space doesn't come back as one option.
        Return String.Join(" ", Args)
    End Function

    ''' <summary>
    ''' Sets the property that the fio option stands for (the inverse of ToArgs); options this job
    ''' has no property for are ignored.
    ''' </summary>
    Friend Sub SetArg(name As String, value As String)
        ' Both are worked out once for size, io_size and offset. "50%" gives Percent 50 and Bytes
        ' 0; "1000000" gives 0 and 1000000; "1g" gives 0 and 0, because IsNumeric fails.
        Dim Percent As Integer = If(value.EndsWith("%"), CInt(value.TrimEnd("%"c)), 0)
        Dim Bytes As Long = If(Percent = 0 AndAlso IsNumeric(value), CLng(value), 0)
        Select Case name
            Case "name" : Main.name = value
            ' "read" is mapped to readg, and any other value must be an exact member name for
            ' Enum.Parse.
            Case "rw" : IOType.readwrite = If(value = "read", fia_e_IOType_readwrite.readg, [Enum].Parse(GetType(fia_e_IOType_readwrite), value))
            Case "rwmixread" : IOType.rwmixread = CInt(value)
            Case "rwmixwrite" : IOType.rwmixwrite = CInt(value)
            Case "bs" : BlockSize.blocksize = New IntegerLimitedArray(ParseList(value), 16)
            ' For example, "4096-65536,8192-16384" gives {{4096, 65536}, {8192, 16384}}, and more
            ' than 8 ranges are cut to 8.
            Case "bsrange" : BlockSize.blocksize_range = New RangeLimitedArray(value.Split(","c).Select(Function(r) r.Split("-"c).Select(Function(v) CInt(v)).ToArray).ToArray, 8)
            Case "ba" : BlockSize.blockalign = New IntegerLimitedArray(ParseList(value), 16)
            ' For example, "4096/50:16384/30" gives two entries; an entry without "/" makes the
            ' index 1 lookup throw.
            Case "bssplit" : BlockSize.bssplit = New BlockSizeSplitGroup(value.Split(":"c).Select(Function(s) New BlockSizeSplitGroup.BsSplitEntry(CInt(s.Split("/"c)(0)), CInt(s.Split("/"c)(1)))).ToArray)
            Case "size" : IOSize.size = New fia_s_IOSize_size With {.valueInt = Bytes, .valuePercentil = Percent}
            Case "io_size" : IOSize.io_size = New fia_s_IOSize_io_size With {.valueInt = Bytes, .valuePercentil = Percent}
            ' For example, "1000-5000" gives {1000, 5000}, and "1000" gives {1000}.
            Case "filesize" : IOSize.filesize = New IntegerLimitedArray(value.Split("-"c).Select(Function(v) CLng(v)).ToArray, 16)
            Case "fill_device" : IOSize.fill_device = value = "1"
            Case "offset" : IOType.offset = New fia_s_IOType_Offset With {.valueInt = Bytes, .valuePercentil = Percent}
            Case "ioengine" : IOEngine.ioengine = [Enum].Parse(GetType(fia_e_IOEngine_ioengine), value)
            Case "iodepth" : IODepth.iodepth = CInt(value)
            Case "numjobs" : Main.numjobs = CInt(value)
            Case "loops" : Main.loops = CInt(value)
            Case "direct" : IOType.direct = value = "1"
            ' Only "1" counts as true, so "0" or any other text clears buffered.
            Case "buffered" : IOType.buffered = value = "1"
            Case "random_generator" : IOType.random_generator = [Enum].Parse(GetType(fia_e_IOType_random_generator), value)
            Case "random_distribution"
                IOType.random_distribution.value = [Enum].Parse(GetType(fia_e_IOType_random_distribution), value.Split(":"c)(0))
                ' The value must contain ":", for example "zipf:1.2", which gives zipf and {1.2,
                ' 0, 0}; without it the index 1 lookup throws.
                Dim Input As Decimal() = {Decimal.Parse(value.Split(":"c)(1), CultureInfo.InvariantCulture), 0, 0}
                ' Only the chosen distribution's array is replaced; the other one keeps its
                ' numbers.
                If IOType.random_distribution.value = fia_e_IOType_random_distribution.zipf Then IOType.random_distribution.zipf_Input = Input Else IOType.random_distribution.pareto_Input = Input
            Case "dedupe_mode" : BuffersAndMem.dedupe_mode = [Enum].Parse(GetType(fia_e_BuffersAndMem_dedupe_mode), value)
            Case "dedupe_working_set_percentage" : BuffersAndMem.dedupe_working_set_percentage = New Percentage(CInt(value))
            Case "rate" : IORate.rate = New IntegerLimitedArray(ParseList(value), 16)
            Case "rate_min" : IORate.rate_min = New IntegerLimitedArray(ParseList(value), 16)
            ' Parsed as Long and narrowed with CInt, which throws OverflowException above
            ' Integer.MaxValue; more than three numbers are cut to three.
            Case "rate_iops" : IORate.rate_iops = New Integer32LimitedArray(ParseList(value).Select(Function(v) CInt(v)).ToArray, 3)
            Case "rate_iops_min" : IORate.rate_iops_min = New Integer32LimitedArray(ParseList(value).Select(Function(v) CInt(v)).ToArray, 3)
            Case "rate_cycle" : IORate.rate_cycle = CInt(value)
            Case "rate_ignore_thinktime" : IORate.rate_ignore_thinktime = value = "1"
            Case "thinktime_blocks_type" : IORate.thinktime_blocks_type = [Enum].Parse(GetType(fia_e_IORate_thinktime_blocks_type), value)
            Case "latency_percentile" : IOLatency.latency_percentile = New Percentage(CInt(value))
            ' fio takes a single latency here, so it is stored as the only number.
            Case "max_latency" : IOLatency.max_latency = New IntegerLimitedArray({CLng(value)}, 16)
            Case "read_iolog" : IOReplay.read_iolog = value
            Case "nice" : Threads.nice = CInt(value)
            Case "cpus_allowed" : Threads.cpus_allowed = value
            Case "cpus_allowed_policy" : Threads.cpus_allowed_policy = [Enum].Parse(GetType(fia_e_Threads_cpus_allowed_policy), value)
            Case "profile" : ProfilesACTandTIO.profile.value = [Enum].Parse(GetType(fia_e_ProfilesACTandTIO_profile), value)
            Case "block" : ProfilesACTandTIO.block = CInt(value)
            ' Marking the dir as do makes ToArgs write it back, as long as block is above 0.
            Case "dir" : ProfilesACTandTIO.dir = New fia_s_ProfilesACTandTIO_dir With {.IncludeThisParam = fia_e_Include_Empty.[do], .value = value}
        End Select
    End Sub

    ''' <summary>
    ''' One line telling what the job does, for the grid's tooltip (no ";", which separates them).
    ''' </summary>
    Friend Function Describe() As String
        ' The block size is divided as a Double: 4096 gives 4, 512 gives 0.5, and an empty list
        ' gives 0. Size 256000000 reads "256 MB"; with no byte size, the percentage is shown, even
        ' "0%".
        Return String.Format(CultureInfo.InvariantCulture, "{0}: {1}, blocks {2} KiB, queue depth {3}, {4} thread(s), {5}",
                             Main.name, If(IOType.readwrite = fia_e_IOType_readwrite.readg, "read", IOType.readwrite.ToString),
                             BlockSize.blocksize.Values.FirstOrDefault / 1024, IODepth.iodepth, Main.numjobs,
                             If(IOSize.size.valueInt > 0, IOSize.size.valueInt / 1000000 & " MB", IOSize.size.valuePercentil & "%"))
    End Function
End Class
