<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportDXF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportDXF))
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.LogTextBox = New System.Windows.Forms.TextBox()
        Me.PolylineCheckBox = New System.Windows.Forms.CheckBox()
        Me.LineCheckBox = New System.Windows.Forms.CheckBox()
        Me.SkipZeroCheckBox = New System.Windows.Forms.CheckBox()
        Me.AttributesCheckBox = New System.Windows.Forms.CheckBox()
        Me.HelpTextBox = New System.Windows.Forms.TextBox()
        Me.BlockCheckBox = New System.Windows.Forms.CheckBox()
        Me.TextCheckBox = New System.Windows.Forms.CheckBox()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem})
        Me.ContextMenu.Name = "ContextMenuStrip1"
        Me.ContextMenu.Size = New System.Drawing.Size(103, 26)
        '
        'MenuItem
        '
        Me.MenuItem.Name = "CopyToolStripMenuItem"
        Me.MenuItem.Size = New System.Drawing.Size(102, 22)
        Me.MenuItem.Text = "Copy"
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(352, 262)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(79, 27)
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = "Cancel"
        Me.ToolTip.SetToolTip(Me.CancelButton, "Click to close this form.")
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'BrowseButton
        '
        Me.BrowseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.BrowseButton.Location = New System.Drawing.Point(352, 229)
        Me.BrowseButton.Name = "btnClear"
        Me.BrowseButton.Size = New System.Drawing.Size(79, 27)
        Me.BrowseButton.TabIndex = 22
        Me.BrowseButton.Text = "Import..."
        Me.ToolTip.SetToolTip(Me.BrowseButton, "Choose a DXF file and import it.")
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'LogTextBox
        '
        Me.LogTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.LogTextBox.Location = New System.Drawing.Point(6, 192)
        Me.LogTextBox.Multiline = True
        Me.LogTextBox.Name = "txtResult"
        Me.LogTextBox.Size = New System.Drawing.Size(340, 97)
        Me.LogTextBox.TabIndex = 18
        Me.LogTextBox.Text = "Results :"
        '
        'PolylineCheckBox
        '
        Me.PolylineCheckBox.AutoSize = True
        Me.PolylineCheckBox.Checked = True
        Me.PolylineCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PolylineCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.PolylineCheckBox.Location = New System.Drawing.Point(6, 12)
        Me.PolylineCheckBox.Name = "chkLINE"
        Me.PolylineCheckBox.Size = New System.Drawing.Size(408, 17)
        Me.PolylineCheckBox.TabIndex = 18
        Me.PolylineCheckBox.Text = "LINE (2 dimension line defined by two points. Each point represents a node in 2D " &
    "models.)"
        Me.ToolTip.SetToolTip(Me.PolylineCheckBox, "Import LINE  (2 dimension line defined by two points)")
        Me.PolylineCheckBox.UseVisualStyleBackColor = True
        '
        'LineCheckBox
        '
        Me.LineCheckBox.AutoSize = True
        Me.LineCheckBox.Checked = True
        Me.LineCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LineCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LineCheckBox.Location = New System.Drawing.Point(6, 28)
        Me.LineCheckBox.Name = "chkNewModel"
        Me.LineCheckBox.Size = New System.Drawing.Size(176, 17)
        Me.LineCheckBox.TabIndex = 19
        Me.LineCheckBox.Text = "Create New Model  (Previous data are lost. )"
        Me.ToolTip.SetToolTip(Me.LineCheckBox, "Create new 2D model while importing DXF file (Previous data are lost)")
        Me.LineCheckBox.UseVisualStyleBackColor = True
        '
        'SkipZeroCheckBox
        '
        Me.SkipZeroCheckBox.AutoSize = True
        Me.SkipZeroCheckBox.Checked = True
        Me.SkipZeroCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SkipZeroCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.SkipZeroCheckBox.Location = New System.Drawing.Point(6, 44)
        Me.SkipZeroCheckBox.Name = "chkLWPOLYLINE"
        Me.SkipZeroCheckBox.Size = New System.Drawing.Size(195, 17)
        Me.SkipZeroCheckBox.TabIndex = 20
        Me.SkipZeroCheckBox.Text = "LWPOLYLINE (2 dimensional polylines. )"
        Me.ToolTip.SetToolTip(Me.SkipZeroCheckBox, "Import LIGHTWEIGHT_POLYLINE ")
        Me.SkipZeroCheckBox.UseVisualStyleBackColor = True
        '
        'AttributesCheckBox
        '
        Me.AttributesCheckBox.AutoSize = True
        Me.AttributesCheckBox.Checked = True
        Me.AttributesCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AttributesCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.AttributesCheckBox.Location = New System.Drawing.Point(6, 60)
        Me.AttributesCheckBox.Name = "chkPOLYLINE"
        Me.AttributesCheckBox.Size = New System.Drawing.Size(371, 17)
        Me.AttributesCheckBox.TabIndex = 27
        Me.AttributesCheckBox.Tag = ""
        Me.AttributesCheckBox.Text = "2D-POLYLINE and 3D-POLYLINE  (Polylines with three dimensional polylines. )"
        Me.ToolTip.SetToolTip(Me.AttributesCheckBox, resources.GetString("chkPOLYLINE.ToolTip"))
        Me.AttributesCheckBox.UseVisualStyleBackColor = True
        '
        'HelpTextBox
        '
        Me.HelpTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.HelpTextBox.Location = New System.Drawing.Point(6, 122)
        Me.HelpTextBox.Multiline = True
        Me.HelpTextBox.Name = "txtMemberError"
        Me.HelpTextBox.Size = New System.Drawing.Size(425, 64)
        Me.HelpTextBox.TabIndex = 28
        Me.HelpTextBox.Text = resources.GetString("txtMemberError.Text")
        '
        'BlockCheckBox
        '
        Me.BlockCheckBox.AutoSize = True
        Me.BlockCheckBox.Checked = True
        Me.BlockCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BlockCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BlockCheckBox.Location = New System.Drawing.Point(6, 76)
        Me.BlockCheckBox.Name = "chkScale"
        Me.BlockCheckBox.Size = New System.Drawing.Size(279, 17)
        Me.BlockCheckBox.TabIndex = 29
        Me.BlockCheckBox.Tag = ""
        Me.BlockCheckBox.Text = "2D only  (Lines with a Z coordinate other than 0 are skipped)"
        Me.ToolTip.SetToolTip(Me.BlockCheckBox, resources.GetString("chkScale.ToolTip"))
        Me.BlockCheckBox.UseVisualStyleBackColor = True
        '
        'TextCheckBox
        '
        Me.TextCheckBox.AutoSize = True
        Me.TextCheckBox.Checked = True
        Me.TextCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TextCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextCheckBox.Location = New System.Drawing.Point(6, 92)
        Me.TextCheckBox.Name = "chkZoomtoFit"
        Me.TextCheckBox.Size = New System.Drawing.Size(370, 17)
        Me.TextCheckBox.TabIndex = 30
        Me.TextCheckBox.Tag = ""
        Me.TextCheckBox.Text = "Zoom To Fit (Image is sized fit into the window while rendering)"
        Me.ToolTip.SetToolTip(Me.TextCheckBox, resources.GetString("chkZoomtoFit.ToolTip"))
        Me.TextCheckBox.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HelpButton.Image = CType(resources.GetObject("btnOpenFile.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(352, 192)
        Me.HelpButton.Name = "btnOpenFile"
        Me.HelpButton.Size = New System.Drawing.Size(22, 22)
        Me.HelpButton.TabIndex = 102
        Me.ToolTip.SetToolTip(Me.HelpButton, "Help")
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Beam.2D.chm"
        '
        'FrmImportDXF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(436, 295)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.TextCheckBox)
        Me.Controls.Add(Me.BlockCheckBox)
        Me.Controls.Add(Me.HelpTextBox)
        Me.Controls.Add(Me.AttributesCheckBox)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.SkipZeroCheckBox)
        Me.Controls.Add(Me.LogTextBox)
        Me.Controls.Add(Me.LineCheckBox)
        Me.Controls.Add(Me.PolylineCheckBox)
        Me.Controls.Add(Me.CancelButton)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.HelpProvider.SetHelpKeyword(Me, "shport_dxfmodel_data.html")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 280)
        Me.Name = "FrmImportDXF"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import DXF"
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents LogTextBox As System.Windows.Forms.TextBox
    Friend Shadows WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PolylineCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LineCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SkipZeroCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AttributesCheckBox As System.Windows.Forms.CheckBox
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents HelpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BlockCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TextCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
End Class
