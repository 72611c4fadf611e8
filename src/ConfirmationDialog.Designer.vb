<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfirmationDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfirmationDialog))
        Me.YesButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.IconBox = New System.Windows.Forms.PictureBox()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.ContentPanel.SuspendLayout()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'YesButton
        '
        Me.YesButton.Location = New System.Drawing.Point(245, 169)
        Me.YesButton.Name = "btnContinue"
        Me.YesButton.Size = New System.Drawing.Size(118, 26)
        Me.YesButton.TabIndex = 1
        Me.YesButton.Text = "Continue"
        Me.YesButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(369, 169)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(105, 26)
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'ContentPanel
        '
        Me.ContentPanel.BackColor = System.Drawing.SystemColors.Window
        Me.ContentPanel.Controls.Add(Me.MessageLabel)
        Me.ContentPanel.Controls.Add(Me.TitleLabel)
        Me.ContentPanel.Controls.Add(Me.IconBox)
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = "PanelHdr"
        Me.ContentPanel.Size = New System.Drawing.Size(482, 157)
        Me.ContentPanel.TabIndex = 3
        '
        'MessageLabel
        '
        Me.MessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MessageLabel.Location = New System.Drawing.Point(71, 34)
        Me.MessageLabel.Name = "lblHeader"
        Me.MessageLabel.Size = New System.Drawing.Size(399, 112)
        Me.MessageLabel.TabIndex = 2
        Me.MessageLabel.Text = "lblHeader"
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TitleLabel.Location = New System.Drawing.Point(71, 11)
        Me.TitleLabel.Name = "lblTitle"
        Me.TitleLabel.Size = New System.Drawing.Size(399, 23)
        Me.TitleLabel.TabIndex = 1
        Me.TitleLabel.Text = "lblTitle"
        '
        'IconBox
        '
        Me.IconBox.Image = CType(resources.GetObject("PB_Warning.Image"), System.Drawing.Image)
        Me.IconBox.Location = New System.Drawing.Point(23, 11)
        Me.IconBox.Name = "PB_Warning"
        Me.IconBox.Size = New System.Drawing.Size(32, 32)
        Me.IconBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.IconBox.TabIndex = 0
        Me.IconBox.TabStop = False
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(134, 169)
        Me.OkButton.Name = "btnRotate"
        Me.OkButton.Size = New System.Drawing.Size(105, 26)
        Me.OkButton.TabIndex = 4
        Me.OkButton.Text = "Rotate 2D Elements"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'ConfirmationDialog
        '
        Me.AcceptButton = Me.YesButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(482, 206)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.YesButton)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmRotationalWarning"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMsg"
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents YesButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents IconBox As System.Windows.Forms.PictureBox
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
End Class
