' Displays one storage device by filling labels, a usage bar and a knob picture from a Disk passed
' to the constructor. The parseCapacity helpers turn byte counts into short text, choosing a
' power-of-1000 unit from the digit count. parseFF turns form-factor codes into three-letter
' labels. UpdateKnob takes one 128-pixel frame from the stripImage strip by index and shows it at
' 48×48 in KNOB. The constructor calls InitializeComponent first, then builds the strike and
' normal fonts that later steps give to labels.
Imports System.IO
Imports BenchData
Imports System.Drawing.Drawing2D

Public Class DeviceCell
    ''' <summary>
    ''' Width and height in pixels of each frame in stripImage; frames are stacked vertically, so
    ''' frame n starts at y = n × KNOB_SIZE.
    ''' </summary>
    Private Const KNOB_SIZE As Integer = 128
    Public Property DSD As Disk
    Public Function parseCapacity(Capacity As Long) As String
        ' The unit is chosen from the digit count minus one, so 1,000,000 (7 digits) has order 6
        ' and is shown in MB.
        Dim OrderOfMagnitude As Int16 = Capacity.ToString.Length - 1
        If OrderOfMagnitude >= 15 Then 'AQUI EMPIEZAN LOS PETABYTES
            ' The "/" here is floating-point division, and storing it in Int16 rounds half to
            ' even, so 1,500,000,000 gives 1.5, then 2, shown as "2 G.".
            Dim num As Int16 = Capacity / 1000000000000000
            parseCapacity = num & " " & "PB"
        ElseIf OrderOfMagnitude >= 12 Then 'AQUI EMPIEZAN LOS TERABYTES
            Dim Num As Int16 = Capacity / 1000000000000
            parseCapacity = Num & " " & "TB"
        ElseIf OrderOfMagnitude >= 9 Then 'AQUI EMPIEZAN LOS Gigabytes
            Dim num As Int16 = Capacity / 1000000000
            parseCapacity = num & " " & "G."
        ElseIf OrderOfMagnitude >= 6 Then 'AQUI EMPIEZAN LOS MEGABYTES
            Dim num As Int16 = Capacity / 1000000
            parseCapacity = num & " " & "MB"
        ElseIf OrderOfMagnitude >= 3 Then
            Dim num As Int32 = Capacity / 1000
            parseCapacity = num & " " & "KB"
        ElseIf OrderOfMagnitude >= 1 Then
            Dim num As Int32 = Capacity
            parseCapacity = num & " " & "Byte"
        ElseIf Capacity >= 0 Then
            parseCapacity = Capacity & " " & "Byte"
        Else
            Return ("Some Bites")
        End If

    End Function
    Public Function parseCapacity2Digits(Capacity As Long) As String
        Dim OrderOfMagnitude As Int16 = Capacity.ToString.Length - 1
        If OrderOfMagnitude >= 15 Then 'AQUI EMPIEZAN LOS PETABYTES
            ' Each unit divides to a Double and formats it with two decimals and a dot separator
            ' whatever the culture, so 1,500,000,000 gives "1.50 G.".
            parseCapacity2Digits = (Capacity / 1000000000000000).ToString("F2", System.Globalization.CultureInfo.InvariantCulture) & " " & "PB"
        ElseIf OrderOfMagnitude >= 12 Then 'AQUI EMPIEZAN LOS TERABYTES
            parseCapacity2Digits = (Capacity / 1000000000000).ToString("F2", System.Globalization.CultureInfo.InvariantCulture) & " " & "TB"
        ElseIf OrderOfMagnitude >= 9 Then  'AQUI EMPIEZAN LOS Gigabytes
            parseCapacity2Digits = (Capacity / 1000000000).ToString("F2", System.Globalization.CultureInfo.InvariantCulture) & " " & "G."
        ElseIf OrderOfMagnitude >= 6 Then  'AQUI EMPIEZAN LOS MEGABYTES
            parseCapacity2Digits = (Capacity / 1000000).ToString("F2", System.Globalization.CultureInfo.InvariantCulture) & " " & "MB"
        ElseIf OrderOfMagnitude >= 3 Then
            parseCapacity2Digits = (Capacity / 1000).ToString("F2", System.Globalization.CultureInfo.InvariantCulture) & " " & "KB"
        ElseIf OrderOfMagnitude >= 1 Then
            ' Below 1000 bytes the Long itself is formatted, so 12 gives "12.00 Byte".
            parseCapacity2Digits = Capacity.ToString("F2", System.Globalization.CultureInfo.InvariantCulture) & " " & "Byte"
        ElseIf Capacity >= 0 Then
            parseCapacity2Digits = Capacity.ToString("F2", System.Globalization.CultureInfo.InvariantCulture) & " " & "Byte"
        Else
            Return ("Bits")
        End If

    End Function
    ''' <summary>
    ''' Returns "1" followed by (digit difference + 4) zeros when the two values have different
    ''' digit counts, otherwise "1". Example: 1000 (4 digits) against 12 (2 digits) gives 2 + 4
    ''' zeros, "1000000".
    ''' </summary>
    Public Function GetMeasureMultiplier(CapacityTotal As Long, CapcityToMeasure As Long) As String

        Dim b1 As Int16 = CapacityTotal.ToString.Length
        Dim b2 As Int16 = CapcityToMeasure.ToString.Length
        Dim Exponent As Decimal = 1
        Try
            Dim exp1 As String = ""
            Dim Diference As Int16 = b1 - b2
            ' If the measured value has more digits, the loop runs no times, yet the four zeros
            ' are still added, giving "10000".
            If Diference <> 0 Then
                For i As Integer = 0 To b1 - b2 - 1
                    exp1 += "0"
                Next
                exp1 += "0000"
            End If
            ' Any exception leaves Exponent at 1, so "1" is returned.
            If exp1 <> "" Then Exponent = CDec(CStr(1) & exp1)
        Catch ex As Exception

        End Try

        Return CStr(Exponent)
    End Function
    ''' <summary>
    ''' Codes 0 through 10 map to labels; any other code leaves the return value Nothing.
    ''' </summary>
    Public Function parseFF(FF_ID As Int16) As String
        If FF_ID = 0 Then 'UNKNOWN
            parseFF = "NDF"
        ElseIf FF_ID = 1 Then '3 1/2 
            parseFF = "3.5"
        ElseIf FF_ID = 2 Then ' 2 ½ inch
            parseFF = "2.5"
        ElseIf FF_ID = 3 Then ' 1.8 inch 
            parseFF = "1.8"
        ElseIf FF_ID = 4 Then ' Less than 1.8 inch
            parseFF = "18L"
        ElseIf FF_ID = 5 Then ' Embedded flash device
            parseFF = "EMB"
        ElseIf FF_ID = 6 Then '  on a memory card
            parseFF = "MMC"
        ElseIf FF_ID = 7 Then ' ata
            parseFF = "ATA"
        ElseIf FF_ID = 8 Then
            parseFF = "M.2"
        ElseIf FF_ID = 9 Then ' PCI
            parseFF = "PCI"
        ElseIf FF_ID = 10 Then '  DIM
            parseFF = "DIM"
        End If

    End Function
    Public Sub UpdateKnob(index As Integer)
        Dim iSize As Integer = KNOB_SIZE
        ' There are 51 frames (0 to 50), so an index from 0 to 100 percent halved selects one;
        ' out-of-range indexes are clamped to the ends.
        Dim num_states As Integer = 51
        If index < 0 Then index = 0
        If index >= num_states Then index = num_states - 1

        Dim fs As New FileStream(String.Format("{0}{1}", System.AppDomain.CurrentDomain.BaseDirectory, "inc/im/knob_128.png"), FileMode.Open, FileAccess.Read)
        Dim myBitmap As New Bitmap(fs)

        Dim myimg As Image
        Using g = Graphics.FromImage(myBitmap)
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.PixelOffsetMode = PixelOffsetMode.HighQuality
            g.SmoothingMode = SmoothingMode.HighQuality
            ' Selects frame "index" from the vertical strip and draws it scaled into the top-left
            ' 48×48 of the bitmap loaded from file.
            Dim sourceR As New Rectangle(0, index * iSize, iSize, iSize)
            Dim desRectangule As New Rectangle(0, 0, 48, 48)
            g.DrawImage(stripImage, desRectangule, sourceR, GraphicsUnit.Pixel)
        End Using
        myimg = Image.FromStream(fs)
        KNOB.Image = myBitmap
        myimg.Dispose()
    End Sub
    Public Sub New(DData As BenchData.Disk, Optional ByKind As BenchData.DriveCollectionBase.StorageDeviceBy = BenchData.DriveCollectionBase.StorageDeviceBy.PhysicalDriveIndex)
        InitializeComponent()
        DSD = DData
        FontNormal = New System.Drawing.Font(Me.Lbl_RMV.Font, FontStyle.Regular)
        FontStrike = New System.Drawing.Font(Me.Lbl_RMV.Font, FontStyle.Strikeout)
        Dim separator As String = ""
        ' Pads the drive index so up to three digits line up: "5" gets four spaces, "12" two,
        ' "123" none.
        For i As Byte = 1 To 3 - (DData.dsd_PhysicalDriveIndex.ToString.Length)
            separator += "  "
        Next
        Lbl_Group1_Left.Text = separator & CStr((DData.dsd_PhysicalDriveIndex))
        Lbl_Group2_Left.Text = DData.dsd_SerialNumber

        Try
            Dim Used As Integer

            ' A zero size skips the division and shows frame 0. Otherwise the percent used is
            ' halved, so 120 used of 500 is 24%, frame 12.
            If DData.dsd_PhysicallyDiskSize = 0 Then UpdateKnob(0) Else UpdateKnob(CInt(CInt((DData.dsd_PhysicallyUsedSpaces / DData.dsd_PhysicallyDiskSize) * 100) / 2))

            If DData.dsd_PhysicallyDiskSize > 0 And DData.dsd_PhysicallyUsedSpaces > 0 Then
                Dim PicWidth As Integer = Pic_BAR_UsedSpace.Width 'NUMERO GRANDE EN REFERENCIA
                Dim Base As String = CStr(DData.dsd_PhysicallyUsedSpaces)
                ' The percentage used, rounded up so that any used space shows. Example: 120,000,000,000
                ' used of 500,000,000,000 gives 24, and the bar is 8 pixels wide.
                Used = CInt(Math.Ceiling(Base * 100 / DData.dsd_PhysicallyDiskSize))
                If Used = 0 Then Used = 77
                Pic_BAR_UsedSpace.Width = CInt(Used / 3)
                ' The Left edge moves by the same amount as the width, so the bar grows leftward
                ' with its right edge fixed.
                Pic_BAR_UsedSpace.Left = CInt(Pic_BAR_UsedSpace.Left - (Used / 3))
            Else
                Pic_BAR_UsedSpace.Width = 0
            End If
            Lbl_Group2_Right.Text = parseCapacity(DData.dsd_PhysicallyDiskSize)
            ' Free space is the size minus used space, each shown through parseCapacity.
            Lbl_Group2_Right_Bottom.Text = "  U:" & parseCapacity(DData.dsd_PhysicallyUsedSpace) & " F:" & parseCapacity(DData.dsd_PhysicallyDiskSize - DData.dsd_PhysicallyUsedSpace)
            Lbl_Gorup3.Text = DData.dsd_Vendor.Replace("(", "") & " " & DData.dsd_Product

            ' Non-removable devices get their removable label greyed and struck through.
            If Not DData.dsd_STORAGE_DEVICE_DESCRIPTOR.RemovableMedia Then
                Lbl_RMV.BackColor = Color.FromArgb(83, 83, 83)
                Lbl_RMV.Font = FontStrike
            End If

            'Agregar la forma fisica del dispositivo:
            Lbl_FormFactor.Text = parseFF(DData.dsd_STORAGE_DEVICE_FORM_FACTOR)

            If Not IsNothing(DData.dsd_LogicalVolumes) Then
                Lbl_Volumes.Text = "LV" & CStr(DData.dsd_LogicalVolumes.Count)
            Else
                'directamente no tiene volumenes logicos !Aviso!
                Lbl_Volumes.Text = "LVN"
                Lbl_Volumes.Font = FontStrike
                Lbl_Volumes.BackColor = Color.FromArgb(83, 83, 83)
            End If

            If Not IsNothing(DData.dsd_LogicalVolumes) Then
                Lbl_Volumes.Text = "LV" & CStr(DData.dsd_LogicalVolumes.Count)
            Else
                'directamente no tiene volumenes logicos !Aviso!
                Lbl_Volumes.Text = "LVN"
                Lbl_Volumes.Font = FontStrike
                Lbl_Volumes.BackColor = Color.FromArgb(83, 83, 83)
            End If

            Dim VPcount As Integer = 0
            ' A device with no logical volumes counts no partitions.
            For Each Volume As Disk.dsd_LogicalVolumen In If(DData.dsd_LogicalVolumes, New List(Of Disk.dsd_LogicalVolumen))
                VPcount += Volume.LogicalVolumePartitions.Count
            Next
            Lbl_Partitions.Text = "VP" & CStr(VPcount)

            Dim Letras As String = ""
            For Each letra As Char In DData.dsd_DriveLettersByPhysicalDevice
                Letras += letra
            Next

            ' More than two letters are cut to two plus "+", so "CDE" shows "CD+". Shorter strings
            ' are padded with spaces so one or two letters line up.
            If Letras.Count > 2 Then
                Letras = Letras.Substring(0, 2) & "+"
            ElseIf Letras.Count = 2 Then
                Letras = "   " & Letras
            ElseIf Letras.Count = 1 Then
                Letras = "    " & Letras
            End If
            Lbl_Letters.Text = Letras
            'AhoraEnla Etiqueta de Factor de Forma'
            Lbl_FormFactor.Text = System.Enum.GetName(GetType(Disk.STORAGE_DEVICE_FORM_FACTOR), (DData.dsd_STORAGE_DEVICE_FORM_FACTOR)).Replace("FormFactor", "").Replace("_", ".")
        Catch ex As Exception
            ' Any exception here, including a failed file open in UpdateKnob, shows one message.
            ' Labels not yet reached keep their designer values.
            MsgBox("Some error in some of their drives. App may not work.")
        End Try

    End Sub

    ''' <summary>
    ''' Built in the constructor from Lbl_RMV's font. The strike version marks labels for a missing
    ''' property.
    ''' </summary>
    Public FontStrike As System.Drawing.Font
    Public FontNormal As System.Drawing.Font

    ''' <summary>
    ''' Vertical strip of knob frames read by UpdateKnob; it is loaded when the object is created.
    ''' </summary>
    Private stripImage As Bitmap = My.Resources.Bluesbreaker_128
End Class
