Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting

' The forms of different test classes must not be built on two threads at once (libgdiplus).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Live activity (realtime chart, most read / write windows), the disk-usage, USN and CMD tabs
''' and the skin toggle, each behind the licence.
''' </summary>
Public Class ActivityTests

    ' Message boxes seen while the test's form is open, closed so the test can go on.
    Private ReadOnly Shown As New List(Of String)

    Private Function Opened() As Global.DSTBench.DSTBench
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name.Contains("MessageBox")).ToList()
                                        Shown.Add(String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                                        f.Close()
                                    Next
                                End Sub
        closer.Start()
        Dim form = OpenInitialized()
        AddHandler form.Disposed, Sub()
                                      closer.Dispose()
                                      For Each popup In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Text.StartsWith("Showing most")).ToList()
                                          popup.Close()
                                      Next
                                  End Sub
        Return form
    End Function

    Private Shared Sub WaitFor(condition As Func(Of Boolean), seconds As Integer)
        Dim deadline As Date = Now.AddSeconds(seconds)
        While Not condition() AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Private Shared Function Grid(title As String) As DataGridView
        Dim popup As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = title)
        Return popup.Controls(0).Controls.OfType(Of DataGridView)().Single()
    End Function

    ' The grid's row for this process (name and program file), or Nothing.
    Private Shared Function OwnRow(g As DataGridView) As DataGridViewRow
        Dim self As Process = Process.GetCurrentProcess()
        Return g.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(0).Value) = self.ProcessName AndAlso CStr(r.Cells(3).Value) = self.MainModule.FileName)
    End Function

    ' Clicks the file link of this process's row, as a user does to open its folder.
    Private Shared Sub ClickFile(g As DataGridView)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(3, OwnRow(g).Index)})
    End Sub

    ''' <summary>
    ''' The read windows, overall and for this program's drive, list this process with its read
    ''' rate (from /proc through the kernel32 stand-in) after it reads a file, and its file link
    ''' can be clicked without Explorer; the window of another drive doesn't list it.
    ''' </summary>
    <Fact>
    Public Sub ReadWindowsListTheReadingProcess()
        Dim service As Process = StartService()
        Dim file As String = Path.GetTempFileName()
        Try
            IO.File.WriteAllBytes(file, New Byte(8 * 1024 * 1024 - 1) {})
            Using form = Opened()
                Dim drive As String = Path.GetPathRoot(Process.GetCurrentProcess().MainModule.FileName)
                Find(Of Button)(form, "Btn_ShowFileSReadMostActivity").PerformClick()
                form.ShowFileSReadMostActivity(drive)
                form.ShowFileSReadMostActivity("Z:")
                Dim overall = Grid("Showing most read activity process / files"), onDrive = Grid("Showing most read activity process / files (Drive " & drive & ":)"), other = Grid("Showing most read activity process / files (Drive Z:)")
                For i = 1 To 4
                    IO.File.ReadAllBytes(file)
                Next
                WaitFor(Function() OwnRow(overall) IsNot Nothing AndAlso OwnRow(onDrive) IsNot Nothing, 10)
                For Each g In {overall, onDrive}
                    Assert.NotNull(OwnRow(g))
                    Assert.Matches("^[0-9.]+ (KB|MB|GB)/s$", CStr(OwnRow(g).Cells(2).Value))
                    Assert.True(CDbl(CStr(OwnRow(g).Cells(1).Value).TrimEnd("%"c)) > 0)
                    ClickFile(g)
                Next
                Assert.Null(OwnRow(other))
            End Using
        Finally
            IO.File.Delete(file)
            StopService(service)
        End Try
    End Sub

    ''' <summary>The write windows, overall and for this program's drive, list this process after it writes; its link can be clicked.</summary>
    <Fact>
    Public Sub WriteWindowsListTheWritingProcess()
        Dim service As Process = StartService()
        Dim file As String = Path.GetTempFileName()
        Try
            Using form = Opened()
                Find(Of Button)(form, "Btn_ShowFileSWriteMostActivity").PerformClick()
                Dim drive As String = Path.GetPathRoot(Process.GetCurrentProcess().MainModule.FileName)
                form.ShowFileSWriteMostActivity(drive)
                Dim overall = Grid("Showing most write activity process / files"), onDrive = Grid("Showing most write activity process / files (Drive " & drive & ":)")
                For i = 1 To 4
                    IO.File.WriteAllBytes(file, New Byte(2 * 1024 * 1024 - 1) {})
                Next
                WaitFor(Function() OwnRow(overall) IsNot Nothing AndAlso OwnRow(onDrive) IsNot Nothing, 10)
                Assert.NotNull(OwnRow(overall))
                Assert.NotNull(OwnRow(onDrive))
                ClickFile(overall)
                ClickFile(onDrive)
            End Using
        Finally
            IO.File.Delete(file)
            StopService(service)
        End Try
    End Sub

    ''' <summary>
    ''' After Initialize the realtime chart's timer plots a sample a second on its three series,
    ''' with the speeds in its title and the speed axis labelled in the unit it holds.
    ''' </summary>
    <Fact>
    Public Sub RealtimeChartPlotsEverySecond()
        Dim service As Process = StartService()
        Try
            Using form = Opened()
                Dim chart = Find(Of Chart)(form, "Chart_RealTime")
                WaitFor(Function() chart.Series.FindByName("ActiveTime") IsNot Nothing AndAlso chart.Series("ActiveTime").Points.Count >= 2, 5)
                For Each name In {"ActiveTime", "ReadSpeed", "WriteSpeed"}
                    Assert.True(chart.Series(name).Points.Count >= 2, name)
                Next
                Assert.InRange(chart.Series("ActiveTime").Points.Last().YValues(0), 0, 100)
                Assert.Contains(chart.Titles, Function(t) t.Text.StartsWith("R: ") AndAlso t.Text.Contains(" | W: "))
                ' The speed axis holds MB/s, and its labels say so.
                Dim speedAxis = chart.ChartAreas(0).AxisY2
                Assert.EndsWith(" MB/s", speedAxis.Maximum.ToString(speedAxis.LabelStyle.Format))
            End Using
        Finally
            StopService(service)
        End Try
    End Sub

    ''' <summary>
    ''' The disk-usage tree is made (SetWindowTheme) with no NTFS root here; a folder put in it lists
    ''' its subfolder and its file with an icon (SHGetFileInfo), the file's USN history is empty off
    ''' NTFS, and the CMD tab without cmd.exe stays empty; no message box on the way.
    ''' </summary>
    <Fact>
    Public Sub DiskUsageUsnAndCmdTabsRunWithoutNtfsOrCmd()
        Dim service As Process = StartService()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Try
            Directory.CreateDirectory(Path.Combine(folder, "sub"))
            IO.File.WriteAllText(Path.Combine(folder, "a.txt"), "a")
            Using form = Opened()
                Shown.Clear()
                ' A second visit builds the tree in place of the first's.
                For Each visit In {"TPUSN", "TPInfo", "TPUSN"}
                    Find(Of TabControl)(form, "MTC").SelectTab(visit)
                Next
                Dim tree = Find(Of SplitContainer)(form, "SplitContainer1").Panel1.Controls.OfType(Of TreeView)().Single()
                Assert.Empty(tree.Nodes)
                ' A folder not yet read, as AddAllFolders leaves it.
                Dim root = tree.Nodes.Add(folder)
                root.Tag = folder
                root.Nodes.Add("Loading...")
                tree.SelectedNode = root
                Assert.Equal(Path.Combine(folder, "sub"), root.Nodes.Cast(Of TreeNode).Single().Tag)
                Dim files = Find(Of ListView)(form, "ListView1")
                Assert.Equal(1, files.Items.Count)
                Assert.True(files.SmallImageList.Images.ContainsKey(Path.Combine(folder, "a.txt")))
                files.Items(0).Selected = True
                Assert.Empty(CType(Find(Of DataGridView)(form, "DGV_USN").DataSource, IList))
                Dim top = Find(Of TabControl)(form, "CTCTop")
                top.SelectedTab = top.TabPages("TabPageCMD")
                Assert.Empty(Find(Of Panel)(form, "Pnl_CMD").Controls)
                Assert.Empty(Shown)
            End Using
        Finally
            Directory.Delete(folder, True)
            StopService(service)
        End Try
    End Sub

    ''' <summary>
    ''' With the shipped skins the program starts on Standard and Btn_SetSkin turns it Dark (the
    ''' skin's status strip, bottom strip and Info tab art, light text, the Standard preview), then
    ''' back to Standard.
    ''' </summary>
    <Fact>
    Public Sub SkinToggleTurnsTheFormDark()
        Dim service As Process = StartService()
        Try
            Using form = Opened()
                Assert.Equal(Skinning.SkinManager.skn_e_SkinName.Standard, form.MySkin.SkinName)
                Dim top = Find(Of TabControl)(form, "CTCTop")
                top.SelectedTab = top.TabPages("TabPageCFG")
                Dim toggle = Find(Of Button)(form, "Btn_SetSkin")
                Assert.True(toggle.Enabled)
                toggle.PerformClick()
                Assert.Equal(Skinning.SkinManager.skn_e_SkinName.Dark, form.MySkin.SkinName)
                Assert.NotNull(Find(Of StatusStrip)(form, "SSLog").BackgroundImage)
                Assert.Equal(46, Find(Of Panel)(form, "Pnl_Center_Bottom").Height)
                Assert.NotNull(Find(Of TabPage)(form, "TPInfo").BackgroundImage)
                Assert.NotNull(Find(Of PictureBox)(form, "PicSkin").BackgroundImage)
                Assert.Equal(Color.AntiqueWhite, Find(Of Label)(form, "Lbl_SelectAll").ForeColor)
                ' The button comes back once the skin is laid; toggled again, Standard returns and
                ' the labels still paint with the fonts the Dark skin gave them.
                WaitFor(Function() toggle.Visible, 10)
                toggle.PerformClick()
                Assert.Equal(Skinning.SkinManager.skn_e_SkinName.Standard, form.MySkin.SkinName)
                Assert.Null(Find(Of StatusStrip)(form, "SSLog").BackgroundImage)
                Assert.Equal(18, Find(Of Panel)(form, "Pnl_Center_Bottom").Height)
                GC.Collect()
                GC.WaitForPendingFinalizers()
                form.Refresh()
            End Using
        Finally
            StopService(service)
        End Try
    End Sub

    ''' <summary>
    ''' The realtime chart's titles and speed axis are written dark on the Standard skin and light
    ''' on the Dark skin, on every redraw and not only on the one after the skin is set.
    ''' </summary>
    <Fact>
    Public Sub RealtimeChartTextFollowsTheSkin()
        Dim service As Process = StartService()
        Try
            Using form = Opened()
                Dim chart = Find(Of Chart)(form, "Chart_RealTime")
                Dim top = Find(Of TabControl)(form, "CTCTop")
                top.SelectedTab = top.TabPages("TabPageCFG")
                Dim toggle = Find(Of Button)(form, "Btn_SetSkin")
                For Each skin In {(Skinning.SkinManager.skn_e_SkinName.Standard, Color.Black, {Color.DimGray, Color.Black}), (Skinning.SkinManager.skn_e_SkinName.Dark, Color.WhiteSmoke, {Color.WhiteSmoke, Color.WhiteSmoke})}
                    If form.MySkin.SkinName <> skin.Item1 Then toggle.PerformClick()
                    Dim plotted = If(chart.Series.FindByName("ActiveTime")?.Points.Count, 0)
                    WaitFor(Function() chart.Series.FindByName("ActiveTime") IsNot Nothing AndAlso chart.Series("ActiveTime").Points.Count >= plotted + 2, 5)
                    Assert.Equal(skin.Item2, chart.ChartAreas(0).AxisY2.LabelStyle.ForeColor)
                    Assert.Equal(skin.Item3, chart.Titles.Select(Function(t) t.ForeColor).ToArray)
                Next
                WaitFor(Function() toggle.Visible, 10)
                toggle.PerformClick()
            End Using
        Finally
            StopService(service)
        End Try
    End Sub

    ''' <summary>
    ''' Back from a skin to the plain look, the tab control shows its tab headers again: no clip
    ''' region, no owner drawing.
    ''' </summary>
    <Fact>
    Public Sub BackFromASkinTheTabHeadersShowAgain()
        Dim service As Process = StartService()
        Try
            Using form = Opened()
                Dim tabs = Find(Of TabControl)(form, "MTC")
                Dim top = Find(Of TabControl)(form, "CTCTop")
                top.SelectedTab = top.TabPages("TabPageCFG")
                Dim toggle = Find(Of Button)(form, "Btn_SetSkin")
                toggle.PerformClick()
                Assert.NotNull(tabs.Region)
                WaitFor(Function() toggle.Visible, 10)
                toggle.PerformClick()
                Assert.Null(tabs.Region)
                Assert.Equal(TabDrawMode.Normal, tabs.DrawMode)
                form.MySkin.SkinName = Skinning.SkinManager.skn_e_SkinName.Dark
                form.Refresh_Skin_Per_BottomPnl()
                form.MySkin.SkinName = Skinning.SkinManager.skn_e_SkinName.None
                form.Refresh_Skin_Per_BottomPnl()
                Assert.Null(tabs.Region)
                Assert.Equal(TabDrawMode.Normal, tabs.DrawMode)
            End Using
        Finally
            StopService(service)
        End Try
    End Sub

End Class
