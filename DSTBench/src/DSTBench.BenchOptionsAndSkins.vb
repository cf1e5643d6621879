' Handles the options on the benchmark tab and applies skins to the form. The option handlers fill
' the core-affinity list from WMI, ask for a custom file size per thread and save it in
' My.Settings, open the preset editor, and switch trial-limited options back off with a message.
' The skin methods branch on MySkin.SkinName. None restores plain system colours, and any other
' skin loads PNG backgrounds from StartupPath/skins/<skin name>/ and applies the engraved private
' font that PreLoadImages registers from an embedded resource. TapaBordeCTC lays thin panels over
' the edges of CTCTop, and PreloadPngToBitmap copies a PNG into unmanaged memory that the caller
' must free.
Imports System.Threading
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class DSTBench
    Inherits System.Windows.Forms.Form

    Public DeviceCell As DeviceCell

#Region "Not Visual"
    ''' <summary>
    ''' Custom size per thread in GB. EnterCustomSize only ever stores a Byte from 1 to 255 here,
    ''' and it mirrors the value to My.Settings.CustomSize.
    ''' </summary>
    Dim CustomSize As Short
    ''' <summary>
    ''' Cleared whenever CMB_Size moves off index 0. Nothing in this file sets it back to True.
    ''' </summary>
    Dim IsDefaultDSTPreset As Boolean
    ''' <summary>
    ''' Set before the custom-size prompt opens, so a repeated selection event on the last CMB_Size
    ''' item does not prompt again. Only the Catch path in EnterCustomSize clears it.
    ''' </summary>
    Dim FlagCustomSizeReset As Boolean
#Region "DISK INFO"
    Private Const STORAGE_PROTOCOL_DATA_OFFSET = &H30
#End Region
    Dim EngravedFont As Font
    Dim FontEngraved As System.Drawing.Text.PrivateFontCollection
    ''' <summary>
    ''' Byte count of the embedded font resource. It is used both for the unmanaged copy and for
    ''' AddMemoryFont.
    ''' </summary>
    Dim FontEngravedLenght As Integer
#End Region

#Region "Controles Creados en Runtime"

    ''' <summary>
    ''' Overlay strips built by TapaBordeCTC. They are recreated, not reused, on every call.
    ''' </summary>
    Dim lineaNegra, lineaIzq, lineaDer As Panel

#End Region

#Region "Tool TInfo Tab"
#End Region
#Region "Tool TBench Tab"
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents MLBL_Info_1 As MaterialSkin.Controls.MaterialLabel
    Friend WithEvents LnkLbl_PresetEditor As System.Windows.Forms.LinkLabel
    Friend WithEvents MaterialLabel9 As MaterialSkin.Controls.MaterialLabel
    Friend WithEvents Chk_Bench_Realtime As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_ChartSelector As System.Windows.Forms.Label
    Friend WithEvents Chk_Bench_pSLC As System.Windows.Forms.CheckBox
    Friend WithEvents MCHK_DisableUSN As System.Windows.Forms.CheckBox
    Friend WithEvents MCHK_Bench_UseCache As System.Windows.Forms.CheckBox
