<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSectionPropertiesCalculator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSectionPropertiesCalculator))
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.FirstDimensionBox = New System.Windows.Forms.TextBox()
        Me.SecondDimensionBox = New System.Windows.Forms.TextBox()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.FourthDimensionBox = New System.Windows.Forms.TextBox()
        Me.ThirdDimensionBox = New System.Windows.Forms.TextBox()
        Me.SixthDimensionBox = New System.Windows.Forms.TextBox()
        Me.FifthDimensionBox = New System.Windows.Forms.TextBox()
        Me.SectionTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.PrecisionUpDown = New System.Windows.Forms.NumericUpDown()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.SectionGrid = New System.Windows.Forms.DataGridView()
        Me.SymbolColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirstDimensionLabel = New System.Windows.Forms.Label()
        Me.SecondDimensionLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.InputErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FourthDimensionLabel = New System.Windows.Forms.Label()
        Me.ThirdDimensionLabel = New System.Windows.Forms.Label()
        Me.SixthDimensionLabel = New System.Windows.Forms.Label()
        Me.FifthDimensionLabel = New System.Windows.Forms.Label()
        Me.ShapeLabel = New System.Windows.Forms.Label()
        Me.ComboImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ShapePictureBox = New System.Windows.Forms.PictureBox()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.ContextHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.PrecisionUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SectionGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        CType(Me.InputErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShapePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(458, 253)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(70, 23)
        Me.CancelButton.TabIndex = 10
        Me.CancelButton.Text = "Cancel"
        Me.HintToolTip.SetToolTip(Me.CancelButton, "Canceles the command")
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'FirstDimensionBox
        '
        Me.FirstDimensionBox.Location = New System.Drawing.Point(161, 56)
        Me.FirstDimensionBox.Name = "FirstDimensionBox"
        Me.FirstDimensionBox.Size = New System.Drawing.Size(72, 22)
        Me.FirstDimensionBox.TabIndex = 1
        Me.HintToolTip.SetToolTip(Me.FirstDimensionBox, "Section Height")
        '
        'SecondDimensionBox
        '
        Me.SecondDimensionBox.Location = New System.Drawing.Point(161, 79)
        Me.SecondDimensionBox.Name = "SecondDimensionBox"
        Me.SecondDimensionBox.Size = New System.Drawing.Size(72, 22)
        Me.SecondDimensionBox.TabIndex = 2
        Me.HintToolTip.SetToolTip(Me.SecondDimensionBox, "Section Height")
        '
        'ApplyButton
        '
        Me.ApplyButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ApplyButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ApplyButton.Location = New System.Drawing.Point(315, 253)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(70, 23)
        Me.ApplyButton.TabIndex = 9
        Me.ApplyButton.Text = "Set"
        Me.HintToolTip.SetToolTip(Me.ApplyButton, "Sets the values of the calculated geometric characteristics")
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.OkButton.Location = New System.Drawing.Point(239, 253)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(70, 23)
        Me.OkButton.TabIndex = 8
        Me.OkButton.Text = "Stand By"
        Me.HintToolTip.SetToolTip(Me.OkButton, "Closes the calculator and does not set the values to the calculated Geometric ch" & _
                "aracteristics")
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'FourthDimensionBox
        '
        Me.FourthDimensionBox.Location = New System.Drawing.Point(161, 125)
        Me.FourthDimensionBox.Name = "FourthDimensionBox"
        Me.FourthDimensionBox.Size = New System.Drawing.Size(72, 22)
        Me.FourthDimensionBox.TabIndex = 4
        Me.HintToolTip.SetToolTip(Me.FourthDimensionBox, "Section Height")
        '
        'ThirdDimensionBox
        '
        Me.ThirdDimensionBox.Location = New System.Drawing.Point(161, 102)
        Me.ThirdDimensionBox.Name = "ThirdDimensionBox"
        Me.ThirdDimensionBox.Size = New System.Drawing.Size(72, 22)
        Me.ThirdDimensionBox.TabIndex = 3
        Me.HintToolTip.SetToolTip(Me.ThirdDimensionBox, "Section Height")
        '
        'SixthDimensionBox
        '
        Me.SixthDimensionBox.Location = New System.Drawing.Point(161, 171)
        Me.SixthDimensionBox.Name = "SixthDimensionBox"
        Me.SixthDimensionBox.Size = New System.Drawing.Size(72, 22)
        Me.SixthDimensionBox.TabIndex = 6
        Me.HintToolTip.SetToolTip(Me.SixthDimensionBox, "Section Height")
        '
        'FifthDimensionBox
        '
        Me.FifthDimensionBox.Location = New System.Drawing.Point(161, 148)
        Me.FifthDimensionBox.Name = "FifthDimensionBox"
        Me.FifthDimensionBox.Size = New System.Drawing.Size(72, 22)
        Me.FifthDimensionBox.TabIndex = 5
        Me.HintToolTip.SetToolTip(Me.FifthDimensionBox, "Section Height")
        '
        'SectionTypeComboBox
        '
        Me.SectionTypeComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.SectionTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SectionTypeComboBox.FormattingEnabled = True
        Me.SectionTypeComboBox.ItemHeight = 23
        Me.SectionTypeComboBox.Location = New System.Drawing.Point(3, 21)
        Me.SectionTypeComboBox.Name = "SectionTypeComboBox"
        Me.SectionTypeComboBox.Size = New System.Drawing.Size(230, 29)
        Me.SectionTypeComboBox.TabIndex = 46
        Me.HintToolTip.SetToolTip(Me.SectionTypeComboBox, "Section type")
        '
        'PrecisionUpDown
        '
        Me.PrecisionUpDown.Location = New System.Drawing.Point(191, 209)
        Me.PrecisionUpDown.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.PrecisionUpDown.Name = "PrecisionUpDown"
        Me.PrecisionUpDown.Size = New System.Drawing.Size(42, 22)
        Me.PrecisionUpDown.TabIndex = 12
        Me.HintToolTip.SetToolTip(Me.PrecisionUpDown, "Number of digits after the decimal point to be set")
        Me.PrecisionUpDown.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HelpButton.Image = CType(resources.GetObject("HelpButton.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(3, 192)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(22, 22)
        Me.HelpButton.TabIndex = 102
        Me.HintToolTip.SetToolTip(Me.HelpButton, "Copy Selected Cells to Clipboard (Ctrl + C)")
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'SectionGrid
        '
        Me.SectionGrid.AllowUserToAddRows = False
        Me.SectionGrid.AllowUserToDeleteRows = False
        Me.SectionGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SectionGrid.ColumnHeadersHeight = 35
        Me.SectionGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SymbolColumn, Me.NameColumn, Me.ValueColumn})
        Me.SectionGrid.ContextMenuStrip = Me.GridContextMenu
        Me.SectionGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.SectionGrid.Location = New System.Drawing.Point(239, 5)
        Me.SectionGrid.Name = "SectionGrid"
        Me.SectionGrid.ReadOnly = True
        Me.SectionGrid.RowHeadersVisible = False
        Me.SectionGrid.RowHeadersWidth = 30
        Me.SectionGrid.Size = New System.Drawing.Size(295, 242)
        Me.SectionGrid.TabIndex = 13
        '
        'SymbolColumn
        '
        Me.SymbolColumn.HeaderText = "P"
        Me.SymbolColumn.Name = "SymbolColumn"
        Me.SymbolColumn.ReadOnly = True
        Me.SymbolColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SymbolColumn.ToolTipText = "Symbol"
        Me.SymbolColumn.Width = 50
        '
        'NameColumn
        '
        Me.NameColumn.HeaderText = "Name"
        Me.NameColumn.Name = "NameColumn"
        Me.NameColumn.ReadOnly = True
        Me.NameColumn.ToolTipText = "Geometric Parameter"
        Me.NameColumn.Width = 110
        '
        'ValueColumn
        '
        Me.ValueColumn.HeaderText = "Value"
        Me.ValueColumn.Name = "ValueColumn"
        Me.ValueColumn.ReadOnly = True
        Me.ValueColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ValueColumn.ToolTipText = "Calculated Value"
        Me.ValueColumn.Width = 120
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenuItem})
        Me.GridContextMenu.Name = "GridContextMenu"
        Me.GridContextMenu.Size = New System.Drawing.Size(103, 26)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "CopyMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CopyMenuItem.Text = "Copy"
        '
        'FirstDimensionLabel
        '
        Me.FirstDimensionLabel.AutoSize = True
        Me.FirstDimensionLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FirstDimensionLabel.Location = New System.Drawing.Point(136, 59)
        Me.FirstDimensionLabel.Name = "FirstDimensionLabel"
        Me.FirstDimensionLabel.Size = New System.Drawing.Size(24, 13)
        Me.FirstDimensionLabel.TabIndex = 29
        Me.FirstDimensionLabel.Text = "Hb :"
        '
        'SecondDimensionLabel
        '
        Me.SecondDimensionLabel.AutoSize = True
        Me.SecondDimensionLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SecondDimensionLabel.Location = New System.Drawing.Point(136, 82)
        Me.SecondDimensionLabel.Name = "SecondDimensionLabel"
        Me.SecondDimensionLabel.Size = New System.Drawing.Size(25, 13)
        Me.SecondDimensionLabel.TabIndex = 27
        Me.SecondDimensionLabel.Text = "Tb :"
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.BackColor = System.Drawing.Color.Yellow
        Me.StatusLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(0, 264)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(545, 15)
        Me.StatusLabel.TabIndex = 27
        Me.StatusLabel.Text = "Invalid Section Properties Setup."
        Me.StatusLabel.Visible = False
        '
        'InputErrorProvider
        '
        Me.InputErrorProvider.ContainerControl = Me
        '
        'FourthDimensionLabel
        '
        Me.FourthDimensionLabel.AutoSize = True
        Me.FourthDimensionLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FourthDimensionLabel.Location = New System.Drawing.Point(136, 128)
        Me.FourthDimensionLabel.Name = "FourthDimensionLabel"
        Me.FourthDimensionLabel.Size = New System.Drawing.Size(25, 13)
        Me.FourthDimensionLabel.TabIndex = 40
        Me.FourthDimensionLabel.Text = "Ti :"
        '
        'ThirdDimensionLabel
        '
        Me.ThirdDimensionLabel.AutoSize = True
        Me.ThirdDimensionLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ThirdDimensionLabel.Location = New System.Drawing.Point(136, 105)
        Me.ThirdDimensionLabel.Name = "ThirdDimensionLabel"
        Me.ThirdDimensionLabel.Size = New System.Drawing.Size(23, 13)
        Me.ThirdDimensionLabel.TabIndex = 41
        Me.ThirdDimensionLabel.Text = "T0:"
        '
        'SixthDimensionLabel
        '
        Me.SixthDimensionLabel.AutoSize = True
        Me.SixthDimensionLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SixthDimensionLabel.Location = New System.Drawing.Point(136, 174)
        Me.SixthDimensionLabel.Name = "SixthDimensionLabel"
        Me.SixthDimensionLabel.Size = New System.Drawing.Size(22, 13)
        Me.SixthDimensionLabel.TabIndex = 44
        Me.SixthDimensionLabel.Text = "tb:"
        '
        'FifthDimensionLabel
        '
        Me.FifthDimensionLabel.AutoSize = True
        Me.FifthDimensionLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FifthDimensionLabel.Location = New System.Drawing.Point(136, 151)
        Me.FifthDimensionLabel.Name = "FifthDimensionLabel"
        Me.FifthDimensionLabel.Size = New System.Drawing.Size(24, 13)
        Me.FifthDimensionLabel.TabIndex = 45
        Me.FifthDimensionLabel.Text = "Th :"
        '
        'ShapeLabel
        '
        Me.ShapeLabel.AutoSize = True
        Me.ShapeLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ShapeLabel.Location = New System.Drawing.Point(0, 5)
        Me.ShapeLabel.Name = "ShapeLabel"
        Me.ShapeLabel.Size = New System.Drawing.Size(74, 13)
        Me.ShapeLabel.TabIndex = 47
        Me.ShapeLabel.Text = "Section Type:"
        '
        'ComboImageList
        '
        Me.ComboImageList.ImageStream = CType(resources.GetObject("ComboImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ComboImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ComboImageList.Images.SetKeyName(0, "SecHollowRectangular-KeyName")
        Me.ComboImageList.Images.SetKeyName(1, "SecHollowRectangular-KeyName")
        Me.ComboImageList.Images.SetKeyName(2, "SecHollowRectangular-KeyName")
        Me.ComboImageList.Images.SetKeyName(3, "SecGeneral-KeyName")
        Me.ComboImageList.Images.SetKeyName(4, "SecHollowCircle-KeyName")
        Me.ComboImageList.Images.SetKeyName(5, "SecHollowCircle-KeyName")
        Me.ComboImageList.Images.SetKeyName(6, "SecGeneralFlanged-KeyName")
        Me.ComboImageList.Images.SetKeyName(7, "SecGeneralFlanged-KeyName")
        Me.ComboImageList.Images.SetKeyName(8, "SecGeneralFlanged-KeyName")
        Me.ComboImageList.Images.SetKeyName(9, "SecGeneralFlanged-KeyName")
        Me.ComboImageList.Images.SetKeyName(10, "SecGeneralFlanged-KeyName")
        Me.ComboImageList.Images.SetKeyName(11, "SecGeneralFlanged-KeyName")
        Me.ComboImageList.Images.SetKeyName(12, "SecGeneralFlanged-KeyName")
        Me.ComboImageList.Images.SetKeyName(13, "SecGeneralFlanged-KeyName")
        Me.ComboImageList.Images.SetKeyName(14, "SecGeneralFlanged-KeyName")
        '
        'PictureImageList
        '
        Me.PictureImageList.ImageStream = CType(resources.GetObject("PictureImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.PictureImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.PictureImageList.Images.SetKeyName(0, "SecHollowRectangular-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(1, "SecHollowRectangular-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(2, "SecHollowRectangular-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(3, "SecGeneralFlanged-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(4, "SecHollowCircle.emf")
        Me.PictureImageList.Images.SetKeyName(5, "SecHollowCircle.emf")
        Me.PictureImageList.Images.SetKeyName(6, "SecGeneral-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(7, "SecGeneral-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(8, "SecGeneral-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(9, "SecGeneral-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(10, "SecGeneral-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(11, "SecGeneral-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(12, "SecGeneral-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(13, "SecGeneral-KeyName.emf")
        Me.PictureImageList.Images.SetKeyName(14, "SecGeneral-KeyName.emf")
        '
        'ShapePictureBox
        '
        Me.ShapePictureBox.Location = New System.Drawing.Point(3, 56)
        Me.ShapePictureBox.Name = "ShapePictureBox"
        Me.ShapePictureBox.Size = New System.Drawing.Size(130, 130)
        Me.ShapePictureBox.TabIndex = 49
        Me.ShapePictureBox.TabStop = False
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(118, 211)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(72, 13)
        Me.NoteLabel.TabIndex = 51
        Me.NoteLabel.Text = "Decimal Places :"
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ContextHelp
        '
        Me.ContextHelp.HelpNamespace = "Beam Analyzer Help.chm"
        '
        'frmSectionPropertiesCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 281)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.PrecisionUpDown)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.ShapePictureBox)
        Me.Controls.Add(Me.SectionTypeComboBox)
        Me.Controls.Add(Me.ShapeLabel)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.SixthDimensionBox)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.SixthDimensionLabel)
        Me.Controls.Add(Me.FifthDimensionBox)
        Me.Controls.Add(Me.FifthDimensionLabel)
        Me.Controls.Add(Me.FourthDimensionBox)
        Me.Controls.Add(Me.FourthDimensionLabel)
        Me.Controls.Add(Me.ThirdDimensionBox)
        Me.Controls.Add(Me.ThirdDimensionLabel)
        Me.Controls.Add(Me.SecondDimensionBox)
        Me.Controls.Add(Me.SecondDimensionLabel)
        Me.Controls.Add(Me.FirstDimensionBox)
        Me.Controls.Add(Me.FirstDimensionLabel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.SectionGrid)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ContextHelp.SetHelpKeyword(Me, "frmSecCalc.htm")
        Me.ContextHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(555, 320)
        Me.Name = "frmSectionPropertiesCalculator"
        Me.ContextHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Section Properties Calculator..."
        CType(Me.PrecisionUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SectionGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        CType(Me.InputErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShapePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents SectionGrid As System.Windows.Forms.DataGridView
    Friend WithEvents FirstDimensionLabel As System.Windows.Forms.Label
    Friend WithEvents FirstDimensionBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondDimensionLabel As System.Windows.Forms.Label
    Friend WithEvents SecondDimensionBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents InputErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents SixthDimensionBox As System.Windows.Forms.TextBox
    Friend WithEvents SixthDimensionLabel As System.Windows.Forms.Label
    Friend WithEvents FifthDimensionBox As System.Windows.Forms.TextBox
    Friend WithEvents FifthDimensionLabel As System.Windows.Forms.Label
    Friend WithEvents FourthDimensionBox As System.Windows.Forms.TextBox
    Friend WithEvents FourthDimensionLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdDimensionBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirdDimensionLabel As System.Windows.Forms.Label
    Friend WithEvents SectionTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ShapeLabel As System.Windows.Forms.Label
    Friend WithEvents ComboImageList As System.Windows.Forms.ImageList
    Friend WithEvents PictureImageList As System.Windows.Forms.ImageList
    Friend WithEvents ShapePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PrecisionUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents SymbolColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents HelpButton As System.Windows.Forms.Button
End Class
