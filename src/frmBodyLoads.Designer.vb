<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBodyLoads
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBodyLoads))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.AccelYTextBox = New System.Windows.Forms.TextBox()
        Me.AccelXTextBox = New System.Windows.Forms.TextBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.AccelYLabel = New System.Windows.Forms.Label()
        Me.AccelXLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ImageIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.CalcWorker = New System.ComponentModel.BackgroundWorker()
        Me.InputErrors = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HelpLinks = New System.Windows.Forms.HelpProvider()
        Me.ValuesGrid = New System.Windows.Forms.DataGridView()
        Me.DensityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AreaColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ForceXColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ForceYColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WeightColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InputPanel = New System.Windows.Forms.Panel()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.GridContextMenu.SuspendLayout()
        CType(Me.InputErrors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValuesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InputPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStripCopy"
        Me.GridContextMenu.Size = New System.Drawing.Size(103, 26)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "ToolStripMenuItemCopy"
        Me.CopyMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CopyMenuItem.Text = "Copy"
        '
        'AccelYTextBox
        '
        Me.AccelYTextBox.Location = New System.Drawing.Point(63, 49)
        Me.AccelYTextBox.Name = "TextBoxAccelY"
        Me.AccelYTextBox.Size = New System.Drawing.Size(65, 22)
        Me.AccelYTextBox.TabIndex = 1
        Me.HintToolTip.SetToolTip(Me.AccelYTextBox, "y direction acceleration.")
        '
        'AccelXTextBox
        '
        Me.AccelXTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.AccelXTextBox.Location = New System.Drawing.Point(63, 25)
        Me.AccelXTextBox.Name = "TextBoxAccelX"
        Me.AccelXTextBox.Size = New System.Drawing.Size(65, 22)
        Me.AccelXTextBox.TabIndex = 0
        Me.HintToolTip.SetToolTip(Me.AccelXTextBox, "x direction acceleration.")
        '
        'ClearButton
        '
        Me.ClearButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ClearButton.Location = New System.Drawing.Point(155, 32)
        Me.ClearButton.Name = "ButtonApplyMaterial"
        Me.ClearButton.Size = New System.Drawing.Size(79, 27)
        Me.ClearButton.TabIndex = 2
        Me.ClearButton.Text = "Remove all"
        Me.HintToolTip.SetToolTip(Me.ClearButton, "Remove all selected material from materials list")
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(441, 385)
        Me.CloseButton.Name = "ButtonOK"
        Me.CloseButton.Size = New System.Drawing.Size(96, 27)
        Me.CloseButton.TabIndex = 4
        Me.CloseButton.Text = "Close"
        Me.HintToolTip.SetToolTip(Me.CloseButton, "Close the dialog")
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HelpButton.Image = CType(resources.GetObject("ButtonHelp.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(441, 340)
        Me.HelpButton.Name = "ButtonHelp"
        Me.HelpButton.Size = New System.Drawing.Size(22, 22)
        Me.HelpButton.TabIndex = 104
        Me.HintToolTip.SetToolTip(Me.HelpButton, "Help")
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'AccelYLabel
        '
        Me.AccelYLabel.AutoSize = True
        Me.AccelYLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.AccelYLabel.Location = New System.Drawing.Point(32, 52)
        Me.AccelYLabel.Name = "Label36"
        Me.AccelYLabel.Size = New System.Drawing.Size(29, 13)
        Me.AccelYLabel.TabIndex = 21
        Me.AccelYLabel.Text = "Y : "
        '
        'AccelXLabel
        '
        Me.AccelXLabel.AutoSize = True
        Me.AccelXLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.AccelXLabel.Location = New System.Drawing.Point(32, 28)
        Me.AccelXLabel.Name = "Label37"
        Me.AccelXLabel.Size = New System.Drawing.Size(30, 13)
        Me.AccelXLabel.TabIndex = 2
        Me.AccelXLabel.Text = "X : "
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.BackColor = System.Drawing.Color.Yellow
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.StatusLabel.Location = New System.Drawing.Point(0, 319)
        Me.StatusLabel.Name = "LabelTextInfoBody"
        Me.StatusLabel.Size = New System.Drawing.Size(542, 15)
        Me.StatusLabel.TabIndex = 5
        Me.StatusLabel.Text = "Copy Material with Ctrl + C"
        Me.StatusLabel.Visible = False
        '
        'ImageIcons
        '
        Me.ImageIcons.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageIcons.Images.SetKeyName(0, "1uparr.ico")
        Me.ImageIcons.Images.SetKeyName(1, "1dnarr.ico")
        Me.ImageIcons.Images.SetKeyName(2, "2dnarr.ico")
        Me.ImageIcons.Images.SetKeyName(3, "2uparr.ico")
        Me.ImageIcons.Images.SetKeyName(4, "3dnarr.ico")
        Me.ImageIcons.Images.SetKeyName(5, "3uparr.ico")
        Me.ImageIcons.Images.SetKeyName(6, "4dnarr.ico")
        Me.ImageIcons.Images.SetKeyName(7, "4uparr.ico")
        '
        'InputErrors
        '
        Me.InputErrors.ContainerControl = Me
        '
        'HelpLinks
        '
        Me.HelpLinks.HelpNamespace = "Help.chm"
        '
        'ValuesGrid
        '
        Me.ValuesGrid.AllowUserToAddRows = False
        Me.ValuesGrid.AllowUserToDeleteRows = False
        Me.ValuesGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValuesGrid.ColumnHeadersHeight = 35
        Me.ValuesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DensityColumn, Me.AreaColumn, Me.ForceXColumn, Me.ForceYColumn, Me.WeightColumn})
        Me.ValuesGrid.ContextMenuStrip = Me.GridContextMenu
        Me.ValuesGrid.Location = New System.Drawing.Point(0, 0)
        Me.ValuesGrid.Name = "DataGridViewBodyLoads"
        Me.ValuesGrid.RowHeadersWidth = 60
        Me.ValuesGrid.Size = New System.Drawing.Size(543, 334)
        Me.ValuesGrid.TabIndex = 22
        '
        'DensityColumn
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Gainsboro
        Me.DensityColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.DensityColumn.HeaderText = "Selected Elements Density"
        Me.DensityColumn.Name = "DensityColumn"
        Me.DensityColumn.ReadOnly = True
        Me.DensityColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DensityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DensityColumn.ToolTipText = "Not editable"
        Me.DensityColumn.Width = 95
        '
        'AreaColumn
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Gainsboro
        Me.AreaColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.AreaColumn.HeaderText = "Selected Elements Area"
        Me.AreaColumn.Name = "AreaColumn"
        Me.AreaColumn.ReadOnly = True
        Me.AreaColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AreaColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AreaColumn.ToolTipText = "Not editable"
        Me.AreaColumn.Width = 95
        '
        'ForceXColumn
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Gainsboro
        Me.ForceXColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.ForceXColumn.HeaderText = "Selected Elements Accel. x"
        Me.ForceXColumn.Name = "AccelXColumn"
        Me.ForceXColumn.ReadOnly = True
        Me.ForceXColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ForceXColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ForceXColumn.ToolTipText = "Not editable"
        Me.ForceXColumn.Width = 95
        '
        'ForceYColumn
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        Me.ForceYColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.ForceYColumn.HeaderText = "Selected Elements Accel. y"
        Me.ForceYColumn.Name = "AccelYColumn"
        Me.ForceYColumn.ReadOnly = True
        Me.ForceYColumn.ToolTipText = "Not editable"
        Me.ForceYColumn.Width = 95
        '
        'WeightColumn
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Gainsboro
        Me.WeightColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.WeightColumn.HeaderText = "Length"
        Me.WeightColumn.Name = "Length"
        Me.WeightColumn.ReadOnly = True
        Me.WeightColumn.ToolTipText = "Not editable"
        Me.WeightColumn.Width = 95
        '
        'InputPanel
        '
        Me.InputPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.InputPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InputPanel.Controls.Add(Me.HeaderLabel)
        Me.InputPanel.Controls.Add(Me.AccelXTextBox)
        Me.InputPanel.Controls.Add(Me.AccelXLabel)
        Me.InputPanel.Controls.Add(Me.ClearButton)
        Me.InputPanel.Controls.Add(Me.AccelYTextBox)
        Me.InputPanel.Controls.Add(Me.AccelYLabel)
        Me.InputPanel.Location = New System.Drawing.Point(0, 340)
        Me.InputPanel.Name = "Panel1"
        Me.InputPanel.Size = New System.Drawing.Size(436, 80)
        Me.InputPanel.TabIndex = 23
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = True
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.HeaderLabel.Location = New System.Drawing.Point(3, 3)
        Me.HeaderLabel.Name = "Label5"
        Me.HeaderLabel.Size = New System.Drawing.Size(141, 13)
        Me.HeaderLabel.TabIndex = 22
        Me.HeaderLabel.Text = "Added Acceleration To All"
        '
        'frmBodyLoads
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 425)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.InputPanel)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.ValuesGrid)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.HelpLinks.SetHelpKeyword(Me, "Dialog_Interfaces.htm#Body_Loads")
        Me.HelpLinks.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(560, 380)
        Me.Name = "frmBodyLoads"
        Me.HelpLinks.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Body Loads"
        Me.GridContextMenu.ResumeLayout(False)
        CType(Me.InputErrors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValuesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InputPanel.ResumeLayout(False)
        Me.InputPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents AccelYLabel As System.Windows.Forms.Label
    Friend WithEvents AccelYTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AccelXLabel As System.Windows.Forms.Label
    Friend WithEvents AccelXTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents ImageIcons As System.Windows.Forms.ImageList
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalcWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents InputErrors As System.Windows.Forms.ErrorProvider
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents HelpLinks As System.Windows.Forms.HelpProvider
    Friend WithEvents ValuesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DensityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AreaColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ForceXColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ForceYColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WeightColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InputPanel As System.Windows.Forms.Panel
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button
End Class
