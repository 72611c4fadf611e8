<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistration))
        Me.GetFirstTextBox = New System.Windows.Forms.TextBox()
        Me.GetFirstLabel = New System.Windows.Forms.Label()
        Me.GetSecondTextBox = New System.Windows.Forms.TextBox()
        Me.GetSecondLabel = New System.Windows.Forms.Label()
        Me.GetFirstButton = New System.Windows.Forms.Button()
        Me.GetNoteLabel = New System.Windows.Forms.Label()
        Me.GetFirstIcon = New System.Windows.Forms.PictureBox()
        Me.GetIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.GetSecondNoteLabel = New System.Windows.Forms.Label()
        Me.GetSecondIcon = New System.Windows.Forms.PictureBox()
        Me.GetFirstOptionButton = New System.Windows.Forms.RadioButton()
        Me.GetSecondOptionButton = New System.Windows.Forms.RadioButton()
        Me.GetThirdLabel = New System.Windows.Forms.Label()
        Me.GetThirdTextBox = New System.Windows.Forms.TextBox()
        Me.GetConfirmButton = New System.Windows.Forms.Button()
        Me.GetFirstGroupBox = New System.Windows.Forms.GroupBox()
        Me.GetSecondGroupBox = New System.Windows.Forms.GroupBox()
        Me.GetHintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GetHelpInfo = New System.Windows.Forms.HelpProvider()
        CType(Me.GetFirstIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetSecondIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetFirstGroupBox.SuspendLayout()
        Me.GetSecondGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.GetFirstTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GetFirstTextBox.Location = New System.Drawing.Point(117, 21)
        Me.GetFirstTextBox.Name = "txtName"
        Me.GetFirstTextBox.Size = New System.Drawing.Size(221, 22)
        Me.GetFirstTextBox.TabIndex = 0
        Me.GetHintToolTip.SetToolTip(Me.GetFirstTextBox, "Enter your name here. This field is required.")
        '
        'lblName
        '
        Me.GetFirstLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GetFirstLabel.Location = New System.Drawing.Point(6, 24)
        Me.GetFirstLabel.Name = "lblName"
        Me.GetFirstLabel.Size = New System.Drawing.Size(102, 13)
        Me.GetFirstLabel.TabIndex = 22
        Me.GetFirstLabel.Text = "Name:"
        Me.GetFirstLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCompany
        '
        Me.GetSecondTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GetSecondTextBox.Location = New System.Drawing.Point(117, 47)
        Me.GetSecondTextBox.Name = "txtCompany"
        Me.GetSecondTextBox.Size = New System.Drawing.Size(221, 22)
        Me.GetSecondTextBox.TabIndex = 24
        Me.GetHintToolTip.SetToolTip(Me.GetSecondTextBox, "Enter your company name here. This field is required.")
        '
        'lblCompany
        '
        Me.GetSecondLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GetSecondLabel.Location = New System.Drawing.Point(6, 50)
        Me.GetSecondLabel.Name = "lblCompany"
        Me.GetSecondLabel.Size = New System.Drawing.Size(102, 13)
        Me.GetSecondLabel.TabIndex = 25
        Me.GetSecondLabel.Text = "Company:"
        Me.GetSecondLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnSubmit
        '
        Me.GetFirstButton.Enabled = False
        Me.GetFirstButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GetFirstButton.Location = New System.Drawing.Point(237, 21)
        Me.GetFirstButton.Name = "btnSubmit"
        Me.GetFirstButton.Size = New System.Drawing.Size(101, 26)
        Me.GetFirstButton.TabIndex = 26
        Me.GetFirstButton.Text = "Submit"
        Me.GetHintToolTip.SetToolTip(Me.GetFirstButton, "Submit information to register ")
        Me.GetFirstButton.UseVisualStyleBackColor = True
        '
        'lblRegister
        '
        Me.GetNoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GetNoteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetNoteLabel.Location = New System.Drawing.Point(147, 72)
        Me.GetNoteLabel.Name = "lblRegister"
        Me.GetNoteLabel.Size = New System.Drawing.Size(184, 33)
        Me.GetNoteLabel.TabIndex = 52
        Me.GetNoteLabel.Text = "You can get your code and register your Beam2D software by either sending your de" & _
            "tails to us:"
        Me.GetNoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbSmall
        '
        Me.GetFirstIcon.Image = CType(resources.GetObject("pbSmall.Image"), System.Drawing.Image)
        Me.GetFirstIcon.Location = New System.Drawing.Point(117, 75)
        Me.GetFirstIcon.Name = "pbSmall"
        Me.GetFirstIcon.Size = New System.Drawing.Size(24, 24)
        Me.GetFirstIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.GetFirstIcon.TabIndex = 51
        Me.GetFirstIcon.TabStop = False
        '
        'imlTick
        '
        Me.GetIcons.ImageStream = CType(resources.GetObject("imlTick.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.GetIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.GetIcons.Images.SetKeyName(0, "Tick.bmp")
        Me.GetIcons.Images.SetKeyName(1, "Cross.bmp")
        '
        'Label9
        '
        Me.GetSecondNoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GetSecondNoteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetSecondNoteLabel.Location = New System.Drawing.Point(147, 82)
        Me.GetSecondNoteLabel.Name = "Label9"
        Me.GetSecondNoteLabel.Size = New System.Drawing.Size(183, 33)
        Me.GetSecondNoteLabel.TabIndex = 54
        Me.GetSecondNoteLabel.Text = "or, by contacting your distributor direct if you have special arrangements"
        Me.GetSecondNoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbStudent
        '
        Me.GetSecondIcon.Image = CType(resources.GetObject("pbStudent.Image"), System.Drawing.Image)
        Me.GetSecondIcon.Location = New System.Drawing.Point(117, 85)
        Me.GetSecondIcon.Name = "pbStudent"
        Me.GetSecondIcon.Size = New System.Drawing.Size(24, 24)
        Me.GetSecondIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.GetSecondIcon.TabIndex = 53
        Me.GetSecondIcon.TabStop = False
        '
        'Radio1
        '
        Me.GetFirstOptionButton.AutoSize = True
        Me.GetFirstOptionButton.Checked = True
        Me.GetFirstOptionButton.Enabled = False
        Me.GetFirstOptionButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GetFirstOptionButton.Location = New System.Drawing.Point(117, 21)
        Me.GetFirstOptionButton.Name = "Radio1"
        Me.GetFirstOptionButton.Size = New System.Drawing.Size(101, 17)
        Me.GetFirstOptionButton.TabIndex = 55
        Me.GetFirstOptionButton.TabStop = True
        Me.GetFirstOptionButton.Text = "Professional"
        Me.GetHintToolTip.SetToolTip(Me.GetFirstOptionButton, "This gives the professional version of Beam2D running at full strength, but a fee" & _
                " will need to be paid prior to use.")
        Me.GetFirstOptionButton.UseVisualStyleBackColor = True
        '
        'Radio2
        '
        Me.GetSecondOptionButton.AutoSize = True
        Me.GetSecondOptionButton.Enabled = False
        Me.GetSecondOptionButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GetSecondOptionButton.Location = New System.Drawing.Point(117, 37)
        Me.GetSecondOptionButton.Name = "Radio2"
        Me.GetSecondOptionButton.Size = New System.Drawing.Size(114, 17)
        Me.GetSecondOptionButton.TabIndex = 56
        Me.GetSecondOptionButton.Text = "Educational Only"
        Me.GetHintToolTip.SetToolTip(Me.GetSecondOptionButton, "This version strictly prohibits any commercial work using the software.")
        Me.GetSecondOptionButton.UseVisualStyleBackColor = True
        '
        'lblCode
        '
        Me.GetThirdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GetThirdLabel.Location = New System.Drawing.Point(6, 60)
        Me.GetThirdLabel.Name = "lblCode"
        Me.GetThirdLabel.Size = New System.Drawing.Size(102, 13)
        Me.GetThirdLabel.TabIndex = 58
        Me.GetThirdLabel.Text = "Code:"
        Me.GetThirdLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCode
        '
        Me.GetThirdTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GetThirdTextBox.Location = New System.Drawing.Point(117, 57)
        Me.GetThirdTextBox.Name = "txtCode"
        Me.GetThirdTextBox.Size = New System.Drawing.Size(221, 22)
        Me.GetThirdTextBox.TabIndex = 57
        Me.GetHintToolTip.SetToolTip(Me.GetThirdTextBox, "Enter the registration code that you obtained here. This field is required.")
        '
        'btnExit
        '
        Me.GetConfirmButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GetConfirmButton.Location = New System.Drawing.Point(284, 245)
        Me.GetConfirmButton.Name = "btnExit"
        Me.GetConfirmButton.Size = New System.Drawing.Size(76, 26)
        Me.GetConfirmButton.TabIndex = 59
        Me.GetConfirmButton.Text = "&Exit"
        Me.GetConfirmButton.UseVisualStyleBackColor = True
        '
        'grpPersonal
        '
        Me.GetFirstGroupBox.Controls.Add(Me.GetFirstLabel)
        Me.GetFirstGroupBox.Controls.Add(Me.GetFirstTextBox)
        Me.GetFirstGroupBox.Controls.Add(Me.GetSecondTextBox)
        Me.GetFirstGroupBox.Controls.Add(Me.GetSecondLabel)
        Me.GetFirstGroupBox.Controls.Add(Me.GetFirstIcon)
        Me.GetFirstGroupBox.Controls.Add(Me.GetNoteLabel)
        Me.GetFirstGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GetFirstGroupBox.Location = New System.Drawing.Point(7, 6)
        Me.GetFirstGroupBox.Name = "grpPersonal"
        Me.GetFirstGroupBox.Size = New System.Drawing.Size(353, 108)
        Me.GetFirstGroupBox.TabIndex = 60
        Me.GetFirstGroupBox.TabStop = False
        Me.GetFirstGroupBox.Text = "Personal / Company Details"
        '
        'grpAccessCode
        '
        Me.GetSecondGroupBox.Controls.Add(Me.GetFirstButton)
        Me.GetSecondGroupBox.Controls.Add(Me.GetSecondIcon)
        Me.GetSecondGroupBox.Controls.Add(Me.GetSecondNoteLabel)
        Me.GetSecondGroupBox.Controls.Add(Me.GetThirdLabel)
        Me.GetSecondGroupBox.Controls.Add(Me.GetFirstOptionButton)
        Me.GetSecondGroupBox.Controls.Add(Me.GetThirdTextBox)
        Me.GetSecondGroupBox.Controls.Add(Me.GetSecondOptionButton)
        Me.GetSecondGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GetSecondGroupBox.Location = New System.Drawing.Point(7, 120)
        Me.GetSecondGroupBox.Name = "grpAccessCode"
        Me.GetSecondGroupBox.Size = New System.Drawing.Size(353, 119)
        Me.GetSecondGroupBox.TabIndex = 61
        Me.GetSecondGroupBox.TabStop = False
        Me.GetSecondGroupBox.Text = "Code Details"
        '
        'HelpProvider
        '
        Me.GetHelpInfo.HelpNamespace = "Registration.htm"
        '
        'frmRegistration
        '
        Me.AcceptButton = Me.GetConfirmButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(368, 283)
        Me.Controls.Add(Me.GetSecondGroupBox)
        Me.Controls.Add(Me.GetFirstGroupBox)
        Me.Controls.Add(Me.GetConfirmButton)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.GetHelpInfo.SetHelpKeyword(Me, "")
        Me.GetHelpInfo.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegistration"
        Me.GetHelpInfo.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Beam2D Registration"
        CType(Me.GetFirstIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetSecondIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetFirstGroupBox.ResumeLayout(False)
        Me.GetFirstGroupBox.PerformLayout()
        Me.GetSecondGroupBox.ResumeLayout(False)
        Me.GetSecondGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GetFirstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetFirstLabel As System.Windows.Forms.Label
    Friend WithEvents GetSecondTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetSecondLabel As System.Windows.Forms.Label
    Friend WithEvents GetFirstButton As System.Windows.Forms.Button
    Friend WithEvents GetNoteLabel As System.Windows.Forms.Label
    Friend WithEvents GetFirstIcon As System.Windows.Forms.PictureBox
    Friend WithEvents GetIcons As System.Windows.Forms.ImageList
    Friend WithEvents GetSecondNoteLabel As System.Windows.Forms.Label
    Friend WithEvents GetSecondIcon As System.Windows.Forms.PictureBox
    Friend WithEvents GetFirstOptionButton As System.Windows.Forms.RadioButton
    Friend WithEvents GetSecondOptionButton As System.Windows.Forms.RadioButton
    Friend WithEvents GetThirdLabel As System.Windows.Forms.Label
    Friend WithEvents GetThirdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetConfirmButton As System.Windows.Forms.Button
    Friend WithEvents GetFirstGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents GetSecondGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents GetHintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents GetHelpInfo As System.Windows.Forms.HelpProvider

End Class