#End Region

    Private Sub DGV_L_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_L.CellContentClick
        ' Column 10 is the link column; SetSkinTPBench casts it to DataGridViewLinkColumn.
        ' RowIndex -1 is the header row, so header clicks are ignored. Row indexes map straight
        ' onto Presets, so grid rows must stay in the same order as that collection.
        If e.ColumnIndex = 10 AndAlso e.RowIndex >= 0 Then
            ' Each click opens a separate editor instance. The link label below reuses the default
            ' form instance instead.
            Dim NewPresetEditorForm As New PresetEditor
            NewPresetEditorForm.Show()
            NewPresetEditorForm.LoadCommandFromFifaObject(Presets(e.RowIndex))
        End If
    End Sub

    Private Sub LnkLbl_PresetEditor_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkLbl_PresetEditor.LinkClicked
        PresetEditor.Show()

    End Sub

    Public Sub FillCMB_Cores()
        ' Adds up NumberOfCores over every Win32_Processor instance, so multi-socket machines
        ' count all physical cores. For example, two 12-core sockets give 24.
        Dim CoresHW As Byte = 0
        Using Wmi As New Management.ManagementObjectSearcher("Select NumberOfCores from Win32_Processor"), Cores As Management.ManagementObjectCollection = Wmi.Get
            For Each WmiItem As Management.ManagementObject In Cores
                CoresHW += WmiItem.Item("NumberOfCores")
            Next
        End Using
        ' Every list starts with "default" and "1". Each range is added only when the core total
        ' covers it. With 24 cores the list is default, 1, 0-1, 0-3, 0-7, 0-15.
        CMB_Cores.Items.Add("default")
        CMB_Cores.Items.Add("1")
        If CoresHW >= 2 Then CMB_Cores.Items.Add("0-1")
        If CoresHW >= 4 Then CMB_Cores.Items.Add("0-3")
        If CoresHW >= 8 Then CMB_Cores.Items.Add("0-7")
        If CoresHW >= 16 Then CMB_Cores.Items.Add("0-15")
        If CoresHW >= 32 Then CMB_Cores.Items.Add("0-31")
        If CoresHW >= 48 Then CMB_Cores.Items.Add("0-47")
        If CoresHW >= 64 Then CMB_Cores.Items.Add("0-63")
        If CoresHW >= 96 Then CMB_Cores.Items.Add("0-95")
        If CoresHW >= 128 Then CMB_Cores.Items.Add("0-127")
        CMB_Cores.SelectedIndex = 0
    End Sub

    Public Sub EnterCustomSize()
        ' The value is per thread, so the disk space needed is this size times the thread count of
        ' the chosen preset.
        Dim CustomSizeToTrans As String = InputBox("Write the size of the file you want to apply for each Thread. Be aware, if you type 100, then if you choose a preset with say 16 Threads, then the total file you'll need free in the selected drive wil be 1600 GB (1.6 TB).",
                                                   "Enter size in GB, only numbers min 1 max 255")
        Try
            Dim ParsedSize As Byte
            ' Both checks run because the operator is And. Text that is not a Byte, such as "300"
            ' or "abc", makes CByte throw and lands in the Catch. "0" parses but fails the second
            ' test and reaches the Else.
            If Byte.TryParse(CustomSizeToTrans, ParsedSize) And CByte(CustomSizeToTrans) <> 0 Then
                CustomSize = ParsedSize
                My.Settings.CustomSize = CustomSize
                ' The last CMB_Size item is the custom slot. Its text is replaced, so entering 100
                ' shows "100 GB".
                CMB_Size.Items.Item(CMB_Size.Items.Count - 1) = CType(CustomSize, String) & " GB"
                My.Settings.Save()
                MsgBox("Ok Custom size. In order to change it again, you must change the preset to a diferent one, or change to other and back again (in last case if you type a not desirable value), or, wait fo rthe preset to finish.")
            Else
                MsgBox("wrong, value must be min 1 and max 255")
            End If
        Catch ex As Exception
            ' Clearing the flag lets the next selection of the custom item prompt again. The
            ' success and Else paths leave it set.
            FlagCustomSizeReset = False
            MsgBox("wrong, value must be min 1 and max 255")
        End Try
    End Sub

    Private Sub CMB_Size_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMB_Size.OnSelectedIndexChanged

        ' Selecting the last item (the custom slot) opens the size prompt, at most once while
        ' FlagCustomSizeReset stays True.
        If CMB_Size.SelectedIndex = CMB_Size.Items.Count - 1 Then
            If FlagCustomSizeReset = False Then
                FlagCustomSizeReset = True
                EnterCustomSize()
            End If
        End If

        If CMB_Size.SelectedIndex <> 0 Then
            IsDefaultDSTPreset = False
        End If
    End Sub

    Private Sub CBI_Bench_Mode_Load(sender As Object, e As EventArgs) Handles CBI_Bench_Mode.Load
        ' Any mode other than index 2 is switched back to 2 with a message.
        If CBI_Bench_Mode.SelectedIndex <> 2 Then
            MsgBox("Trial version does not allow to filter by run only read or only write presets")
            CBI_Bench_Mode.SelectedIndex = 2
        End If
    End Sub

    Private Sub CBI_Bench_Profile_Load(sender As Object, e As EventArgs) Handles CBI_Bench_Profile.Load

    End Sub

    Private Sub Chk_Bench_pSLC_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Bench_pSLC.CheckedChanged
        If Chk_Bench_pSLC.Checked Then
            MsgBox("This is a demo / trial, some features are not available. Consider obtain a license. ")
            ' Setting Checked to False raises CheckedChanged again, but the If then fails, so the
            ' handler does not loop. The two handlers below follow the same pattern.
            Chk_Bench_pSLC.Checked = False
        End If
    End Sub

    Private Sub MCHK_Bench_UseCache_CheckedChanged(sender As Object, e As EventArgs) Handles MCHK_Bench_UseCache.CheckedChanged
        If MCHK_Bench_UseCache.Checked Then
            MsgBox("This is a demo / trial, some features are not available. Consider obtain a license. ")
            MCHK_Bench_UseCache.Checked = False
        End If
    End Sub

    Private Sub MCHK_DisableUSN_CheckedChanged(sender As Object, e As EventArgs) Handles MCHK_DisableUSN.CheckedChanged
        If MCHK_DisableUSN.Checked Then
            MsgBox("This is a demo / trial, some features are not available. Consider obtain a license. ")
            MCHK_DisableUSN.Checked = False
        End If
    End Sub

    Public Sub TapaBordeCTC()
        ' The three panels are always created together, so checking one is enough to know whether
        ' the others exist. Disposing them first stops repeated calls from stacking duplicates on
        ' the form.
        If Not IsNothing(lineaNegra) Then
            lineaNegra.Dispose()
            lineaIzq.Dispose()
            lineaDer.Dispose()
        End If

        lineaNegra = New Panel
        lineaIzq = New Panel
        lineaDer = New Panel

        lineaNegra.BackColor = Color.Black
        lineaNegra.Height = 4
        ' A 4-pixel black strip over the bottom edge of CTCTop. Its anchor makes it stretch with
        ' the form width.
        lineaNegra.Top = CTCTop.Bottom - 4
        lineaNegra.Left = 0
        lineaNegra.Width = Me.ClientSize.Width
        lineaNegra.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.Controls.Add(lineaNegra)
        lineaNegra.BringToFront()

        ' The side strips are painted in the form's TransparencyKey, so these 4-pixel columns at
        ' the left and right of the CTCTop band become see-through.
        lineaIzq.BackColor = Me.TransparencyKey
        lineaIzq.Width = 4
        lineaIzq.Height = CTCTop.Height
        lineaIzq.Left = 0
        lineaIzq.Top = 0
        Me.Controls.Add(lineaIzq)
        lineaIzq.BringToFront()

        lineaDer.BackColor = Me.TransparencyKey
        lineaDer.Width = 4
        lineaDer.Height = CTCTop.Height
        ' Placed using the client width at the time of the call. It has no right anchor, unlike
        ' the black strip.
        lineaDer.Left = Me.ClientSize.Width - 4
        lineaDer.Top = 0
        Me.Controls.Add(lineaDer)
        lineaDer.BringToFront()

    End Sub

    ''' <summary>
    ''' Copies the pixels into a block allocated with AllocHGlobal and wraps that block in a new
    ''' Bitmap, so the result no longer depends on the file or on the disposed source bitmap. The
    ''' caller owns outPuntero and must free it only after disposing the returned Bitmap. A missing
    ''' file returns Nothing and leaves outPuntero untouched.
    ''' </summary>
    Public Shared Function PreloadPngToBitmap(ByVal path As String, ByRef outPuntero As IntPtr) As Bitmap
        If Not System.IO.File.Exists(path) Then Return Nothing

        Using bmp As New Bitmap(path)
            Dim rect As New Rectangle(0, 0, bmp.Width, bmp.Height)
            Dim dataBmp As BitmapData = bmp.LockBits(rect, Imaging.ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Try
                ' For a 100x50 image at 32 bpp the stride is 400, giving 20,000 bytes.
                Dim bytes As Integer = dataBmp.Stride * bmp.Height
                outPuntero = Marshal.AllocHGlobal(bytes)
                Dim rgbValues(bytes - 1) As Byte
                ' Copies the data in two steps, from the locked bits into a managed array and then
                ' into the unmanaged block.
                Marshal.Copy(dataBmp.Scan0, rgbValues, 0, bytes)
                Marshal.Copy(rgbValues, 0, outPuntero, bytes)
                Return New Bitmap(bmp.Width, bmp.Height, dataBmp.Stride, PixelFormat.Format32bppArgb, outPuntero)
            Catch
                If outPuntero <> IntPtr.Zero Then Marshal.FreeHGlobal(outPuntero)
                Return Nothing
            Finally
                ' Runs after the returned Bitmap is built, so the source stays locked for the
                ' whole copy, on success and on failure alike.
                bmp.UnlockBits(dataBmp)
            End Try
        End Using
    End Function

    Public Function PreLoadImages()
        ' Reads the embedded font resource into unmanaged CoTaskMem and registers it with
        ' FontEngraved. FontEngraved must already be assigned before this runs, and this method
        ' does not free the block.
        Dim ByteArray As Byte() = My.Resources.rwr
        FontEngravedLenght = My.Resources.rwr.Length
        Dim MIPTRVAR As IntPtr = Marshal.AllocCoTaskMem(FontEngravedLenght)
        Marshal.Copy(ByteArray, 0, MIPTRVAR, FontEngravedLenght)
        FontEngraved.AddMemoryFont(MIPTRVAR, FontEngravedLenght)

    End Function

    Public Function GetImageFromMemory()

    End Function

    Public Sub Refresh_Skin_Per_BottomPnl()
        ' SizeHasChanged runs first, before any skin-dependent change.
        SizeHasChanged()
        If MySkin.SkinName = Skinning.SkinManager.skn_e_SkinName.None Then
            Panel19.BackgroundImage = Nothing
            Panel13.Visible = True
            ' With no skin, standard tab drawing and a null Region bring back the normal tab
            ' headers.
            MaterialTabs.DrawMode = TabDrawMode.Normal
            MaterialTabs.Region = Nothing

            MLBL_Info_1.ForeColor = Color.Black
            Lbl_Hiddens.ForeColor = Color.Black
            TPInfo.BackgroundImage = Nothing
        Else
            Panel13.Visible = False
            MaterialTabs.DrawMode = TabDrawMode.OwnerDrawFixed
            ' The clip uses TPInfo's bounds, which are relative to MaterialTabs, so owner-drawn
            ' tabs show only the page area and hide the tab strip around it.
            MaterialTabs.Region = New Region(New RectangleF(TPInfo.Left, TPInfo.Top, TPInfo.Width, TPInfo.Height))
            TPInfo.BackgroundImageLayout = ImageLayout.Stretch
            ' The path is built from the enum name, for example skins/White16_10/Panel19.png.
            ' Image.FromFile throws if the file is missing, and nothing here catches it.
            TPInfo.BackgroundImage = Image.FromFile(Windows.Forms.Application.StartupPath & "/skins/" & System.Enum.GetName(GetType(Skinning.SkinManager.skn_e_SkinName), MySkin.SkinName) & "/Panel19.png")
            MLBL_Info_1.ForeColor = Color.WhiteSmoke
            Lbl_Hiddens.ForeColor = Color.WhiteSmoke

        End If
    End Sub

    Public Sub SetDCBackgrounds()
        Try
            ' The loop variable shadows the DeviceCell field. Each control in FLP_DriveList is
            ' cast to DeviceCell, and a failed cast or a missing DC.gif ends the loop inside the
            ' empty Catch. This method reads CurrentSkin, not MySkin.SkinName.
            For Each DeviceCell As DeviceCell In FLP_DriveList.Controls
                DeviceCell.BackgroundImage = Image.FromFile(Windows.Forms.Application.StartupPath & "/skins/" & System.Enum.GetName(GetType(Skinning.SkinManager.skn_e_SkinName), CurrentSkin) & "/DC.gif")
                ' Sits inside the loop, so the window is maximized only when at least one cell
                ' exists.
                If CurrentSkin = Skinning.SkinManager.skn_e_SkinName.White16_10 Then Me.WindowState = FormWindowState.Maximized
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Sub OLD_SetGridSkin(ByVal Skin As Boolean)
        If Skin Then
            ' Header colours apply only when EnableHeadersVisualStyles is False. This variant
            ' styles the column headers only; SetGridSkin also styles the row headers.
            DGV_L.EnableHeadersVisualStyles = False
            DGV_L.BackgroundColor = Color.FromArgb(30, 24, 18)
            DGV_L.DefaultCellStyle.BackColor = Color.FromArgb(41, 34, 26)
            DGV_L.DefaultCellStyle.ForeColor = Color.FromArgb(235, 220, 200)
            DGV_L.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(35, 29, 22)
            DGV_L.AlternatingRowsDefaultCellStyle.ForeColor = Color.FromArgb(235, 220, 200)
            DGV_L.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(56, 45, 34)
            DGV_L.ColumnHeadersDefaultCellStyle.ForeColor = Color.FromArgb(240, 230, 210)
            DGV_L.GridColor = Color.FromArgb(65, 52, 40)
            DGV_L.DefaultCellStyle.SelectionBackColor = Color.FromArgb(85, 68, 51)
            DGV_L.DefaultCellStyle.SelectionForeColor = Color.White
        Else
            DGV_L.EnableHeadersVisualStyles = True
            DGV_L.BackgroundColor = Color.DarkGray
            DGV_L.DefaultCellStyle.BackColor = Color.White
            DGV_L.DefaultCellStyle.ForeColor = Color.Black
            DGV_L.AlternatingRowsDefaultCellStyle.BackColor = Color.White
            DGV_L.AlternatingRowsDefaultCellStyle.ForeColor = Color.Black
            DGV_L.ColumnHeadersDefaultCellStyle.BackColor = SystemColors.Control
            DGV_L.ColumnHeadersDefaultCellStyle.ForeColor = SystemColors.WindowText
            DGV_L.GridColor = Color.FromArgb(224, 224, 224)
            DGV_L.DefaultCellStyle.SelectionBackColor = SystemColors.Highlight
            DGV_L.DefaultCellStyle.SelectionForeColor = SystemColors.HighlightText
        End If
        DGV_L.Refresh()
    End Sub

    Public Sub SetGridSkin(ByVal Skin As Boolean)
        If Skin Then
            ' Dark brown palette. Rows alternate between two shades, and the selection colour also
            ' applies to the row headers.
            DGV_L.EnableHeadersVisualStyles = False
            DGV_L.BackgroundColor = Color.FromArgb(30, 24, 18)
            DGV_L.DefaultCellStyle.BackColor = Color.FromArgb(41, 34, 26)
            DGV_L.DefaultCellStyle.ForeColor = Color.FromArgb(235, 220, 200)
            DGV_L.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(35, 29, 22)
            DGV_L.AlternatingRowsDefaultCellStyle.ForeColor = Color.FromArgb(235, 220, 200)
            DGV_L.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(56, 45, 34)
            DGV_L.ColumnHeadersDefaultCellStyle.ForeColor = Color.FromArgb(240, 230, 210)
            DGV_L.RowHeadersDefaultCellStyle.BackColor = Color.FromArgb(56, 45, 34)
            DGV_L.RowHeadersDefaultCellStyle.ForeColor = Color.FromArgb(240, 230, 210)
            DGV_L.RowHeadersDefaultCellStyle.SelectionBackColor = Color.FromArgb(85, 68, 51)
            DGV_L.GridColor = Color.FromArgb(65, 52, 40)
            DGV_L.DefaultCellStyle.SelectionBackColor = Color.FromArgb(85, 68, 51)
            DGV_L.DefaultCellStyle.SelectionForeColor = Color.White
        Else
            ' Restores the default look that follows the system colours, including the row
            ' headers.
            DGV_L.EnableHeadersVisualStyles = True
            DGV_L.BackgroundColor = Color.DarkGray
            DGV_L.DefaultCellStyle.BackColor = Color.White
            DGV_L.DefaultCellStyle.ForeColor = Color.Black
            DGV_L.AlternatingRowsDefaultCellStyle.BackColor = Color.White
            DGV_L.AlternatingRowsDefaultCellStyle.ForeColor = Color.Black
            DGV_L.ColumnHeadersDefaultCellStyle.BackColor = SystemColors.Control
            DGV_L.ColumnHeadersDefaultCellStyle.ForeColor = SystemColors.WindowText
            DGV_L.RowHeadersDefaultCellStyle.BackColor = SystemColors.Control
            DGV_L.RowHeadersDefaultCellStyle.ForeColor = SystemColors.WindowText
            DGV_L.RowHeadersDefaultCellStyle.SelectionBackColor = SystemColors.Highlight
            DGV_L.GridColor = Color.FromArgb(224, 224, 224)
            DGV_L.DefaultCellStyle.SelectionBackColor = SystemColors.Highlight
            DGV_L.DefaultCellStyle.SelectionForeColor = SystemColors.HighlightText
        End If
        ' Refresh forces a repaint so the new styles show at once.
        DGV_L.Refresh()
    End Sub

    Public Sub SetSkinTPBench()
        If MySkin.SkinName = Skinning.SkinManager.skn_e_SkinName.None Then

            TPBench.BackgroundImage = Nothing
            Pnl_BENCH_Detail_Top.BackgroundImage = Nothing
            MaterialLabel9.UseCompatibleTextRendering = False
            MaterialLabel9.ForeColor = Color.Black
            Chk_Bench_Realtime.UseCompatibleTextRendering = False
            Chk_Bench_Realtime.ForeColor = Color.Black
            LnkLbl_PresetEditor.ForeColor = Color.Black
            LnkLbl_PresetEditor.LinkColor = Color.Black
            Label23.ForeColor = Color.Black
            Label22.ForeColor = Color.Black
            Label25.ForeColor = Color.Black
            Label26.ForeColor = Color.Black
            Label27.ForeColor = Color.Black
            Lbl_ChartSelector.ForeColor = Color.Black
            CMB_Drives.ForeColor = Color.Black
            CMB_Size.ForeColor = Color.Black
            CMB_Queue.ForeColor = Color.Black
            CMB_Threads.ForeColor = Color.Black
            CMB_Cores.ForeColor = Color.Black
            CMB_ChartModel.ForeColor = Color.Black
            CMB_Drives.Lbl_Text.UseCompatibleTextRendering = False
            CMB_Size.Lbl_Text.UseCompatibleTextRendering = False
            CMB_Queue.Lbl_Text.UseCompatibleTextRendering = False
            CMB_Threads.Lbl_Text.UseCompatibleTextRendering = False
            CMB_Cores.Lbl_Text.UseCompatibleTextRendering = False
            CMB_ChartModel.Lbl_Text.UseCompatibleTextRendering = False
            SetGridSkin(False)
            ' TryCast returns Nothing if column 10 is not a link column, and setting LinkColor
            ' then throws. Column 10 must stay the link column.
            TryCast(DGV_L.Columns(10), DataGridViewLinkColumn).LinkColor = Color.Black

        Else
            ' Called before any control is given EngravedFont below.
            SetCustomFonts()

            TPBench.BackgroundImageLayout = ImageLayout.Stretch
            TPBench.BackgroundImage = Bitmap.FromFile(Windows.Forms.Application.StartupPath & "/skins/" & System.Enum.GetName(GetType(Skinning.SkinManager.skn_e_SkinName), MySkin.SkinName) & "/TPBench.png")
            Pnl_BENCH_Detail_Top.BackgroundImage = Image.FromFile(Windows.Forms.Application.StartupPath & "/skins/" & System.Enum.GetName(GetType(Skinning.SkinManager.skn_e_SkinName), MySkin.SkinName) & "/Pnl_BENCH_Detail_Top.png")
            Pnl_BENCH_Detail_Top.BackgroundImageLayout = ImageLayout.Stretch
            ' Compatible (GDI+) text rendering is turned on wherever EngravedFont is used, because
            ' the font comes from a PrivateFontCollection.
            MaterialLabel9.UseCompatibleTextRendering = True
            MaterialLabel9.Font = EngravedFont
            MaterialLabel9.ForeColor = Color.AntiqueWhite
            Chk_Bench_Realtime.UseCompatibleTextRendering = True
            Chk_Bench_Realtime.Font = EngravedFont
            Chk_Bench_Realtime.BackColor = Color.Transparent
            Chk_Bench_Realtime.ForeColor = Color.White
            ' Turning off visual-style back colour lets the Transparent back colour show the panel
            ' image behind the checkbox.
            Chk_Bench_Realtime.UseVisualStyleBackColor = False
            LnkLbl_PresetEditor.ForeColor = Color.AntiqueWhite
            LnkLbl_PresetEditor.LinkColor = Color.AntiqueWhite
            Label23.ForeColor = Color.AntiqueWhite
            Label22.ForeColor = Color.AntiqueWhite
            Label25.ForeColor = Color.AntiqueWhite
            Label26.ForeColor = Color.AntiqueWhite
            Label27.ForeColor = Color.AntiqueWhite
            Lbl_ChartSelector.ForeColor = Color.AntiqueWhite
            CMB_Drives.Lbl_Text.UseCompatibleTextRendering = True
            CMB_Drives.Lbl_Text.Font = EngravedFont
            CMB_Drives.ForeColor = Color.White
            CMB_Size.Lbl_Text.UseCompatibleTextRendering = True
            CMB_Size.Lbl_Text.Font = EngravedFont
            CMB_Size.ForeColor = Color.White
            CMB_Queue.Lbl_Text.UseCompatibleTextRendering = True
            CMB_Queue.Lbl_Text.Font = EngravedFont
            CMB_Queue.ForeColor = Color.White
            CMB_Threads.Lbl_Text.UseCompatibleTextRendering = True
            CMB_Threads.Lbl_Text.Font = EngravedFont
            CMB_Threads.ForeColor = Color.White
            CMB_Cores.Lbl_Text.UseCompatibleTextRendering = True
            CMB_Cores.Lbl_Text.Font = EngravedFont
            CMB_Cores.ForeColor = Color.White
            CMB_ChartModel.Lbl_Text.UseCompatibleTextRendering = True
            CMB_ChartModel.Lbl_Text.Font = EngravedFont
            CMB_ChartModel.ForeColor = Color.White
            SetGridSkin(True)
            TryCast(DGV_L.Columns(10), DataGridViewLinkColumn).LinkColor = Color.White

        End If
    End Sub
End Class
