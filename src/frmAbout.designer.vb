<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents CopyrightLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents BuildDateLabel As System.Windows.Forms.Label
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ProductLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents IconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents WebLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents AboutTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents StatusPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents StatusImages As System.Windows.Forms.ImageList
    Friend WithEvents UpdateLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents NoticeLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ActionButton As System.Windows.Forms.Button
    Friend WithEvents AboutToolTip As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.CopyrightLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.BuildDateLabel = New System.Windows.Forms.Label()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.ProductLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.IconPictureBox = New System.Windows.Forms.PictureBox()
        Me.WebLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.AboutTextBox = New System.Windows.Forms.RichTextBox()
        Me.StatusPictureBox = New System.Windows.Forms.PictureBox()
        Me.StatusImages = New System.Windows.Forms.ImageList(Me.components)
        Me.UpdateLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.NoticeLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.ActionButton = New System.Windows.Forms.Button()
        Me.AboutToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(396, 225)
        Me.CloseButton.Name = StringTable.hu(-1870177662)
        Me.CloseButton.Size = New System.Drawing.Size(60, 23)
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = StringTable.hu(-1870177642)
        Me.AboutToolTip.SetToolTip(Me.CloseButton, StringTable.hu(-1870177636))
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.BackColor = System.Drawing.Color.Transparent
        Me.VersionLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.VersionLabel.Location = New System.Drawing.Point(247, 27)
        Me.VersionLabel.Name = StringTable.hu(-1870177721)
        Me.VersionLabel.Size = New System.Drawing.Size(45, 15)
        Me.VersionLabel.TabIndex = 11
        Me.VersionLabel.Text = StringTable.hu(-1870177706)
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.AutoSize = True
        Me.CopyrightLabel.BackColor = System.Drawing.Color.Transparent
        Me.CopyrightLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CopyrightLabel.Location = New System.Drawing.Point(248, 57)
        Me.CopyrightLabel.Name = StringTable.hu(-1870177704)
        Me.CopyrightLabel.Size = New System.Drawing.Size(59, 15)
        Me.CopyrightLabel.TabIndex = 10
        Me.CopyrightLabel.Text = StringTable.hu(-1870177677)
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DescriptionLabel.Location = New System.Drawing.Point(246, 12)
        Me.DescriptionLabel.Name = StringTable.hu(-1870177789)
        Me.DescriptionLabel.Size = New System.Drawing.Size(66, 15)
        Me.DescriptionLabel.TabIndex = 15
        Me.DescriptionLabel.Text = StringTable.hu(-1870177764)
        '
        'BuildDateLabel
        '
        Me.BuildDateLabel.AutoSize = True
        Me.BuildDateLabel.BackColor = System.Drawing.Color.Transparent
        Me.BuildDateLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.BuildDateLabel.Location = New System.Drawing.Point(247, 42)
        Me.BuildDateLabel.Name = StringTable.hu(-1870177752)
        Me.BuildDateLabel.Size = New System.Drawing.Size(60, 15)
        Me.BuildDateLabel.TabIndex = 16
        Me.BuildDateLabel.Text = StringTable.hu(-1870177339)
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = StringTable.hu(-1870177324)
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogoPictureBox.Image = CType(resources.GetObject(StringTable.hu(-1870177310)), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(28, 151)
        Me.LogoPictureBox.Name = StringTable.hu(-1870177286)
        Me.LogoPictureBox.Size = New System.Drawing.Size(127, 79)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoPictureBox.TabIndex = 18
        Me.LogoPictureBox.TabStop = False
        '
        'ProductLabel
        '
        Me.ProductLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 10.0!)
        Me.ProductLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ProductLabel.Location = New System.Drawing.Point(17, 76)
        Me.ProductLabel.Name = StringTable.hu(-1870177400)
        Me.ProductLabel.Size = New System.Drawing.Size(138, 24)
        Me.ProductLabel.TabIndex = 19
        Me.ProductLabel.Text = StringTable.hu(-1870177369)
        Me.ProductLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 26.0!)
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleLabel.Location = New System.Drawing.Point(21, 0)
        Me.TitleLabel.Name = StringTable.hu(-1870177457)
        Me.TitleLabel.Size = New System.Drawing.Size(143, 55)
        Me.TitleLabel.TabIndex = 20
        Me.TitleLabel.Text = StringTable.hu(-1870177448)
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177430), 15.25!)
        Me.SubtitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SubtitleLabel.Location = New System.Drawing.Point(29, 46)
        Me.SubtitleLabel.Name = StringTable.hu(-1870177531)
        Me.SubtitleLabel.Size = New System.Drawing.Size(129, 30)
        Me.SubtitleLabel.TabIndex = 21
        Me.SubtitleLabel.Text = StringTable.hu(-1870177528)
        Me.SubtitleLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IconPictureBox
        '
        Me.IconPictureBox.Image = CType(resources.GetObject(StringTable.hu(-1870177499)), System.Drawing.Image)
        Me.IconPictureBox.Location = New System.Drawing.Point(180, 12)
        Me.IconPictureBox.Name = StringTable.hu(-1870177475)
        Me.IconPictureBox.Size = New System.Drawing.Size(60, 60)
        Me.IconPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.IconPictureBox.TabIndex = 22
        Me.IconPictureBox.TabStop = False
        '
        'WebLinkLabel
        '
        Me.WebLinkLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.WebLinkLabel.Location = New System.Drawing.Point(28, 227)
        Me.WebLinkLabel.Name = StringTable.hu(-1870178101)
        Me.WebLinkLabel.Size = New System.Drawing.Size(127, 23)
        Me.WebLinkLabel.TabIndex = 23
        Me.WebLinkLabel.TabStop = True
        Me.WebLinkLabel.Text = StringTable.hu(-1870178086)
        Me.WebLinkLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AboutToolTip.SetToolTip(Me.WebLinkLabel, StringTable.hu(-1870178060))
        '
        'AboutTextBox
        '
        Me.AboutTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.AboutTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AboutTextBox.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.AboutTextBox.Location = New System.Drawing.Point(180, 123)
        Me.AboutTextBox.Name = StringTable.hu(-1870178145)
        Me.AboutTextBox.Size = New System.Drawing.Size(274, 85)
        Me.AboutTextBox.TabIndex = 24
        Me.AboutTextBox.Text = resources.GetString(StringTable.hu(-1870178144))
        '
        'StatusPictureBox
        '
        Me.StatusPictureBox.Image = CType(resources.GetObject(StringTable.hu(-1870178116)), System.Drawing.Image)
        Me.StatusPictureBox.Location = New System.Drawing.Point(181, 87)
        Me.StatusPictureBox.Name = StringTable.hu(-1870178210)
        Me.StatusPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.StatusPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.StatusPictureBox.TabIndex = 26
        Me.StatusPictureBox.TabStop = False
        '
        'StatusImages
        '
        Me.StatusImages.ImageStream = CType(resources.GetObject(StringTable.hu(-1870178186)), System.Windows.Forms.ImageListStreamer)
        Me.StatusImages.TransparentColor = System.Drawing.Color.Transparent
        Me.StatusImages.Images.SetKeyName(0, StringTable.hu(-1870178286))
        Me.StatusImages.Images.SetKeyName(1, StringTable.hu(-1870178251))
        Me.StatusImages.Images.SetKeyName(2, StringTable.hu(-1870177833))
        Me.StatusImages.Images.SetKeyName(3, StringTable.hu(-1870177822))
        '
        'UpdateLinkLabel
        '
        Me.UpdateLinkLabel.AutoSize = True
        Me.UpdateLinkLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 9.0!)
        Me.UpdateLinkLabel.Location = New System.Drawing.Point(180, 229)
        Me.UpdateLinkLabel.Name = StringTable.hu(-1870177918)
        Me.UpdateLinkLabel.Size = New System.Drawing.Size(123, 15)
        Me.UpdateLinkLabel.TabIndex = 27
        Me.UpdateLinkLabel.TabStop = True
        Me.UpdateLinkLabel.Text = StringTable.hu(-1870177903)
        Me.AboutToolTip.SetToolTip(Me.UpdateLinkLabel, StringTable.hu(-1870177865))
        '
        'NoticeLabel
        '
        Me.NoticeLabel.AutoSize = True
        Me.NoticeLabel.BackColor = System.Drawing.Color.Transparent
        Me.NoticeLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.NoticeLabel.Location = New System.Drawing.Point(180, 214)
        Me.NoticeLabel.Name = StringTable.hu(-1870177946)
        Me.NoticeLabel.Size = New System.Drawing.Size(135, 13)
        Me.NoticeLabel.TabIndex = 25
        Me.NoticeLabel.Text = StringTable.hu(-1870177943)
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 9.0!)
        Me.StatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatusLabel.Location = New System.Drawing.Point(211, 84)
        Me.StatusLabel.Name = StringTable.hu(-1870178025)
        Me.StatusLabel.Size = New System.Drawing.Size(245, 33)
        Me.StatusLabel.TabIndex = 30
        Me.StatusLabel.Text = StringTable.hu(-1870178001)
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FooterLabel
        '
        Me.FooterLabel.BackColor = System.Drawing.Color.Transparent
        Me.FooterLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FooterLabel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.FooterLabel.Location = New System.Drawing.Point(-1, 127)
        Me.FooterLabel.Name = StringTable.hu(-1870178614)
        Me.FooterLabel.Size = New System.Drawing.Size(179, 15)
        Me.FooterLabel.TabIndex = 32
        Me.FooterLabel.Text = StringTable.hu(-1870178592)
        Me.FooterLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeaderLabel.Font = New System.Drawing.Font(StringTable.hu(-1870177632), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.HeaderLabel.Location = New System.Drawing.Point(2, 112)
        Me.HeaderLabel.Name = StringTable.hu(-1870178686)
        Me.HeaderLabel.Size = New System.Drawing.Size(176, 15)
        Me.HeaderLabel.TabIndex = 31
        Me.HeaderLabel.Text = StringTable.hu(-1870178660)
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ActionButton
        '
        Me.ActionButton.Location = New System.Drawing.Point(321, 225)
        Me.ActionButton.Name = StringTable.hu(-1870178633)
        Me.ActionButton.Size = New System.Drawing.Size(69, 23)
        Me.ActionButton.TabIndex = 33
        Me.ActionButton.Text = StringTable.hu(-1870178739)
        Me.AboutToolTip.SetToolTip(Me.ActionButton, StringTable.hu(-1870178723))
        Me.ActionButton.UseVisualStyleBackColor = True
        '
        'frmAbout
        '
        Me.AcceptButton = Me.CloseButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(466, 259)
        Me.Controls.Add(Me.ActionButton)
        Me.Controls.Add(Me.FooterLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.UpdateLinkLabel)
        Me.Controls.Add(Me.StatusPictureBox)
        Me.Controls.Add(Me.NoticeLabel)
        Me.Controls.Add(Me.AboutTextBox)
        Me.Controls.Add(Me.WebLinkLabel)
        Me.Controls.Add(Me.IconPictureBox)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ProductLabel)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.BuildDateLabel)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.CopyrightLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider.SetHelpKeyword(Me, StringTable.hu(-1870178695))
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringTable.hu(-1870178799)
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringTable.hu(-1870178782)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
