' Edits benchmark commands in a property grid and collects them into a list for one of three
' custom presets, chosen in a combo box. On load and on each preset change, the saved preset file
' is parsed into P. Save clones the edited command into P and starts a new default one. Save and
' Exit adds it only if the grid changed it. Every close asks for an optional key, turns P into a
' command line, and stores it in the matching setting and file.
Imports BenchData

Public Class PresetEditor
    ''' <summary>
    ''' C is the command shown in the grid. CToAdd is set to C when a grid value changes. Because
    ''' the comparison is by reference, it only matches until CreateNewCommand replaces C.
    ''' </summary>
    Private C, CToAdd As BenchCommand2
    ''' <summary>
    ''' P holds the commands of the selected preset. It is replaced on a preset change and on
    ''' Delete, and it is written out on close.
    ''' </summary>
    Private P As List(Of BenchCommand2)
    Private Sub Preset_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sets the UI thread's culture before the grid shows any values, so the grid formats and
        ' parses decimal fields with that culture.
        Threading.Thread.CurrentThread.CurrentCulture = CultureConfig.EnglishOnlyCultureAsForDecimals
        CBI_Bench_Preset.SelectedIndex = 0
        CreateNewCommand()
        PropertyGrid1.SelectedObject = C
        ' The handler is called directly so that P is loaded for index 0 even if setting
        ' SelectedIndex raised no change event.
        CBI_Bench_Preset_OnSelectedIndexChanged(CBI_Bench_Preset, EventArgs.Empty)
        If My.Settings.NotShowMsg_PresetEditor = False Then
            ' The dialog returns the checkbox state, which is stored so the help is skipped on
            ' later loads. The height of 390 gives the long text room.
            My.Settings.NotShowMsg_PresetEditor = CheckboxDialog.ShowDialog("How it Works the preset editor", "Don't Show Again", _
                    "A preset editor, edits a command. " + vbNewLine +
                    "A command is collection of parameters with values (or arguments if the engine just only needs a flag without value)." + vbCr + _
                    "The collection of commands is a Preset." + vbNewLine + vbNewLine +
                    " You can get into this window (from the APP BENCH area) by clicking on the " +
                    "Preset Editor wich will start from scratch, or by clicking on a row to load this windows with commands used by some loaded preset," +
                    " this will help you understand a few thing. Then.. " + vbNewLine + vbNewLine + _
                    "1) Choose the appropiate Custom preset you'll work with, you can use 3." + vbNewLine + _
                    "  [Click on 'New / Delete all..' if you want to delete all commands from the selected custom preset, if not, then you'll be adding commands to current preset list of commands.]" + vbNewLine + vbNewLine + _
                    "2) Edit your prefered command usign the editor" + vbNewLine + vbNewLine + _
                    "3) Click Save and Exit. A pop up will ask for you to optionally include a password in order to use that preset. Window ill close, an dthen you can use the custom preset on BENCH by selecting Profiles = Custom, and then the choosen one on Preset (one of the three available Custom Presets) ", 390)
        End If

    End Sub

    ''' <summary>
    ''' The grid edits the given object itself, not a copy, so its changes show in the caller's
    ''' object.
    ''' </summary>
    Public Sub LoadCommandFromFifaObject(fifa As BenchCommand2)
        C = fifa
        PropertyGrid1.SelectedObject = C
    End Sub


    ''' <summary>
    ''' Replaces C with a default command; callers must point PropertyGrid1 at the new C themselves.
    ''' The name is a timestamp to the second, so two commands created within the same second get
    ''' the same name.
    ''' </summary>
    Private Sub CreateNewCommand()

        C = New BenchCommand2
        C.Main = New BenchCommand2.fia_s_Main
        C.Main.name = Now.ToString("yyyyMMddHHmmss")
        C.Main.numjobs = 1
        C.Main.loops = 1

        C.IOType = New BenchCommand2.fia_s_IOType With {
            .direct = True,
            .buffered = False,
            .readwrite = BenchCommand2.fia_e_IOType_readwrite.randrw,
            .offset = New BenchCommand2.fia_s_IOType_Offset With {.valueInt = 0, .valuePercentil = 0},
            .random_generator = BenchCommand2.fia_e_IOType_random_generator.tausworthe,
            .random_distribution = New BenchCommand2.fia_s_IOType_random_distribution With {
                .value = BenchCommand2.fia_e_IOType_random_distribution.random,
                .pareto_Input = New Decimal(2) {},
                .zipf_Input = New Decimal(2) {}
                                         }
                                       }

        C.BuffersAndMem = New BenchCommand2.fia_s_BuffersAndMem With {
            .dedupe_mode = BenchCommand2.fia_e_BuffersAndMem_dedupe_mode.working_set
                                                                }

        C.BlockSize = New BenchCommand2.fia_s_BlockSize With {
            .blocksize = New BenchCommand2.IntegerLimitedArray({4096, 0, 0, 0, 0, 0, 0, 0}, 16),
            .blocksize_range = New BenchCommand2.RangeLimitedArray({New Integer(1) {}, New Integer(1) {}, New Integer(1) {}}, 8),
            .blockalign = New BenchCommand2.IntegerLimitedArray({4096, 4096, 4096, 4096}, 16) With {.Values = {4096, 4096, 4096, 4096}},
            .bssplit = New BenchCommand2.BlockSizeSplitGroup({New BenchCommand2.BlockSizeSplitGroup.BsSplitEntry(0, 0), New BenchCommand2.BlockSizeSplitGroup.BsSplitEntry(0, 0)})
            }

        C.Version = New BenchCommand2.fia_c_Version With {.DST_VersionBased = 1}

        C.ProfilesACTandTIO = New BenchCommand2.fia_s_ProfilesACTandTIO With {
            .block = 0
                        }

        C.IOSize = New BenchCommand2.fia_s_IOSize With {
            .fill_device = True,
            .io_size = New BenchCommand2.fia_s_IOSize_io_size With {.valueInt = 1000000000L, .valuePercentil = 0},
            .filesize = New BenchCommand2.IntegerLimitedArray({1000000000L, 0, 0}, 16),
            .size = New BenchCommand2.fia_s_IOSize_size With {.valueInt = 1000000000L, .valuePercentil = 0}
            }

        ' This must follow the assignment of BuffersAndMem above, because it sets a field on that
        ' object.
        C.BuffersAndMem.dedupe_working_set_percentage = New BenchCommand2.Percentage(0) With {.Value = 0}

        C.IOEngine = New BenchCommand2.fia_s_IOEngine With {
            .ioengine = BenchCommand2.fia_e_IOEngine_ioengine.sync
                                                 }

        C.IODepth = New BenchCommand2.fia_s_IODepth With {
            .iodepth = 1
                                               }

        C.IORate = New BenchCommand2.fia_s_IORate With {
            .rate_ignore_thinktime = True,
            .rate_cycle = 0,
            .thinktime_blocks_type = BenchCommand2.fia_e_IORate_thinktime_blocks_type.complete,
            .rate = New BenchCommand2.IntegerLimitedArray({0, 0, 0}, 16),
            .rate_min = New BenchCommand2.IntegerLimitedArray({0, 0, 0}, 16),
            .rate_iops = New BenchCommand2.Integer32LimitedArray({0, 0, 0}, 3),
            .rate_iops_min = New BenchCommand2.Integer32LimitedArray({0, 0, 0}, 3)
                                          }

        C.IOLatency = New BenchCommand2.fia_s_IOLatency With {
            .latency_percentile = New BenchCommand2.Percentage(0),
            .max_latency = New BenchCommand2.IntegerLimitedArray({0, 0, 0}, 16)
            }

        C.IOReplay = New BenchCommand2.fia_s_IOReplay With {
            .read_iolog = ""
                                                }

        C.Threads = New BenchCommand2.fia_s_Threads With {
            .nice = 0,
            .cpus_allowed = "0-1",
            .cpus_allowed_policy = BenchCommand2.fia_e_Threads_cpus_allowed_policy.shared
                                               }

        ' This replaces the ProfilesACTandTIO object set earlier, so only these values remain.
        C.ProfilesACTandTIO = New BenchCommand2.fia_s_ProfilesACTandTIO With {
                .block = 0,
                .dir = New BenchCommand2.fia_s_ProfilesACTandTIO_dir With {
                        .IncludeThisParam = BenchCommand2.fia_e_Include_Empty.[do],
                        .value = CStr(0)
                                                                },
                .profile = New BenchCommand2.fia_s_ProfilesACTandTIO_profile With {
                        .value = BenchCommand2.fia_e_ProfilesACTandTIO_profile.tiobench
                                                                        }
                                                                }

    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim CC As BenchCommand2
        ' Stores a clone, so later grid edits to C do not change the entry already in P.
        CC = CType(C.Clone(), BenchCommand2)
        P.Add(CC)
        MsgBox("ok, command has been added to preset: " & CBI_Bench_Preset.SelectedItem & vbNewLine & "1")
        CreateNewCommand()
        PropertyGrid1.SelectedObject = C
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        ' This only empties the in-memory list. The preset's setting and file are overwritten with
        ' it when the window closes.
        P = New List(Of BenchCommand2)
        MsgBox("ok, all command has been deleted from preset: " & CBI_Bench_Preset.SelectedItem & vbNewLine & "You can start by adding commands")
        CreateNewCommand()
        PropertyGrid1.SelectedObject = C
    End Sub

    ''' <summary>
    ''' Every close path runs this, including the title-bar X, not only Save and Exit. P holds the
    ''' selected preset's saved commands and those added since, so an untouched preset keeps them.
    ''' </summary>
    Private Sub PresetEditor_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Pa As String = ""
        ' InputBox returns an empty string when skipped or cancelled. Trim and Replace remove all
        ' spaces, so " ab c " becomes "abc".
        Pa = InputBox("OPTIONAL (hit enter to skip).." + vbNewLine + vbNewLine + _
                    "Enter the Private Preset Key that might be associated with this preset. Or leave empty if this preset does not use a Private Preset Key. ONLY_STANDARD_CHARS_AND_NUMBERS (no spaces)", "Private Preset Key").Trim.Replace(" ", "")

        ' An unchanged P writes back the same commands that were loaded, plus any that were added.
        Dim PPcli As String = BenchPreset.PresetsToCommandLine(P, Nothing, Pa)

        ' Only indexes 0 to 2 map to a setting; the file below is written for any index.
        If CBI_Bench_Preset.SelectedIndex = 0 Then My.Settings.Custom_Preset_1 = PPcli
        If CBI_Bench_Preset.SelectedIndex = 1 Then My.Settings.Custom_Preset_2 = PPcli
        If CBI_Bench_Preset.SelectedIndex = 2 Then My.Settings.Custom_Preset_3 = PPcli

        'Add the command, then delete each time for next command. This will keep saving to disk,
        'if the user exits and loads this window opens again, then the user hasne lost his custom preset.
        System.IO.File.WriteAllText(
            Application.StartupPath & "/presets/custom/" & "custom_preset_" & (CBI_Bench_Preset.SelectedIndex + 1) & ".dstcp",
            PPcli)

    End Sub


    Private Sub BtnSaveAndExit_Click(sender As Object, e As EventArgs) Handles BtnSaveAndExit.Click
        ' The command edited in the grid is added, as Save does; an unedited one is not.
        If CToAdd Is C Then P.Add(CType(C.Clone(), BenchCommand2))
        ' Closing runs PresetEditor_Closing, which saves P.
        Me.Close()
    End Sub

    Private Sub PropertyGrid1_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles PropertyGrid1.PropertyValueChanged
        ' Stores the reference itself, so after Save or Delete gives C a new object, the mark no
        ' longer matches.
        CToAdd = C
    End Sub

    ''' <summary>
    ''' Loads the chosen custom preset's saved commands, which the editor adds to.
    ''' </summary>
    Private Sub CBI_Bench_Preset_OnSelectedIndexChanged(sender As Object, e As EventArgs) Handles CBI_Bench_Preset.OnSelectedIndexChanged
        ' The file name uses the index plus one, the same rule as the save path.
        Dim Saved As String = Application.StartupPath & "/presets/custom/" & "custom_preset_" & (CBI_Bench_Preset.SelectedIndex + 1) & ".dstcp"
        ' A missing file is parsed as an empty string. Switching presets replaces P without
        ' saving, so commands added to the previous preset since loading are dropped.
        P = BenchPreset.CommandLineToPresets(If(System.IO.File.Exists(Saved), System.IO.File.ReadAllText(Saved), ""))
    End Sub
End Class
