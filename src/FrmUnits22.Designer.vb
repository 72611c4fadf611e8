<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUnits22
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUnits22))
        Me.UnitGrid = New System.Windows.Forms.DataGridView()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SymbolColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MetricColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MetricSymbolColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImperialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImperialSymbolColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FactorColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScientificColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NotesColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RatioColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GravityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GridMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.TipProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.SourceUnitCombo = New System.Windows.Forms.ComboBox()
        Me.TargetUnitCombo = New System.Windows.Forms.ComboBox()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.GridTab = New System.Windows.Forms.TabPage()
        Me.ConvertTab = New System.Windows.Forms.TabPage()
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.SourceNotesBox = New System.Windows.Forms.TextBox()
        Me.ValueBox = New System.Windows.Forms.TextBox()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.ResultNotesBox = New System.Windows.Forms.TextBox()
        Me.ResultBox = New System.Windows.Forms.TextBox()
        Me.RadioGroup = New System.Windows.Forms.GroupBox()
        Me.TimeRadio = New System.Windows.Forms.RadioButton()
        Me.LengthRadio = New System.Windows.Forms.RadioButton()
        Me.AccelerationRadio = New System.Windows.Forms.RadioButton()
        Me.MassRadio = New System.Windows.Forms.RadioButton()
        Me.AreaRadio = New System.Windows.Forms.RadioButton()
        Me.VolumeRadio = New System.Windows.Forms.RadioButton()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        CType(Me.UnitGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.GridTab.SuspendLayout()
        Me.ConvertTab.SuspendLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.InputGroup.SuspendLayout()
        Me.ResultGroup.SuspendLayout()
        Me.RadioGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'UnitGrid
        '
        Me.UnitGrid.AllowUserToAddRows = False
        Me.UnitGrid.AllowUserToDeleteRows = False
        Me.UnitGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UnitGrid.ColumnHeadersHeight = 30
        Me.UnitGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameColumn, Me.SymbolColumn, Me.MetricColumn, Me.MetricSymbolColumn, Me.ImperialColumn, Me.ImperialSymbolColumn, Me.FactorColumn, Me.ScientificColumn, Me.NotesColumn, Me.RatioColumn, Me.GravityColumn})
        Me.UnitGrid.ContextMenuStrip = Me.GridContextMenu
        Me.UnitGrid.Location = New System.Drawing.Point(6, 6)
        Me.UnitGrid.Name = "UnitGrid"
        Me.UnitGrid.RowHeadersWidth = 150
        Me.UnitGrid.Size = New System.Drawing.Size(762, 333)
        Me.UnitGrid.TabIndex = 0
        '
        'NameColumn
        '
        Me.NameColumn.HeaderText = "Ù"
        Me.NameColumn.Name = "NameColumn"
        Me.NameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NameColumn.ToolTipText = "kN"
        Me.NameColumn.Width = 50
        '
        'SymbolColumn
        '
        Me.SymbolColumn.HeaderText = "q"
        Me.SymbolColumn.Name = "SymbolColumn"
        Me.SymbolColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SymbolColumn.ToolTipText = "N/m"
        Me.SymbolColumn.Width = 50
        '
        'MetricColumn
        '
        Me.MetricColumn.HeaderText = "c"
        Me.MetricColumn.Name = "MetricColumn"
        Me.MetricColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MetricColumn.ToolTipText = "mm"
        Me.MetricColumn.Width = 50
        '
        'MetricSymbolColumn
        '
        Me.MetricSymbolColumn.HeaderText = "I"
        Me.MetricSymbolColumn.Name = "MetricSymbolColumn"
        Me.MetricSymbolColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MetricSymbolColumn.ToolTipText = "mm^4"
        Me.MetricSymbolColumn.Width = 50
        '
        'ImperialColumn
        '
        Me.ImperialColumn.HeaderText = "w"
        Me.ImperialColumn.Name = "ImperialColumn"
        Me.ImperialColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ImperialColumn.ToolTipText = "N/m^3"
        Me.ImperialColumn.Width = 50
        '
        'ImperialSymbolColumn
        '
        Me.ImperialSymbolColumn.HeaderText = "a"
        Me.ImperialSymbolColumn.Name = "ImperialSymbolColumn"
        Me.ImperialSymbolColumn.Width = 50
        '
        'FactorColumn
        '
        Me.FactorColumn.HeaderText = "E"
        Me.FactorColumn.Name = "FactorColumn"
        Me.FactorColumn.Width = 50
        '
        'ScientificColumn
        '
        Me.ScientificColumn.HeaderText = "Fx"
        Me.ScientificColumn.Name = "ScientificColumn"
        Me.ScientificColumn.Width = 50
        '
        'NotesColumn
        '
        Me.NotesColumn.HeaderText = "Fy"
        Me.NotesColumn.Name = "NotesColumn"
        Me.NotesColumn.Width = 70
        '
        'RatioColumn
        '
        Me.RatioColumn.HeaderText = "y"
        Me.RatioColumn.Name = "RatioColumn"
        Me.RatioColumn.Width = 65
        '
        'GravityColumn
        '
        Me.GravityColumn.HeaderText = "M"
        Me.GravityColumn.Name = "GravityColumn"
        Me.GravityColumn.Width = 50
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GridMenuItem})
        Me.GridContextMenu.Name = "GridContextMenu"
        Me.GridContextMenu.Size = New System.Drawing.Size(103, 26)
        '
        'GridMenuItem
        '
        Me.GridMenuItem.Name = "GridMenuItem"
        Me.GridMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.GridMenuItem.Text = "Verstecken"
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OkButton.Location = New System.Drawing.Point(723, 434)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(79, 27)
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "Schlieû&en"
        Me.TipProvider.SetToolTip(Me.OkButton, "Taste Esc")
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'SourceUnitCombo
        '
        Me.SourceUnitCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SourceUnitCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SourceUnitCombo.FormattingEnabled = True
        Me.SourceUnitCombo.Location = New System.Drawing.Point(103, 17)
        Me.SourceUnitCombo.Name = "SourceUnitCombo"
        Me.SourceUnitCombo.Size = New System.Drawing.Size(90, 21)
        Me.SourceUnitCombo.TabIndex = 34
        Me.TipProvider.SetToolTip(Me.SourceUnitCombo, "Von")
        '
        'TargetUnitCombo
        '
        Me.TargetUnitCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TargetUnitCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TargetUnitCombo.FormattingEnabled = True
        Me.TargetUnitCombo.Location = New System.Drawing.Point(103, 17)
        Me.TargetUnitCombo.Name = "TargetUnitCombo"
        Me.TargetUnitCombo.Size = New System.Drawing.Size(90, 21)
        Me.TargetUnitCombo.TabIndex = 37
        Me.TipProvider.SetToolTip(Me.TargetUnitCombo, "Von")
        '
        'WarningLabel
        '
        Me.WarningLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WarningLabel.BackColor = System.Drawing.Color.Yellow
        Me.WarningLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.WarningLabel.Location = New System.Drawing.Point(0, 413)
        Me.WarningLabel.Name = "WarningLabel"
        Me.WarningLabel.Size = New System.Drawing.Size(802, 15)
        Me.WarningLabel.TabIndex = 5
        Me.WarningLabel.Text = "!!!Consistent units! (kilos x metres)"
        Me.WarningLabel.Visible = False
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        Me.ImageList.Images.SetKeyName(1, "")
        Me.ImageList.Images.SetKeyName(2, "")
        Me.ImageList.Images.SetKeyName(3, "")
        Me.ImageList.Images.SetKeyName(4, "")
        Me.ImageList.Images.SetKeyName(5, "")
        Me.ImageList.Images.SetKeyName(6, "")
        Me.ImageList.Images.SetKeyName(7, "")
        '
        'MainTabs
        '
        Me.MainTabs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainTabs.Controls.Add(Me.GridTab)
        Me.MainTabs.Controls.Add(Me.ConvertTab)
        Me.MainTabs.Location = New System.Drawing.Point(3, 12)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(799, 371)
        Me.MainTabs.TabIndex = 6
        '
        'GridTab
        '
        Me.GridTab.Controls.Add(Me.UnitGrid)
        Me.GridTab.Location = New System.Drawing.Point(4, 22)
        Me.GridTab.Name = "GridTab"
        Me.GridTab.Padding = New System.Windows.Forms.Padding(3)
        Me.GridTab.Size = New System.Drawing.Size(791, 345)
        Me.GridTab.TabIndex = 0
        Me.GridTab.Text = "Ù"
        Me.GridTab.UseVisualStyleBackColor = True
        '
        'ConvertTab
        '
        Me.ConvertTab.Controls.Add(Me.SplitContainer)
        Me.ConvertTab.Controls.Add(Me.RadioGroup)
        Me.ConvertTab.Location = New System.Drawing.Point(4, 22)
        Me.ConvertTab.Name = "ConvertTab"
        Me.ConvertTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ConvertTab.Size = New System.Drawing.Size(791, 345)
        Me.ConvertTab.TabIndex = 1
        Me.ConvertTab.Text = "Ù"
        Me.ConvertTab.UseVisualStyleBackColor = True
        '
        'SplitContainer
        '
        Me.SplitContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer.Location = New System.Drawing.Point(0, 87)
        Me.SplitContainer.Name = "SplitContainer"
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.InputGroup)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.ResultGroup)
        Me.SplitContainer.Size = New System.Drawing.Size(576, 198)
        Me.SplitContainer.SplitterDistance = 285
        Me.SplitContainer.TabIndex = 52
        '
        'InputGroup
        '
        Me.InputGroup.Controls.Add(Me.SourceUnitCombo)
        Me.InputGroup.Controls.Add(Me.SourceNotesBox)
        Me.InputGroup.Controls.Add(Me.ValueBox)
        Me.InputGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(3, 3)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(257, 165)
        Me.InputGroup.TabIndex = 49
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Von"
        '
        'SourceNotesBox
        '
        Me.SourceNotesBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SourceNotesBox.Location = New System.Drawing.Point(10, 42)
        Me.SourceNotesBox.Multiline = True
        Me.SourceNotesBox.Name = "SourceNotesBox"
        Me.SourceNotesBox.Size = New System.Drawing.Size(241, 117)
        Me.SourceNotesBox.TabIndex = 48
        '
        'ValueBox
        '
        Me.ValueBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ValueBox.Location = New System.Drawing.Point(10, 17)
        Me.ValueBox.Name = "ValueBox"
        Me.ValueBox.Size = New System.Drawing.Size(87, 20)
        Me.ValueBox.TabIndex = 35
        Me.ValueBox.Text = "1"
        '
        'ResultGroup
        '
        Me.ResultGroup.Controls.Add(Me.ResultNotesBox)
        Me.ResultGroup.Controls.Add(Me.TargetUnitCombo)
        Me.ResultGroup.Controls.Add(Me.ResultBox)
        Me.ResultGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultGroup.Location = New System.Drawing.Point(3, 3)
        Me.ResultGroup.Name = "ResultGroup"
        Me.ResultGroup.Size = New System.Drawing.Size(257, 165)
        Me.ResultGroup.TabIndex = 50
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = "Nach"
        '
        'ResultNotesBox
        '
        Me.ResultNotesBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultNotesBox.Location = New System.Drawing.Point(10, 42)
        Me.ResultNotesBox.Multiline = True
        Me.ResultNotesBox.Name = "ResultNotesBox"
        Me.ResultNotesBox.Size = New System.Drawing.Size(241, 117)
        Me.ResultNotesBox.TabIndex = 48
        '
        'ResultBox
        '
        Me.ResultBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ResultBox.Location = New System.Drawing.Point(10, 17)
        Me.ResultBox.Name = "ResultBox"
        Me.ResultBox.ReadOnly = True
        Me.ResultBox.Size = New System.Drawing.Size(87, 20)
        Me.ResultBox.TabIndex = 38
        '
        'RadioGroup
        '
        Me.RadioGroup.Controls.Add(Me.TimeRadio)
        Me.RadioGroup.Controls.Add(Me.LengthRadio)
        Me.RadioGroup.Controls.Add(Me.AccelerationRadio)
        Me.RadioGroup.Controls.Add(Me.MassRadio)
        Me.RadioGroup.Controls.Add(Me.AreaRadio)
        Me.RadioGroup.Controls.Add(Me.VolumeRadio)
        Me.RadioGroup.Location = New System.Drawing.Point(3, 6)
        Me.RadioGroup.Name = "RadioGroup"
        Me.RadioGroup.Size = New System.Drawing.Size(521, 75)
        Me.RadioGroup.TabIndex = 47
        Me.RadioGroup.TabStop = False
        Me.RadioGroup.Text = "Einheit"
        '
        'TimeRadio
        '
        Me.TimeRadio.AutoSize = True
        Me.TimeRadio.Location = New System.Drawing.Point(86, 49)
        Me.TimeRadio.Name = "TimeRadio"
        Me.TimeRadio.Size = New System.Drawing.Size(48, 17)
        Me.TimeRadio.TabIndex = 47
        Me.TimeRadio.Text = "Zeit"
        Me.TimeRadio.UseVisualStyleBackColor = True
        '
        'LengthRadio
        '
        Me.LengthRadio.AutoSize = True
        Me.LengthRadio.Location = New System.Drawing.Point(6, 19)
        Me.LengthRadio.Name = "LengthRadio"
        Me.LengthRadio.Size = New System.Drawing.Size(61, 17)
        Me.LengthRadio.TabIndex = 43
        Me.LengthRadio.Text = "Längen"
        Me.LengthRadio.UseVisualStyleBackColor = True
        '
        'AccelerationRadio
        '
        Me.AccelerationRadio.AutoSize = True
        Me.AccelerationRadio.Location = New System.Drawing.Point(86, 34)
        Me.AccelerationRadio.Name = "AccelerationRadio"
        Me.AccelerationRadio.Size = New System.Drawing.Size(88, 17)
        Me.AccelerationRadio.TabIndex = 46
        Me.AccelerationRadio.Text = "Beschleunig."
        Me.AccelerationRadio.UseVisualStyleBackColor = True
        '
        'MassRadio
        '
        Me.MassRadio.AutoSize = True
        Me.MassRadio.Location = New System.Drawing.Point(86, 19)
        Me.MassRadio.Name = "MassRadio"
        Me.MassRadio.Size = New System.Drawing.Size(51, 17)
        Me.MassRadio.TabIndex = 42
        Me.MassRadio.Text = "Masse"
        Me.MassRadio.UseVisualStyleBackColor = True
        '
        'AreaRadio
        '
        Me.AreaRadio.AutoSize = True
        Me.AreaRadio.Location = New System.Drawing.Point(6, 34)
        Me.AreaRadio.Name = "AreaRadio"
        Me.AreaRadio.Size = New System.Drawing.Size(48, 17)
        Me.AreaRadio.TabIndex = 45
        Me.AreaRadio.Text = "Flächen"
        Me.AreaRadio.UseVisualStyleBackColor = True
        '
        'VolumeRadio
        '
        Me.VolumeRadio.AutoSize = True
        Me.VolumeRadio.Location = New System.Drawing.Point(6, 49)
        Me.VolumeRadio.Name = "VolumeRadio"
        Me.VolumeRadio.Size = New System.Drawing.Size(64, 17)
        Me.VolumeRadio.TabIndex = 44
        Me.VolumeRadio.Text = "Volumen"
        Me.VolumeRadio.UseVisualStyleBackColor = True
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "FrmUnits.chm"
        '
        'FrmUnits22
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.OkButton
        Me.ClientSize = New System.Drawing.Size(804, 464)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.WarningLabel)
        Me.Controls.Add(Me.OkButton)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MinimumSize = New System.Drawing.Size(560, 280)
        Me.Name = "FrmUnits22"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Konvertierung der Masseinheiten"
        CType(Me.UnitGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        Me.MainTabs.ResumeLayout(False)
        Me.GridTab.ResumeLayout(False)
        Me.ConvertTab.ResumeLayout(False)
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.ResultGroup.ResumeLayout(False)
        Me.ResultGroup.PerformLayout()
        Me.RadioGroup.ResumeLayout(False)
        Me.RadioGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UnitGrid As System.Windows.Forms.DataGridView
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents TipProvider As System.Windows.Forms.ToolTip
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GridMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SymbolColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MetricColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MetricSymbolColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImperialColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImperialSymbolColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FactorColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScientificColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NotesColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RatioColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GravityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents GridTab As System.Windows.Forms.TabPage
    Friend WithEvents ConvertTab As System.Windows.Forms.TabPage
    Friend WithEvents SourceUnitCombo As System.Windows.Forms.ComboBox
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents ResultBox As System.Windows.Forms.TextBox
    Friend WithEvents TargetUnitCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ValueBox As System.Windows.Forms.TextBox
    Friend WithEvents MassRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LengthRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AreaRadio As System.Windows.Forms.RadioButton
    Friend WithEvents VolumeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AccelerationRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RadioGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TimeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SourceNotesBox As System.Windows.Forms.TextBox
    Friend WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ResultNotesBox As System.Windows.Forms.TextBox
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
End Class
