<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUnits
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUnits))
        Me.UnitMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UnitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.Tooltips = New System.Windows.Forms.ToolTip(Me.components)
        Me.FromUnitCombo = New System.Windows.Forms.ComboBox()
        Me.ToUnitCombo = New System.Windows.Forms.ComboBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.IconImages = New System.Windows.Forms.ImageList(Me.components)
        Me.MainSplitter = New System.Windows.Forms.SplitContainer()
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.NotesBox = New System.Windows.Forms.TextBox()
        Me.ValueText = New System.Windows.Forms.TextBox()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.ConversionNotesBox = New System.Windows.Forms.TextBox()
        Me.ResultText = New System.Windows.Forms.TextBox()
        Me.RadioGroup = New System.Windows.Forms.GroupBox()
        Me.TimeRadio = New System.Windows.Forms.RadioButton()
        Me.LengthRadio = New System.Windows.Forms.RadioButton()
        Me.ForceRadio = New System.Windows.Forms.RadioButton()
        Me.MassRadio = New System.Windows.Forms.RadioButton()
        Me.AreaRadio = New System.Windows.Forms.RadioButton()
        Me.VolumeRadio = New System.Windows.Forms.RadioButton()
        Me.HelpInfo = New System.Windows.Forms.HelpProvider()
        Me.UnitMenu.SuspendLayout()
        CType(Me.MainSplitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitter.Panel1.SuspendLayout()
        Me.MainSplitter.Panel2.SuspendLayout()
        Me.MainSplitter.SuspendLayout()
        Me.InputGroup.SuspendLayout()
        Me.ResultGroup.SuspendLayout()
        Me.RadioGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'UnitMenu
        '
        Me.UnitMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnitMenuItem})
        Me.UnitMenu.Name = "ContextMenuStrip1"
        Me.UnitMenu.Size = New System.Drawing.Size(103, 26)
        '
        'UnitMenuItem
        '
        Me.UnitMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.UnitMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.UnitMenuItem.Text = "Copy"
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(481, 434)
        Me.CloseButton.Name = "closebtn"
        Me.CloseButton.Size = New System.Drawing.Size(79, 27)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "Close"
        Me.Tooltips.SetToolTip(Me.CloseButton, "Close the Unit Converter dialog")
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'FromUnitCombo
        '
        Me.FromUnitCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FromUnitCombo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FromUnitCombo.FormattingEnabled = True
        Me.FromUnitCombo.Location = New System.Drawing.Point(132, 17)
        Me.FromUnitCombo.Name = "FromCB"
        Me.FromUnitCombo.Size = New System.Drawing.Size(119, 21)
        Me.FromUnitCombo.TabIndex = 34
        Me.Tooltips.SetToolTip(Me.FromUnitCombo, "The source unit")
        '
        'ToUnitCombo
        '
        Me.ToUnitCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToUnitCombo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ToUnitCombo.FormattingEnabled = True
        Me.ToUnitCombo.Location = New System.Drawing.Point(132, 17)
        Me.ToUnitCombo.Name = "InputValue"
        Me.ToUnitCombo.Size = New System.Drawing.Size(119, 21)
        Me.ToUnitCombo.TabIndex = 37
        Me.Tooltips.SetToolTip(Me.ToUnitCombo, "The source unit")
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.BackColor = System.Drawing.Color.Yellow
        Me.StatusLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(0, 413)
        Me.StatusLabel.Name = "Label8"
        Me.StatusLabel.Size = New System.Drawing.Size(560, 15)
        Me.StatusLabel.TabIndex = 5
        Me.StatusLabel.Text = "Enter a supported non-zero, non-negative numeric value"
        Me.StatusLabel.Visible = False
        '
        'IconImages
        '
        Me.IconImages.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconImages.TransparentColor = System.Drawing.Color.Transparent
        Me.IconImages.Images.SetKeyName(0, "1001.ico")
        Me.IconImages.Images.SetKeyName(1, "1002.ico")
        Me.IconImages.Images.SetKeyName(2, "1006.ico")
        Me.IconImages.Images.SetKeyName(3, "1004.ico")
        Me.IconImages.Images.SetKeyName(4, "1007.ico")
        Me.IconImages.Images.SetKeyName(5, "1000.ico")
        Me.IconImages.Images.SetKeyName(6, "1009.ico")
        Me.IconImages.Images.SetKeyName(7, "1003.ico")
        '
        'MainSplitter
        '
        Me.MainSplitter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainSplitter.Location = New System.Drawing.Point(3, 84)
        Me.MainSplitter.Name = "SplitContainer1"
        '
        'MainSplitter.Panel1
        '
        Me.MainSplitter.Panel1.Controls.Add(Me.InputGroup)
        '
        'MainSplitter.Panel2
        '
        Me.MainSplitter.Panel2.Controls.Add(Me.ResultGroup)
        Me.MainSplitter.Size = New System.Drawing.Size(553, 254)
        Me.MainSplitter.SplitterDistance = 273
        Me.MainSplitter.TabIndex = 52
        '
        'InputGroup
        '
        Me.InputGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputGroup.Controls.Add(Me.FromUnitCombo)
        Me.InputGroup.Controls.Add(Me.NotesBox)
        Me.InputGroup.Controls.Add(Me.ValueText)
        Me.InputGroup.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(3, 3)
        Me.InputGroup.Name = "GroupBox3"
        Me.InputGroup.Size = New System.Drawing.Size(257, 248)
        Me.InputGroup.TabIndex = 49
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Enter Value and Source"
        '
        'NotesBox
        '
        Me.NotesBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NotesBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.NotesBox.Location = New System.Drawing.Point(10, 42)
        Me.NotesBox.Multiline = True
        Me.NotesBox.Name = "TextBox2"
        Me.NotesBox.ReadOnly = True
        Me.NotesBox.Size = New System.Drawing.Size(241, 200)
        Me.NotesBox.TabIndex = 48
        '
        'ValueText
        '
        Me.ValueText.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ValueText.Location = New System.Drawing.Point(10, 17)
        Me.ValueText.Name = "InputUnit"
        Me.ValueText.Size = New System.Drawing.Size(116, 20)
        Me.ValueText.TabIndex = 35
        Me.ValueText.Text = "1.0"
        '
        'ResultGroup
        '
        Me.ResultGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultGroup.Controls.Add(Me.ConversionNotesBox)
        Me.ResultGroup.Controls.Add(Me.ToUnitCombo)
        Me.ResultGroup.Controls.Add(Me.ResultText)
        Me.ResultGroup.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultGroup.Location = New System.Drawing.Point(3, 3)
        Me.ResultGroup.Name = "GroupBox4"
        Me.ResultGroup.Size = New System.Drawing.Size(257, 248)
        Me.ResultGroup.TabIndex = 50
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = "Select Destination and View Value"
        '
        'ConversionNotesBox
        '
        Me.ConversionNotesBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConversionNotesBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ConversionNotesBox.Location = New System.Drawing.Point(10, 42)
        Me.ConversionNotesBox.Multiline = True
        Me.ConversionNotesBox.Name = "TextBox4"
        Me.ConversionNotesBox.ReadOnly = True
        Me.ConversionNotesBox.Size = New System.Drawing.Size(241, 200)
        Me.ConversionNotesBox.TabIndex = 48
        '
        'ResultText
        '
        Me.ResultText.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultText.Location = New System.Drawing.Point(10, 17)
        Me.ResultText.Name = "ComboBox1"
        Me.ResultText.ReadOnly = True
        Me.ResultText.Size = New System.Drawing.Size(116, 20)
        Me.ResultText.TabIndex = 38
        '
        'RadioGroup
        '
        Me.RadioGroup.Controls.Add(Me.TimeRadio)
        Me.RadioGroup.Controls.Add(Me.LengthRadio)
        Me.RadioGroup.Controls.Add(Me.ForceRadio)
        Me.RadioGroup.Controls.Add(Me.MassRadio)
        Me.RadioGroup.Controls.Add(Me.AreaRadio)
        Me.RadioGroup.Controls.Add(Me.VolumeRadio)
        Me.RadioGroup.Location = New System.Drawing.Point(3, 3)
        Me.RadioGroup.Name = "GroupBox1"
        Me.RadioGroup.Size = New System.Drawing.Size(553, 75)
        Me.RadioGroup.TabIndex = 47
        Me.RadioGroup.TabStop = False
        Me.RadioGroup.Text = "Select Conversion Type"
        '
        'TimeRadio
        '
        Me.TimeRadio.AutoSize = True
        Me.TimeRadio.Location = New System.Drawing.Point(86, 49)
        Me.TimeRadio.Name = "Radiot"
        Me.TimeRadio.Size = New System.Drawing.Size(48, 17)
        Me.TimeRadio.TabIndex = 47
        Me.TimeRadio.Text = "Stress"
        Me.TimeRadio.UseVisualStyleBackColor = True
        '
        'LengthRadio
        '
        Me.LengthRadio.AutoSize = True
        Me.LengthRadio.Location = New System.Drawing.Point(6, 19)
        Me.LengthRadio.Name = "Radiot1"
        Me.LengthRadio.Size = New System.Drawing.Size(61, 17)
        Me.LengthRadio.TabIndex = 43
        Me.LengthRadio.Text = "Length"
        Me.LengthRadio.UseVisualStyleBackColor = True
        '
        'ForceRadio
        '
        Me.ForceRadio.AutoSize = True
        Me.ForceRadio.Location = New System.Drawing.Point(86, 34)
        Me.ForceRadio.Name = "Radiot2"
        Me.ForceRadio.Size = New System.Drawing.Size(88, 17)
        Me.ForceRadio.TabIndex = 46
        Me.ForceRadio.Text = "Load/Length"
        Me.ForceRadio.UseVisualStyleBackColor = True
        '
        'MassRadio
        '
        Me.MassRadio.AutoSize = True
        Me.MassRadio.Location = New System.Drawing.Point(86, 19)
        Me.MassRadio.Name = "Radiot3"
        Me.MassRadio.Size = New System.Drawing.Size(51, 17)
        Me.MassRadio.TabIndex = 42
        Me.MassRadio.Text = "Force"
        Me.MassRadio.UseVisualStyleBackColor = True
        '
        'AreaRadio
        '
        Me.AreaRadio.AutoSize = True
        Me.AreaRadio.Location = New System.Drawing.Point(6, 34)
        Me.AreaRadio.Name = "Radiot4"
        Me.AreaRadio.Size = New System.Drawing.Size(48, 17)
        Me.AreaRadio.TabIndex = 45
        Me.AreaRadio.Text = "Mass"
        Me.AreaRadio.UseVisualStyleBackColor = True
        '
        'VolumeRadio
        '
        Me.VolumeRadio.AutoSize = True
        Me.VolumeRadio.Location = New System.Drawing.Point(6, 49)
        Me.VolumeRadio.Name = "Radiot5"
        Me.VolumeRadio.Size = New System.Drawing.Size(64, 17)
        Me.VolumeRadio.TabIndex = 44
        Me.VolumeRadio.Text = "MOI 4th"
        Me.VolumeRadio.UseVisualStyleBackColor = True
        '
        'HelpInfo
        '
        Me.HelpInfo.HelpNamespace = "Beam2DSolverHelp.chm"
        '
        'FrmUnits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(562, 464)
        Me.Controls.Add(Me.MainSplitter)
        Me.Controls.Add(Me.RadioGroup)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.MinimumSize = New System.Drawing.Size(560, 280)
        Me.Name = "FrmUnits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Units Converter [Double-click row to copy value]"
        Me.UnitMenu.ResumeLayout(False)
        Me.MainSplitter.Panel1.ResumeLayout(False)
        Me.MainSplitter.Panel2.ResumeLayout(False)
        CType(Me.MainSplitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitter.ResumeLayout(False)
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.ResultGroup.ResumeLayout(False)
        Me.ResultGroup.PerformLayout()
        Me.RadioGroup.ResumeLayout(False)
        Me.RadioGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents Tooltips As System.Windows.Forms.ToolTip
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents IconImages As System.Windows.Forms.ImageList
    Friend WithEvents UnitMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UnitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromUnitCombo As System.Windows.Forms.ComboBox
    Friend WithEvents HelpInfo As System.Windows.Forms.HelpProvider
    Friend WithEvents ResultText As System.Windows.Forms.TextBox
    Friend WithEvents ToUnitCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ValueText As System.Windows.Forms.TextBox
    Friend WithEvents MassRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LengthRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AreaRadio As System.Windows.Forms.RadioButton
    Friend WithEvents VolumeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ForceRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RadioGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TimeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NotesBox As System.Windows.Forms.TextBox
    Friend WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ConversionNotesBox As System.Windows.Forms.TextBox
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MainSplitter As System.Windows.Forms.SplitContainer
End Class
