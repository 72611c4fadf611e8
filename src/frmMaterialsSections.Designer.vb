' Designer part of the materials and sections dialog frmMaterialsSections.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaterialsSections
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
        Me.MaterialsGroup = New System.Windows.Forms.GroupBox()
        Me.MaterialsList = New System.Windows.Forms.ListBox()
        Me.MaterialsNameLabel = New System.Windows.Forms.Label()
        Me.MatNameTextBox = New System.Windows.Forms.TextBox()
        Me.MaterialsDensityLabel = New System.Windows.Forms.Label()
        Me.txtDensity = New System.Windows.Forms.TextBox()
        Me.MaterialsELabel = New System.Windows.Forms.Label()
        Me.txtE = New System.Windows.Forms.TextBox()
        Me.AddMaterialButton = New System.Windows.Forms.Button()
        Me.ModifyMaterialButton = New System.Windows.Forms.Button()
        Me.RemoveMaterialButton = New System.Windows.Forms.Button()
        Me.SectionsGroup = New System.Windows.Forms.GroupBox()
        Me.SectionsList = New System.Windows.Forms.ListBox()
        Me.SectionsNameLabel = New System.Windows.Forms.Label()
        Me.SecNameTextBox = New System.Windows.Forms.TextBox()
        Me.SectionsAreaLabel = New System.Windows.Forms.Label()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.SectionsInertiaLabel = New System.Windows.Forms.Label()
        Me.txtIyy = New System.Windows.Forms.TextBox()
        Me.AddSectionButton = New System.Windows.Forms.Button()
        Me.ModifySectionButton = New System.Windows.Forms.Button()
        Me.RemoveSectionButton = New System.Windows.Forms.Button()
        Me.CalculatorButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.MaterialsGroup.SuspendLayout()
        Me.SectionsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'MaterialsGroup
        '
        Me.MaterialsGroup.Controls.Add(Me.MaterialsList)
        Me.MaterialsGroup.Controls.Add(Me.MaterialsNameLabel)
        Me.MaterialsGroup.Controls.Add(Me.MatNameTextBox)
        Me.MaterialsGroup.Controls.Add(Me.MaterialsDensityLabel)
        Me.MaterialsGroup.Controls.Add(Me.txtDensity)
        Me.MaterialsGroup.Controls.Add(Me.MaterialsELabel)
        Me.MaterialsGroup.Controls.Add(Me.txtE)
        Me.MaterialsGroup.Controls.Add(Me.AddMaterialButton)
        Me.MaterialsGroup.Controls.Add(Me.ModifyMaterialButton)
        Me.MaterialsGroup.Controls.Add(Me.RemoveMaterialButton)
        Me.MaterialsGroup.Location = New System.Drawing.Point(8, 8)
        Me.MaterialsGroup.Name = "MaterialsGroup"
        Me.MaterialsGroup.Size = New System.Drawing.Size(268, 290)
        Me.MaterialsGroup.TabIndex = 0
        Me.MaterialsGroup.TabStop = False
        Me.MaterialsGroup.Text = "Materials"
        '
        'MaterialsList
        '
        Me.MaterialsList.IntegralHeight = False
        Me.MaterialsList.Location = New System.Drawing.Point(8, 20)
        Me.MaterialsList.Name = "MaterialsList"
        Me.MaterialsList.Size = New System.Drawing.Size(252, 108)
        Me.MaterialsList.TabIndex = 0
        '
        'MaterialsNameLabel
        '
        Me.MaterialsNameLabel.AutoSize = True
        Me.MaterialsNameLabel.Location = New System.Drawing.Point(8, 141)
        Me.MaterialsNameLabel.Name = "MaterialsNameLabel"
        Me.MaterialsNameLabel.Size = New System.Drawing.Size(50, 13)
        Me.MaterialsNameLabel.TabIndex = 1
        Me.MaterialsNameLabel.Text = "Name"
        '
        'MatNameTextBox
        '
        Me.MatNameTextBox.Location = New System.Drawing.Point(70, 138)
        Me.MatNameTextBox.Name = "MatNameTextBox"
        Me.MatNameTextBox.Size = New System.Drawing.Size(190, 20)
        Me.MatNameTextBox.TabIndex = 2
        '
        'MaterialsDensityLabel
        '
        Me.MaterialsDensityLabel.AutoSize = True
        Me.MaterialsDensityLabel.Location = New System.Drawing.Point(8, 167)
        Me.MaterialsDensityLabel.Name = "MaterialsDensityLabel"
        Me.MaterialsDensityLabel.Size = New System.Drawing.Size(50, 13)
        Me.MaterialsDensityLabel.TabIndex = 3
        Me.MaterialsDensityLabel.Text = "Density"
        '
        'txtDensity
        '
        Me.txtDensity.Location = New System.Drawing.Point(70, 164)
        Me.txtDensity.Name = "txtDensity"
        Me.txtDensity.Size = New System.Drawing.Size(190, 20)
        Me.txtDensity.TabIndex = 4
        '
        'MaterialsELabel
        '
        Me.MaterialsELabel.AutoSize = True
        Me.MaterialsELabel.Location = New System.Drawing.Point(8, 193)
        Me.MaterialsELabel.Name = "MaterialsELabel"
        Me.MaterialsELabel.Size = New System.Drawing.Size(50, 13)
        Me.MaterialsELabel.TabIndex = 5
        Me.MaterialsELabel.Text = "E"
        '
        'txtE
        '
        Me.txtE.Location = New System.Drawing.Point(70, 190)
        Me.txtE.Name = "txtE"
        Me.txtE.Size = New System.Drawing.Size(190, 20)
        Me.txtE.TabIndex = 6
        '
        'AddMaterialButton
        '
        Me.AddMaterialButton.Location = New System.Drawing.Point(8, 222)
        Me.AddMaterialButton.Name = "AddMaterialButton"
        Me.AddMaterialButton.Size = New System.Drawing.Size(80, 27)
        Me.AddMaterialButton.TabIndex = 7
        Me.AddMaterialButton.Text = "Add"
        Me.AddMaterialButton.UseVisualStyleBackColor = True
        '
        'ModifyMaterialButton
        '
        Me.ModifyMaterialButton.Location = New System.Drawing.Point(94, 222)
        Me.ModifyMaterialButton.Name = "ModifyMaterialButton"
        Me.ModifyMaterialButton.Size = New System.Drawing.Size(80, 27)
        Me.ModifyMaterialButton.TabIndex = 8
        Me.ModifyMaterialButton.Text = "Modify"
        Me.ModifyMaterialButton.UseVisualStyleBackColor = True
        '
        'RemoveMaterialButton
        '
        Me.RemoveMaterialButton.Location = New System.Drawing.Point(180, 222)
        Me.RemoveMaterialButton.Name = "RemoveMaterialButton"
        Me.RemoveMaterialButton.Size = New System.Drawing.Size(80, 27)
        Me.RemoveMaterialButton.TabIndex = 9
        Me.RemoveMaterialButton.Text = "Remove"
        Me.RemoveMaterialButton.UseVisualStyleBackColor = True
        '
        'SectionsGroup
        '
        Me.SectionsGroup.Controls.Add(Me.SectionsList)
        Me.SectionsGroup.Controls.Add(Me.SectionsNameLabel)
        Me.SectionsGroup.Controls.Add(Me.SecNameTextBox)
        Me.SectionsGroup.Controls.Add(Me.SectionsAreaLabel)
        Me.SectionsGroup.Controls.Add(Me.txtA)
        Me.SectionsGroup.Controls.Add(Me.SectionsInertiaLabel)
        Me.SectionsGroup.Controls.Add(Me.txtIyy)
        Me.SectionsGroup.Controls.Add(Me.AddSectionButton)
        Me.SectionsGroup.Controls.Add(Me.ModifySectionButton)
        Me.SectionsGroup.Controls.Add(Me.RemoveSectionButton)
        Me.SectionsGroup.Controls.Add(Me.CalculatorButton)
        Me.SectionsGroup.Location = New System.Drawing.Point(284, 8)
        Me.SectionsGroup.Name = "SectionsGroup"
        Me.SectionsGroup.Size = New System.Drawing.Size(268, 290)
        Me.SectionsGroup.TabIndex = 1
        Me.SectionsGroup.TabStop = False
        Me.SectionsGroup.Text = "Sections"
        '
        'SectionsList
        '
        Me.SectionsList.IntegralHeight = False
        Me.SectionsList.Location = New System.Drawing.Point(8, 20)
        Me.SectionsList.Name = "SectionsList"
        Me.SectionsList.Size = New System.Drawing.Size(252, 108)
        Me.SectionsList.TabIndex = 0
        '
        'SectionsNameLabel
        '
        Me.SectionsNameLabel.AutoSize = True
        Me.SectionsNameLabel.Location = New System.Drawing.Point(8, 141)
        Me.SectionsNameLabel.Name = "SectionsNameLabel"
        Me.SectionsNameLabel.Size = New System.Drawing.Size(50, 13)
        Me.SectionsNameLabel.TabIndex = 1
        Me.SectionsNameLabel.Text = "Name"
        '
        'SecNameTextBox
        '
        Me.SecNameTextBox.Location = New System.Drawing.Point(70, 138)
        Me.SecNameTextBox.Name = "SecNameTextBox"
        Me.SecNameTextBox.Size = New System.Drawing.Size(190, 20)
        Me.SecNameTextBox.TabIndex = 2
        '
        'SectionsAreaLabel
        '
        Me.SectionsAreaLabel.AutoSize = True
        Me.SectionsAreaLabel.Location = New System.Drawing.Point(8, 167)
        Me.SectionsAreaLabel.Name = "SectionsAreaLabel"
        Me.SectionsAreaLabel.Size = New System.Drawing.Size(50, 13)
        Me.SectionsAreaLabel.TabIndex = 3
        Me.SectionsAreaLabel.Text = "Area A"
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(70, 164)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(190, 20)
        Me.txtA.TabIndex = 4
        '
        'SectionsInertiaLabel
        '
        Me.SectionsInertiaLabel.AutoSize = True
        Me.SectionsInertiaLabel.Location = New System.Drawing.Point(8, 193)
        Me.SectionsInertiaLabel.Name = "SectionsInertiaLabel"
        Me.SectionsInertiaLabel.Size = New System.Drawing.Size(50, 13)
        Me.SectionsInertiaLabel.TabIndex = 5
        Me.SectionsInertiaLabel.Text = "Inertia I"
        '
        'txtIyy
        '
        Me.txtIyy.Location = New System.Drawing.Point(70, 190)
        Me.txtIyy.Name = "txtIyy"
        Me.txtIyy.Size = New System.Drawing.Size(190, 20)
        Me.txtIyy.TabIndex = 6
        '
        'AddSectionButton
        '
        Me.AddSectionButton.Location = New System.Drawing.Point(8, 222)
        Me.AddSectionButton.Name = "AddSectionButton"
        Me.AddSectionButton.Size = New System.Drawing.Size(80, 27)
        Me.AddSectionButton.TabIndex = 7
        Me.AddSectionButton.Text = "Add"
        Me.AddSectionButton.UseVisualStyleBackColor = True
        '
        'ModifySectionButton
        '
        Me.ModifySectionButton.Location = New System.Drawing.Point(94, 222)
        Me.ModifySectionButton.Name = "ModifySectionButton"
        Me.ModifySectionButton.Size = New System.Drawing.Size(80, 27)
        Me.ModifySectionButton.TabIndex = 8
        Me.ModifySectionButton.Text = "Modify"
        Me.ModifySectionButton.UseVisualStyleBackColor = True
        '
        'RemoveSectionButton
        '
        Me.RemoveSectionButton.Location = New System.Drawing.Point(180, 222)
        Me.RemoveSectionButton.Name = "RemoveSectionButton"
        Me.RemoveSectionButton.Size = New System.Drawing.Size(80, 27)
        Me.RemoveSectionButton.TabIndex = 9
        Me.RemoveSectionButton.Text = "Remove"
        Me.RemoveSectionButton.UseVisualStyleBackColor = True
        '
        'CalculatorButton
        '
        Me.CalculatorButton.Location = New System.Drawing.Point(8, 255)
        Me.CalculatorButton.Name = "CalculatorButton"
        Me.CalculatorButton.Size = New System.Drawing.Size(252, 27)
        Me.CalculatorButton.TabIndex = 10
        Me.CalculatorButton.Text = "Section properties calculator..."
        Me.CalculatorButton.UseVisualStyleBackColor = True
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Yellow
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.StatusLabel.Location = New System.Drawing.Point(8, 310)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(440, 15)
        Me.StatusLabel.TabIndex = 3
        Me.StatusLabel.Visible = False
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(456, 304)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(96, 27)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'frmMaterialsSections
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(560, 338)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.SectionsGroup)
        Me.Controls.Add(Me.MaterialsGroup)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMaterialsSections"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Materials and sections"
        Me.MaterialsGroup.ResumeLayout(False)
        Me.MaterialsGroup.PerformLayout()
        Me.SectionsGroup.ResumeLayout(False)
        Me.SectionsGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaterialsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MaterialsList As System.Windows.Forms.ListBox
    Friend WithEvents MaterialsNameLabel As System.Windows.Forms.Label
    Friend WithEvents MatNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MaterialsDensityLabel As System.Windows.Forms.Label
    Friend WithEvents txtDensity As System.Windows.Forms.TextBox
    Friend WithEvents MaterialsELabel As System.Windows.Forms.Label
    Friend WithEvents txtE As System.Windows.Forms.TextBox
    Friend WithEvents AddMaterialButton As System.Windows.Forms.Button
    Friend WithEvents ModifyMaterialButton As System.Windows.Forms.Button
    Friend WithEvents RemoveMaterialButton As System.Windows.Forms.Button
    Friend WithEvents SectionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SectionsList As System.Windows.Forms.ListBox
    Friend WithEvents SectionsNameLabel As System.Windows.Forms.Label
    Friend WithEvents SecNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SectionsAreaLabel As System.Windows.Forms.Label
    Friend WithEvents txtA As System.Windows.Forms.TextBox
    Friend WithEvents SectionsInertiaLabel As System.Windows.Forms.Label
    Friend WithEvents txtIyy As System.Windows.Forms.TextBox
    Friend WithEvents AddSectionButton As System.Windows.Forms.Button
    Friend WithEvents ModifySectionButton As System.Windows.Forms.Button
    Friend WithEvents RemoveSectionButton As System.Windows.Forms.Button
    Friend WithEvents CalculatorButton As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
