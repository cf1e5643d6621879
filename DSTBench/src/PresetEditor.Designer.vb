<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PresetEditor
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PresetEditor))
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnSaveAndExit = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CBI_Bench_Preset = New ComboBoxInet.ComboBoxInet()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.PropertyGrid1.Margin = New System.Windows.Forms.Padding(4)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.Size = New System.Drawing.Size(1265, 1141)
        Me.PropertyGrid1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnSaveAndExit)
        Me.Panel1.Controls.Add(Me.BtnSave)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.BtnDelete)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 1047)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1265, 94)
        Me.Panel1.TabIndex = 1
        '
        'BtnSaveAndExit
        '
        Me.BtnSaveAndExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSaveAndExit.Location = New System.Drawing.Point(1020, 0)
        Me.BtnSaveAndExit.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSaveAndExit.Name = "BtnSaveAndExit"
        Me.BtnSaveAndExit.Size = New System.Drawing.Size(245, 94)
        Me.BtnSaveAndExit.TabIndex = 12
        Me.BtnSaveAndExit.Text = "Save And Exit"
        Me.BtnSaveAndExit.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSave.Location = New System.Drawing.Point(714, 0)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(310, 94)
        Me.BtnSave.TabIndex = 11
        Me.BtnSave.Text = "Save Command To Preset"
        Me.ToolTip1.SetToolTip(Me.BtnSave, resources.GetString("BtnSave.ToolTip"))
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CBI_Bench_Preset)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(270, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(444, 94)
        Me.Panel3.TabIndex = 7
        '
        'CBI_Bench_Preset
        '
        Me.CBI_Bench_Preset.BackColor = System.Drawing.Color.Transparent
        Me.CBI_Bench_Preset.BackgroundColor = System.Drawing.SystemColors.Control
        Me.CBI_Bench_Preset.BorderColor = System.Drawing.SystemColors.Control
        Me.CBI_Bench_Preset.BorderSize = 1
        Me.CBI_Bench_Preset.BorderWidth = 1.0!
        Me.CBI_Bench_Preset.ButtonIconImage = Nothing
        Me.CBI_Bench_Preset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CBI_Bench_Preset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBI_Bench_Preset.DSTRadius = 10
        Me.CBI_Bench_Preset.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.CBI_Bench_Preset.ForeColor = System.Drawing.Color.DimGray
        Me.CBI_Bench_Preset.IconColor = System.Drawing.Color.Yellow
        Me.CBI_Bench_Preset.Items.AddRange(New Object() {"Custom Preset 1", "Custom Preset 2", "Custom Preset 3"})
        Me.CBI_Bench_Preset.ListBackColor = System.Drawing.Color.WhiteSmoke
        Me.CBI_Bench_Preset.ListTextColor = System.Drawing.Color.DimGray
        Me.CBI_Bench_Preset.Location = New System.Drawing.Point(0, 0)
        Me.CBI_Bench_Preset.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CBI_Bench_Preset.MinimumSize = New System.Drawing.Size(234, 35)
        Me.CBI_Bench_Preset.Name = "CBI_Bench_Preset"
        Me.CBI_Bench_Preset.Padding = New System.Windows.Forms.Padding(1)
        Me.CBI_Bench_Preset.Size = New System.Drawing.Size(444, 94)
        Me.CBI_Bench_Preset.TabIndex = 13
        Me.CBI_Bench_Preset.Texts = "Select Preset"
        '
        'BtnDelete
        '
        Me.BtnDelete.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDelete.Location = New System.Drawing.Point(0, 0)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(270, 94)
        Me.BtnDelete.TabIndex = 4
        Me.BtnDelete.Text = "New / Delete all commands from preset"
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "It will delete all commands from the Preset. A preset is a collection of command" &
        "s. This windows is a editor of a single command which consist of all above param" &
        "eters and values")
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'PresetEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1265, 1141)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PropertyGrid1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "PresetEditor"
        Me.Text = "Preset Editor"
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PropertyGrid1 As PropertyGrid
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents BtnSave As Button
    Friend WithEvents CBI_Bench_Preset As ComboBoxInet.ComboBoxInet
    Friend WithEvents BtnDelete As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BtnSaveAndExit As Button
End Class
