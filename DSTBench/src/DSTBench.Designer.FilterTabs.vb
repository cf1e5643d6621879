Partial Class DSTBench
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DSTBench))
        Me.Btn_ListDrives_Collapse.UseVisualStyleBackColor = False
        Me.tiHideMGridScrollBar.Interval = 6666
        Me.CTCTop.AllowDrop = True
        Me.CTCTop.Controls.Add(Me.TabPageMediumType)
        Me.CTCTop.Controls.Add(Me.TabPageFormFactor)
        Me.CTCTop.Controls.Add(Me.TabPageBusType)
        Me.CTCTop.Controls.Add(Me.TabPageDeviceNumber)
        Me.CTCTop.Controls.Add(Me.TabPageLogicalVolume)
        Me.CTCTop.Controls.Add(Me.TabPagePartition)
        Me.CTCTop.Controls.Add(Me.TabPageLetter)
        Me.CTCTop.Controls.Add(Me.TabPageSearch)
        Me.CTCTop.Controls.Add(Me.TabPageNetwork)
        Me.CTCTop.Controls.Add(Me.TabPageCMD)
        Me.CTCTop.Controls.Add(Me.TabPageCFG)
        Me.CTCTop.DisplayStyleProvider.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.CTCTop.DisplayStyleProvider.BorderColorHot = System.Drawing.SystemColors.ControlDark
        Me.CTCTop.DisplayStyleProvider.CloserColor = System.Drawing.Color.DarkGray
        Me.CTCTop.DisplayStyleProvider.FocusTrack = True
        Me.CTCTop.DisplayStyleProvider.HotTrack = True
        Me.CTCTop.DisplayStyleProvider.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CTCTop.DisplayStyleProvider.Opacity = 1!
        Me.CTCTop.DisplayStyleProvider.Overlap = 0
        Me.CTCTop.DisplayStyleProvider.Padding = New System.Drawing.Point(6, 3)
        Me.CTCTop.DisplayStyleProvider.Radius = 2
        Me.CTCTop.DisplayStyleProvider.ShowTabCloser = False
        Me.CTCTop.DisplayStyleProvider.TextColor = System.Drawing.SystemColors.ControlText
        Me.CTCTop.DisplayStyleProvider.TextColorDisabled = System.Drawing.SystemColors.ControlDark
        Me.CTCTop.DisplayStyleProvider.TextColorSelected = System.Drawing.SystemColors.ControlText
        Me.CTCTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.CTCTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.857143!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CTCTop.HotTrack = True
        Me.CTCTop.ImageList = Me.ImageListTapControlTop
        Me.CTCTop.Location = New System.Drawing.Point(0, 0)
        Me.CTCTop.Margin = New System.Windows.Forms.Padding(0)
        Me.CTCTop.Name = "CTCTop"
        Me.CTCTop.SelectedIndex = 0
        Me.CTCTop.Size = New System.Drawing.Size(1268, 138)
        Me.CTCTop.TabIndex = 2
        '
        'TabPageMediumType
        '
        Me.TabPageMediumType.Controls.Add(Me.TabPageMediumType_FlowLayoutPanel)
        Me.TabPageMediumType.Controls.Add(Me.TabPageMediumType_PanelRight)
        Me.TabPageMediumType.ImageIndex = 6
        Me.TabPageMediumType.Location = New System.Drawing.Point(4, 49)
        Me.TabPageMediumType.Name = "TabPageMediumType"
        Me.TabPageMediumType.Size = New System.Drawing.Size(1260, 85)
        Me.TabPageMediumType.TabIndex = 11
        Me.TabPageMediumType.Text = "Medium Type"
        Me.TabPageMediumType.UseVisualStyleBackColor = True
        '
        'TabPageMediumType_FlowLayoutPanel
        '
        Me.TabPageMediumType_FlowLayoutPanel.AutoScroll = True
        Me.TabPageMediumType_FlowLayoutPanel.BackgroundImage = My.Resources.Resources.bgp1
        Me.TabPageMediumType_FlowLayoutPanel.Controls.Add(Me.MediumTypeButton0)
        Me.TabPageMediumType_FlowLayoutPanel.Controls.Add(Me.MediumTypeButton1)
        Me.TabPageMediumType_FlowLayoutPanel.Controls.Add(Me.MediumTypeButton2)
        Me.TabPageMediumType_FlowLayoutPanel.Controls.Add(Me.MediumTypeButton3)
        Me.TabPageMediumType_FlowLayoutPanel.Controls.Add(Me.MediumTypeButton4)
        Me.TabPageMediumType_FlowLayoutPanel.Controls.Add(Me.MediumTypeButton5)
        Me.TabPageMediumType_FlowLayoutPanel.Controls.Add(Me.MediumTypeButton6)
        Me.TabPageMediumType_FlowLayoutPanel.Controls.Add(Me.SmptButton7)
        Me.TabPageMediumType_FlowLayoutPanel.Controls.Add(Me.SmptButton8)
        Me.TabPageMediumType_FlowLayoutPanel.Controls.Add(Me.SmptButton240)
        Me.TabPageMediumType_FlowLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPageMediumType_FlowLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.TabPageMediumType_FlowLayoutPanel.Name = "TabPageMediumType_FlowLayoutPanel"
        Me.TabPageMediumType_FlowLayoutPanel.Size = New System.Drawing.Size(1086, 85)
        Me.TabPageMediumType_FlowLayoutPanel.TabIndex = 36
        Me.TabPageMediumType_FlowLayoutPanel.WrapContents = False
        '
        'TabPageMediumType_PanelRight
        '
        Me.TabPageMediumType_PanelRight.BackColor = System.Drawing.Color.Transparent
        Me.TabPageMediumType_PanelRight.BackgroundImage = My.Resources.Resources.bgp1
        Me.TabPageMediumType_PanelRight.Controls.Add(Me.Lnk_Clear_MediumType)
        Me.TabPageMediumType_PanelRight.Controls.Add(Me.Lnk_Reload_MediumType)
        Me.TabPageMediumType_PanelRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.TabPageMediumType_PanelRight.Location = New System.Drawing.Point(1086, 0)
        Me.TabPageMediumType_PanelRight.Name = "TabPageMediumType_PanelRight"
        Me.TabPageMediumType_PanelRight.Size = New System.Drawing.Size(174, 85)
        Me.TabPageMediumType_PanelRight.TabIndex = 35
        '
        'Lnk_Clear_MediumType
        '
        Me.Lnk_Clear_MediumType.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Lnk_Clear_MediumType.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lnk_Clear_MediumType.LinkColor = System.Drawing.Color.SlateGray
        Me.Lnk_Clear_MediumType.Location = New System.Drawing.Point(0, 36)
        Me.Lnk_Clear_MediumType.Name = "Lnk_Clear_MediumType"
        Me.Lnk_Clear_MediumType.Size = New System.Drawing.Size(174, 36)
        Me.Lnk_Clear_MediumType.TabIndex = 14
        Me.Lnk_Clear_MediumType.TabStop = True
        Me.Lnk_Clear_MediumType.Text = "Clear Filter"
        Me.Lnk_Clear_MediumType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lnk_Reload_MediumType
        '
        Me.Lnk_Reload_MediumType.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Lnk_Reload_MediumType.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lnk_Reload_MediumType.LinkColor = System.Drawing.Color.SlateGray
        Me.Lnk_Reload_MediumType.Location = New System.Drawing.Point(0, 0)
        Me.Lnk_Reload_MediumType.Name = "Lnk_Reload_MediumType"
        Me.Lnk_Reload_MediumType.Size = New System.Drawing.Size(174, 36)
        Me.Lnk_Reload_MediumType.TabIndex = 10
        Me.Lnk_Reload_MediumType.TabStop = True
        Me.Lnk_Reload_MediumType.Text = "Reload / Scan All"
        Me.Lnk_Reload_MediumType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPageFormFactor
        '
        Me.TabPageFormFactor.Controls.Add(Me.FlowLayoutPanel3)
        Me.TabPageFormFactor.Controls.Add(Me.Panel27)
        Me.TabPageFormFactor.ImageIndex = 8
        Me.TabPageFormFactor.Location = New System.Drawing.Point(4, 33)
        Me.TabPageFormFactor.Name = "TabPageFormFactor"
        Me.TabPageFormFactor.Size = New System.Drawing.Size(192, 63)
        Me.TabPageFormFactor.TabIndex = 8
        Me.TabPageFormFactor.Tag = "https://learn.microsoft.com/en-us/windows/win32/api/winioctl/ne-winioctl-storage_" &
    "device_form_factor"
        Me.TabPageFormFactor.Text = "Form Factor      "
        Me.TabPageFormFactor.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoScroll = True
        Me.FlowLayoutPanel3.BackgroundImage = CType(resources.GetObject("FlowLayoutPanel3.BackgroundImage"), System.Drawing.Image)
        Me.FlowLayoutPanel3.Controls.Add(Me.FormFactorButton0)
        Me.FlowLayoutPanel3.Controls.Add(Me.FormFactorButton1)
        Me.FlowLayoutPanel3.Controls.Add(Me.FormFactorButton2)
        Me.FlowLayoutPanel3.Controls.Add(Me.FormFactorButton3)
        Me.FlowLayoutPanel3.Controls.Add(Me.FormFactorButton4)
        Me.FlowLayoutPanel3.Controls.Add(Me.FormFactorButton5)
        Me.FlowLayoutPanel3.Controls.Add(Me.FormFactorButton6)
        Me.FlowLayoutPanel3.Controls.Add(Me.FormFactorButton7)
        Me.FlowLayoutPanel3.Controls.Add(Me.FormFactorButton8)
        Me.FlowLayoutPanel3.Controls.Add(Me.FormFactorButton9)
        Me.FlowLayoutPanel3.Controls.Add(Me.FormFactorButton10)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(18, 63)
        Me.FlowLayoutPanel3.TabIndex = 37
        Me.FlowLayoutPanel3.WrapContents = False
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.Color.Transparent
        Me.Panel27.BackgroundImage = My.Resources.Resources.bgp1
        Me.Panel27.Controls.Add(Me.Lnk_Clear_FormFactor)
        Me.Panel27.Controls.Add(Me.Lnk_Reload_FormFactor)
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel27.Location = New System.Drawing.Point(18, 0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(174, 63)
        Me.Panel27.TabIndex = 36
        '
        'Lnk_Clear_FormFactor
        '
        Me.Lnk_Clear_FormFactor.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Lnk_Clear_FormFactor.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lnk_Clear_FormFactor.LinkColor = System.Drawing.Color.SlateGray
        Me.Lnk_Clear_FormFactor.Location = New System.Drawing.Point(0, 36)
        Me.Lnk_Clear_FormFactor.Name = "Lnk_Clear_FormFactor"
        Me.Lnk_Clear_FormFactor.Size = New System.Drawing.Size(174, 36)
        Me.Lnk_Clear_FormFactor.TabIndex = 13
        Me.Lnk_Clear_FormFactor.TabStop = True
        Me.Lnk_Clear_FormFactor.Text = "Clear Filter"
        Me.Lnk_Clear_FormFactor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lnk_Reload_FormFactor
        '
        Me.Lnk_Reload_FormFactor.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Lnk_Reload_FormFactor.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lnk_Reload_FormFactor.LinkColor = System.Drawing.Color.SlateGray
        Me.Lnk_Reload_FormFactor.Location = New System.Drawing.Point(0, 0)
        Me.Lnk_Reload_FormFactor.Name = "Lnk_Reload_FormFactor"
        Me.Lnk_Reload_FormFactor.Size = New System.Drawing.Size(174, 36)
        Me.Lnk_Reload_FormFactor.TabIndex = 10
        Me.Lnk_Reload_FormFactor.TabStop = True
        Me.Lnk_Reload_FormFactor.Text = "Reload / Scan All"
        Me.Lnk_Reload_FormFactor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPageBusType
        '
        Me.TabPageBusType.Controls.Add(Me.FlowLayoutPanel2)
        Me.TabPageBusType.Controls.Add(Me.Panel2)
        Me.TabPageBusType.ImageIndex = 4
        Me.TabPageBusType.Location = New System.Drawing.Point(4, 33)
        Me.TabPageBusType.Name = "TabPageBusType"
        Me.TabPageBusType.Size = New System.Drawing.Size(192, 63)
        Me.TabPageBusType.TabIndex = 9
        Me.TabPageBusType.Tag = "https://learn.microsoft.com/es-es/windows/win32/cimwin32prov/win32-diskdrive"
        Me.TabPageBusType.Text = "Bus      "
        Me.TabPageBusType.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoScroll = True
        Me.FlowLayoutPanel2.BackgroundImage = CType(resources.GetObject("FlowLayoutPanel2.BackgroundImage"), System.Drawing.Image)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton0)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton1)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton2)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton3)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton4)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton5)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton6)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton7)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton8)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton9)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton10)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton11)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton12)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton13)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton14)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton15)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton16)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton17)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton18)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton19)
        Me.FlowLayoutPanel2.Controls.Add(Me.BusSelectButton20)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(18, 63)
        Me.FlowLayoutPanel2.TabIndex = 36
        Me.FlowLayoutPanel2.WrapContents = False
        '
        'BusSelectButton0
        '
        Me.BusSelectButton0.BackColor = System.Drawing.Color.White
        Me.BusSelectButton0.BackgroundImage = My.Resources.Resources.bus0
        Me.BusSelectButton0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton0.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton0.Location = New System.Drawing.Point(3, 3)
        Me.BusSelectButton0.Name = "SBUS_0"
        Me.BusSelectButton0.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton0.TabIndex = 0
        Me.BusSelectButton0.UseVisualStyleBackColor = False
        '
        'BusSelectButton1
        '
        Me.BusSelectButton1.BackColor = System.Drawing.Color.White
        Me.BusSelectButton1.BackgroundImage = My.Resources.Resources.bus1
        Me.BusSelectButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton1.FlatAppearance.BorderColor = System.Drawing.Color.DarkSeaGreen
        Me.BusSelectButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton1.Location = New System.Drawing.Point(86, 3)
        Me.BusSelectButton1.Name = "SBUS_1"
        Me.BusSelectButton1.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton1.TabIndex = 1
        Me.BusSelectButton1.UseVisualStyleBackColor = False
        '
        'BusSelectButton2
        '
        Me.BusSelectButton2.BackColor = System.Drawing.Color.White
        Me.BusSelectButton2.BackgroundImage = My.Resources.Resources.bus2
        Me.BusSelectButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton2.Location = New System.Drawing.Point(169, 3)
        Me.BusSelectButton2.Name = "SBUS_2"
        Me.BusSelectButton2.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton2.TabIndex = 2
        Me.BusSelectButton2.UseVisualStyleBackColor = False
        '
        'BusSelectButton3
        '
        Me.BusSelectButton3.BackColor = System.Drawing.SystemColors.Window
        Me.BusSelectButton3.BackgroundImage = My.Resources.Resources.bus3
        Me.BusSelectButton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton3.Location = New System.Drawing.Point(252, 3)
        Me.BusSelectButton3.Name = "SBUS_3"
        Me.BusSelectButton3.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton3.TabIndex = 3
        Me.BusSelectButton3.UseVisualStyleBackColor = False
        '
        'BusSelectButton4
        '
        Me.BusSelectButton4.BackColor = System.Drawing.Color.White
        Me.BusSelectButton4.BackgroundImage = My.Resources.Resources.bus4
        Me.BusSelectButton4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton4.Location = New System.Drawing.Point(335, 3)
        Me.BusSelectButton4.Name = "SBUS_4"
        Me.BusSelectButton4.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton4.TabIndex = 4
        Me.BusSelectButton4.UseVisualStyleBackColor = False
        '
        'BusSelectButton5
        '
        Me.BusSelectButton5.BackColor = System.Drawing.Color.White
        Me.BusSelectButton5.BackgroundImage = My.Resources.Resources.bus5
        Me.BusSelectButton5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton5.Location = New System.Drawing.Point(418, 3)
        Me.BusSelectButton5.Name = "SBUS_5"
        Me.BusSelectButton5.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton5.TabIndex = 5
        Me.BusSelectButton5.UseVisualStyleBackColor = False
        '
        'BusSelectButton6
        '
        Me.BusSelectButton6.BackColor = System.Drawing.Color.White
        Me.BusSelectButton6.BackgroundImage = My.Resources.Resources.bus6
        Me.BusSelectButton6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton6.Location = New System.Drawing.Point(501, 3)
        Me.BusSelectButton6.Name = "SBUS_6"
        Me.BusSelectButton6.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton6.TabIndex = 6
        Me.BusSelectButton6.UseVisualStyleBackColor = False
        '
        'BusSelectButton7
        '
        Me.BusSelectButton7.BackColor = System.Drawing.Color.White
        Me.BusSelectButton7.BackgroundImage = My.Resources.Resources.bus7
        Me.BusSelectButton7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton7.Location = New System.Drawing.Point(584, 3)
        Me.BusSelectButton7.Name = "SBUS_7"
        Me.BusSelectButton7.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton7.TabIndex = 7
        Me.BusSelectButton7.UseVisualStyleBackColor = False
        '
        'BusSelectButton8
        '
        Me.BusSelectButton8.BackColor = System.Drawing.Color.White
        Me.BusSelectButton8.BackgroundImage = My.Resources.Resources.bus8
        Me.BusSelectButton8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton8.Location = New System.Drawing.Point(667, 3)
        Me.BusSelectButton8.Name = "SBUS_8"
        Me.BusSelectButton8.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton8.TabIndex = 8
        Me.BusSelectButton8.UseVisualStyleBackColor = False
        '
        'BusSelectButton9
        '
        Me.BusSelectButton9.BackColor = System.Drawing.Color.White
        Me.BusSelectButton9.BackgroundImage = My.Resources.Resources.bus9
        Me.BusSelectButton9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton9.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton9.Location = New System.Drawing.Point(750, 3)
        Me.BusSelectButton9.Name = "SBUS_9"
        Me.BusSelectButton9.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton9.TabIndex = 9
        Me.BusSelectButton9.UseVisualStyleBackColor = False
        '
        'BusSelectButton10
        '
        Me.BusSelectButton10.BackColor = System.Drawing.Color.White
        Me.BusSelectButton10.BackgroundImage = My.Resources.Resources.bus10
        Me.BusSelectButton10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton10.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton10.Location = New System.Drawing.Point(833, 3)
        Me.BusSelectButton10.Name = "SBUS_10"
        Me.BusSelectButton10.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton10.TabIndex = 10
        Me.BusSelectButton10.UseVisualStyleBackColor = False
        '
        'BusSelectButton11
        '
        Me.BusSelectButton11.BackColor = System.Drawing.Color.White
        Me.BusSelectButton11.BackgroundImage = My.Resources.Resources.bus11
        Me.BusSelectButton11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton11.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton11.Location = New System.Drawing.Point(916, 3)
        Me.BusSelectButton11.Name = "SBUS_11"
        Me.BusSelectButton11.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton11.TabIndex = 11
        Me.BusSelectButton11.UseVisualStyleBackColor = False
        '
        'BusSelectButton12
        '
        Me.BusSelectButton12.BackColor = System.Drawing.Color.White
        Me.BusSelectButton12.BackgroundImage = My.Resources.Resources.bus12
        Me.BusSelectButton12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton12.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton12.Location = New System.Drawing.Point(999, 3)
        Me.BusSelectButton12.Name = "SBUS_12"
        Me.BusSelectButton12.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton12.TabIndex = 12
        Me.BusSelectButton12.UseVisualStyleBackColor = False
        '
        'BusSelectButton13
        '
        Me.BusSelectButton13.BackColor = System.Drawing.Color.White
        Me.BusSelectButton13.BackgroundImage = My.Resources.Resources.bus13
        Me.BusSelectButton13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton13.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton13.Location = New System.Drawing.Point(1082, 3)
        Me.BusSelectButton13.Name = "SBUS_13"
        Me.BusSelectButton13.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton13.TabIndex = 13
        Me.BusSelectButton13.UseVisualStyleBackColor = False
        '
        'BusSelectButton14
        '
        Me.BusSelectButton14.BackColor = System.Drawing.Color.White
        Me.BusSelectButton14.BackgroundImage = My.Resources.Resources.bus14
        Me.BusSelectButton14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton14.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton14.Location = New System.Drawing.Point(1165, 3)
        Me.BusSelectButton14.Name = "SBUS_14"
        Me.BusSelectButton14.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton14.TabIndex = 14
        Me.BusSelectButton14.UseVisualStyleBackColor = False
        '
        'BusSelectButton15
        '
        Me.BusSelectButton15.BackColor = System.Drawing.Color.White
        Me.BusSelectButton15.BackgroundImage = My.Resources.Resources.bus15
        Me.BusSelectButton15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton15.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton15.Location = New System.Drawing.Point(1248, 3)
        Me.BusSelectButton15.Name = "SBUS_15"
        Me.BusSelectButton15.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton15.TabIndex = 15
        Me.BusSelectButton15.UseVisualStyleBackColor = False
        '
        'BusSelectButton16
        '
        Me.BusSelectButton16.BackColor = System.Drawing.Color.White
        Me.BusSelectButton16.BackgroundImage = My.Resources.Resources.bus16
        Me.BusSelectButton16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton16.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton16.Location = New System.Drawing.Point(1331, 3)
        Me.BusSelectButton16.Name = "SBUS_16"
        Me.BusSelectButton16.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton16.TabIndex = 16
        Me.BusSelectButton16.UseVisualStyleBackColor = False
        '
        'BusSelectButton17
        '
        Me.BusSelectButton17.BackColor = System.Drawing.Color.White
        Me.BusSelectButton17.BackgroundImage = My.Resources.Resources.bus17
        Me.BusSelectButton17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton17.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton17.Location = New System.Drawing.Point(1414, 3)
        Me.BusSelectButton17.Name = "SBUS_17"
        Me.BusSelectButton17.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton17.TabIndex = 17
        Me.BusSelectButton17.UseVisualStyleBackColor = False
        '
        'BusSelectButton18
        '
        Me.BusSelectButton18.BackColor = System.Drawing.Color.White
        Me.BusSelectButton18.BackgroundImage = My.Resources.Resources.bus18
        Me.BusSelectButton18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton18.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton18.Location = New System.Drawing.Point(1497, 3)
        Me.BusSelectButton18.Name = "SBUS_18"
        Me.BusSelectButton18.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton18.TabIndex = 18
        Me.BusSelectButton18.UseVisualStyleBackColor = False
        '
        'BusSelectButton19
        '
        Me.BusSelectButton19.BackColor = System.Drawing.Color.White
        Me.BusSelectButton19.BackgroundImage = My.Resources.Resources.bus19
        Me.BusSelectButton19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton19.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton19.Location = New System.Drawing.Point(1580, 3)
        Me.BusSelectButton19.Name = "SBUS_19"
        Me.BusSelectButton19.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton19.TabIndex = 19
        Me.BusSelectButton19.UseVisualStyleBackColor = False
        '
        'BusSelectButton20
        '
        Me.BusSelectButton20.BackColor = System.Drawing.Color.White
        Me.BusSelectButton20.BackgroundImage = My.Resources.Resources.bus20
        Me.BusSelectButton20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BusSelectButton20.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BusSelectButton20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusSelectButton20.Location = New System.Drawing.Point(1663, 3)
        Me.BusSelectButton20.Name = "SBUS_20"
        Me.BusSelectButton20.Size = New System.Drawing.Size(77, 69)
        Me.BusSelectButton20.TabIndex = 20
        Me.BusSelectButton20.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = My.Resources.Resources.bgp1
        Me.Panel2.Controls.Add(Me.Lnk_Clear_Bus)
        Me.Panel2.Controls.Add(Me.Lnk_Reload_Bus)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(18, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(174, 63)
        Me.Panel2.TabIndex = 35
        '
        'Lnk_Clear_Bus
        '
        Me.Lnk_Clear_Bus.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Lnk_Clear_Bus.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lnk_Clear_Bus.LinkColor = System.Drawing.Color.SlateGray
        Me.Lnk_Clear_Bus.Location = New System.Drawing.Point(0, 36)
        Me.Lnk_Clear_Bus.Name = "Lnk_Clear_Bus"
        Me.Lnk_Clear_Bus.Size = New System.Drawing.Size(174, 36)
        Me.Lnk_Clear_Bus.TabIndex = 12
        Me.Lnk_Clear_Bus.TabStop = True
        Me.Lnk_Clear_Bus.Text = "Clear Filter"
        Me.Lnk_Clear_Bus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lnk_Reload_Bus
        '
        Me.Lnk_Reload_Bus.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Lnk_Reload_Bus.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lnk_Reload_Bus.LinkColor = System.Drawing.Color.SlateGray
        Me.Lnk_Reload_Bus.Location = New System.Drawing.Point(0, 0)
        Me.Lnk_Reload_Bus.Name = "Lnk_Reload_Bus"
        Me.Lnk_Reload_Bus.Size = New System.Drawing.Size(174, 36)
        Me.Lnk_Reload_Bus.TabIndex = 10
        Me.Lnk_Reload_Bus.TabStop = True
        Me.Lnk_Reload_Bus.Text = "Reload / Scan All"
        Me.Lnk_Reload_Bus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPageDeviceNumber
        '
        Me.TabPageDeviceNumber.Controls.Add(Me.Panel1)
        Me.TabPageDeviceNumber.ImageIndex = 9
        Me.TabPageDeviceNumber.Location = New System.Drawing.Point(4, 33)
        Me.TabPageDeviceNumber.Name = "TabPageDeviceNumber"
        Me.TabPageDeviceNumber.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDeviceNumber.Size = New System.Drawing.Size(192, 63)
        Me.TabPageDeviceNumber.TabIndex = 1
        Me.TabPageDeviceNumber.Text = "Device number      "
        Me.TabPageDeviceNumber.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(15, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(174, 57)
        Me.Panel1.TabIndex = 0
        '
        'TabPageLogicalVolume
        '
        Me.TabPageLogicalVolume.ImageIndex = 10
        Me.TabPageLogicalVolume.Location = New System.Drawing.Point(4, 33)
        Me.TabPageLogicalVolume.Name = "TabPageLogicalVolume"
        Me.TabPageLogicalVolume.Size = New System.Drawing.Size(192, 63)
        Me.TabPageLogicalVolume.TabIndex = 10
        Me.TabPageLogicalVolume.Text = "   Logical Volumes   "
        Me.TabPageLogicalVolume.UseVisualStyleBackColor = True
        '
        'TabPagePartition
        '
        Me.TabPagePartition.ImageIndex = 2
        Me.TabPagePartition.Location = New System.Drawing.Point(4, 33)
        Me.TabPagePartition.Name = "TabPagePartition"
        Me.TabPagePartition.Size = New System.Drawing.Size(192, 63)
        Me.TabPagePartition.TabIndex = 2
        Me.TabPagePartition.Text = "Partition      "
        Me.TabPagePartition.UseVisualStyleBackColor = True
        '
        'TabPageLetter
        '
        Me.TabPageLetter.ImageIndex = 0
        Me.TabPageLetter.Location = New System.Drawing.Point(4, 33)
        Me.TabPageLetter.Name = "TabPageLetter"
        Me.TabPageLetter.Size = New System.Drawing.Size(192, 63)
        Me.TabPageLetter.TabIndex = 3
        Me.TabPageLetter.Text = "Letter      "
        Me.TabPageLetter.UseVisualStyleBackColor = True
        '
        'TabPageSearch
        '
        Me.TabPageSearch.ImageIndex = 1
        Me.TabPageSearch.Location = New System.Drawing.Point(4, 33)
        Me.TabPageSearch.Name = "TabPageSearch"
        Me.TabPageSearch.Size = New System.Drawing.Size(192, 63)
        Me.TabPageSearch.TabIndex = 4
        Me.TabPageSearch.Text = "Search      "
        Me.TabPageSearch.UseVisualStyleBackColor = True
        '
        'TabPageNetwork
        '
        Me.TabPageNetwork.ImageIndex = 7
        Me.TabPageNetwork.Location = New System.Drawing.Point(4, 33)
        Me.TabPageNetwork.Name = "TabPageNetwork"
        Me.TabPageNetwork.Size = New System.Drawing.Size(192, 63)
        Me.TabPageNetwork.TabIndex = 5
        Me.TabPageNetwork.Text = "Network      "
        Me.TabPageNetwork.UseVisualStyleBackColor = True
        '
        'TabPageCMD
        '
        Me.TabPageCMD.Controls.Add(Me.Pnl_CMD)
        Me.TabPageCMD.ImageIndex = 3
        Me.TabPageCMD.Location = New System.Drawing.Point(4, 33)
        Me.TabPageCMD.Name = "TabPageCMD"
        Me.TabPageCMD.Size = New System.Drawing.Size(192, 63)
        Me.TabPageCMD.TabIndex = 6
        Me.TabPageCMD.Text = "CMD      "
        Me.TabPageCMD.UseVisualStyleBackColor = True
        '
        'Pnl_CMD
        '
        Me.Pnl_CMD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_CMD.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_CMD.Name = "Pnl_CMD"
        Me.Pnl_CMD.Size = New System.Drawing.Size(192, 63)
        Me.Pnl_CMD.TabIndex = 0
        '
        'TabPageCFG
        '
        Me.TabPageCFG.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.TabPageCFG.Controls.Add(Me.Btn_SetSkin)
        Me.TabPageCFG.Controls.Add(Me.Chk_Cfg_LastPositionAndSize)
        Me.TabPageCFG.Controls.Add(Me.Chk_Cfg_AutoSkin)
        Me.TabPageCFG.Controls.Add(Me.Chk_Cfg_AutoLogin)
        Me.TabPageCFG.Controls.Add(Me.PicSkin)
        Me.TabPageCFG.ImageIndex = 5
        Me.TabPageCFG.Location = New System.Drawing.Point(4, 33)
        Me.TabPageCFG.Name = "TabPageCFG"
        Me.TabPageCFG.Size = New System.Drawing.Size(192, 63)
        Me.TabPageCFG.TabIndex = 7
        Me.TabPageCFG.Text = "CFG      "
        '
        'Btn_SetSkin
        '
        Me.Btn_SetSkin.Location = New System.Drawing.Point(447, 13)
        Me.Btn_SetSkin.Name = "Btn_SetSkin"
        Me.Btn_SetSkin.Size = New System.Drawing.Size(175, 73)
        Me.Btn_SetSkin.TabIndex = 13
        Me.Btn_SetSkin.Text = "Set Skin (experiemental)"
        Me.Btn_SetSkin.UseVisualStyleBackColor = True
        '
        'Chk_Cfg_LastPositionAndSize
        '
        Me.Chk_Cfg_LastPositionAndSize.AutoSize = True
        Me.Chk_Cfg_LastPositionAndSize.ForeColor = System.Drawing.Color.White
        Me.Chk_Cfg_LastPositionAndSize.Location = New System.Drawing.Point(21, 67)
        Me.Chk_Cfg_LastPositionAndSize.Name = "Chk_Cfg_LastPositionAndSize"
        Me.Chk_Cfg_LastPositionAndSize.Size = New System.Drawing.Size(369, 33)
        Me.Chk_Cfg_LastPositionAndSize.TabIndex = 2
        Me.Chk_Cfg_LastPositionAndSize.Text = "Last Position and Size on Start"
        Me.Chk_Cfg_LastPositionAndSize.UseVisualStyleBackColor = True
        '
        'Chk_Cfg_AutoSkin
        '
        Me.Chk_Cfg_AutoSkin.AutoSize = True
        Me.Chk_Cfg_AutoSkin.ForeColor = System.Drawing.Color.White
        Me.Chk_Cfg_AutoSkin.Location = New System.Drawing.Point(21, 41)
        Me.Chk_Cfg_AutoSkin.Name = "Chk_Cfg_AutoSkin"
        Me.Chk_Cfg_AutoSkin.Size = New System.Drawing.Size(230, 33)
        Me.Chk_Cfg_AutoSkin.TabIndex = 1
        Me.Chk_Cfg_AutoSkin.Text = "Last Skin on Start"
        Me.Chk_Cfg_AutoSkin.UseVisualStyleBackColor = True
        '
        'Chk_Cfg_AutoLogin
        '
        Me.Chk_Cfg_AutoLogin.AutoSize = True
        Me.Chk_Cfg_AutoLogin.ForeColor = System.Drawing.Color.White
        Me.Chk_Cfg_AutoLogin.Location = New System.Drawing.Point(21, 16)
        Me.Chk_Cfg_AutoLogin.Name = "Chk_Cfg_AutoLogin"
        Me.Chk_Cfg_AutoLogin.Size = New System.Drawing.Size(241, 33)
        Me.Chk_Cfg_AutoLogin.TabIndex = 0
        Me.Chk_Cfg_AutoLogin.Text = "AutoLogin on Start"
        Me.Chk_Cfg_AutoLogin.UseVisualStyleBackColor = True
        '
        'PicSkin
        '
        Me.PicSkin.BackgroundImage = My.Resources.Resources.SkinPreview1
        Me.PicSkin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicSkin.Location = New System.Drawing.Point(277, 1)
        Me.PicSkin.Name = "PicSkin"
        Me.PicSkin.Size = New System.Drawing.Size(164, 99)
        Me.PicSkin.TabIndex = 3
        Me.PicSkin.TabStop = False
        '
        'Pic_BottomCntRight
        '
        Me.Pic_BottomCntRight.Location = New System.Drawing.Point(0, 0)
        Me.Pic_BottomCntRight.Name = "Pic_BottomCntRight"
        Me.Pic_BottomCntRight.Size = New System.Drawing.Size(100, 50)
        Me.Pic_BottomCntRight.TabIndex = 0
        Me.Pic_BottomCntRight.TabStop = False
        '
        'DSTBench
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1268, 802)
        Me.Controls.Add(Me.Pnl_Main)
        Me.Controls.Add(Me.Pnl_DriveList_Bar)
        Me.Controls.Add(Me.Pnl_BottomCnt)
        Me.Controls.Add(Me.SSLog)
        Me.Controls.Add(Me.CTCTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "DSTBench"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DSTBench"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Pnl_Main.ResumeLayout(False)
        Me.Pnl_Center_Bottom.ResumeLayout(False)
        Me.Pnl_Center_Center.ResumeLayout(False)
        Me.MaterialTabs.ResumeLayout(False)
        Me.TPInfo.ResumeLayout(False)
        Me.TPInfo.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Pnl_Centro_Centro.ResumeLayout(False)
        Me.Pnl_SSD.ResumeLayout(False)
        Me.Pnl_SSD_sub.ResumeLayout(False)
        Me.Pnl_Sub_ChartRT.ResumeLayout(False)
        CType(Me.Chart_RealTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_Col4.ResumeLayout(False)
        Me.Pnl_Col3.ResumeLayout(False)
        Me.Pnl_Col2.ResumeLayout(False)
        Me.Pnl_Col1.ResumeLayout(False)
        Me.Pnl_SSD_Title.ResumeLayout(False)
        Me.Pnl_DetailedInfoCenter.ResumeLayout(False)
        Me.Pnl_Details_Col6.ResumeLayout(False)
        Me.Pnl_Container_Letters.ResumeLayout(False)
        Me.Pnl_Container_Partitions.ResumeLayout(False)
        Me.Pnl_Container_Volumes.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        CType(Me.Pic_Medium, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_MGrid.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.TPBench.ResumeLayout(False)
        CType(Me.Chart_Bench_Realtime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Pnl_TabBench_Grid.ResumeLayout(False)
        CType(Me.DGV_L, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_TabBench_Top_Labels.ResumeLayout(False)
        Me.Pnl_TabBench_Top_Labels.PerformLayout()
        Me.TPOptimize.ResumeLayout(False)
        Me.TPUSN.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Pnl_USN_Bottom.ResumeLayout(False)
        CType(Me.DGV_USN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_USN_Top.ResumeLayout(False)
        Me.TPStats.ResumeLayout(False)
        Me.TPRanking.ResumeLayout(False)
        Me.TPLicense.ResumeLayout(False)
        Me.TPLicense.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel_CC_Margin_Left.ResumeLayout(False)
        Me.Pnl_Center_TopBar.ResumeLayout(False)
        Me.Pnl_Detail.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Pnl_BENCH_Detail_Top.ResumeLayout(False)
        Me.Pnl_BENCH_Detail_Top.PerformLayout()
        Me.Pnl_Chart_Labels.ResumeLayout(False)
        Me.Pnl_Info_Right_Row1.ResumeLayout(False)
        Me.Pnl_Info_Right_Row2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Pnl_BottomCnt.ResumeLayout(False)
        CType(Me.Pic_BottomCntI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_BottomCntD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSLog.ResumeLayout(False)
        Me.SSLog.PerformLayout()
        Me.Pnl_DriveList_Bar.ResumeLayout(False)
        Me.Pnl_DriveList_Bar.PerformLayout()
        Me.CTCTop.ResumeLayout(False)
        Me.TabPageMediumType.ResumeLayout(False)
        Me.TabPageMediumType_FlowLayoutPanel.ResumeLayout(False)
        Me.TabPageMediumType_PanelRight.ResumeLayout(False)
        Me.TabPageFormFactor.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.TabPageBusType.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabPageDeviceNumber.ResumeLayout(False)
        Me.TabPageCMD.ResumeLayout(False)
        Me.TabPageCFG.ResumeLayout(False)
        Me.TabPageCFG.PerformLayout()
        CType(Me.PicSkin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_BottomCntRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
