Partial Class FrmResults
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmResults))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabPageProfile = New System.Windows.Forms.TabPage()
        Me.BtnSelectProfileColor = New System.Windows.Forms.Button()
        Me.PnlCrossSectionPic = New System.Windows.Forms.Panel()
        Me.PicCrossSection = New System.Windows.Forms.PictureBox()
        Me.PnlSection = New System.Windows.Forms.Panel()
        Me.PicSectionPropsActive = New System.Windows.Forms.PictureBox()
        Me.PicSectionPropsCold = New System.Windows.Forms.PictureBox()
        Me.PicSectionPropsFire = New System.Windows.Forms.PictureBox()
        Me.RadSectionPropsActive = New System.Windows.Forms.RadioButton()
        Me.RadSectionPropsCold = New System.Windows.Forms.RadioButton()
        Me.LblSectionPropsFire = New System.Windows.Forms.Label()
        Me.LblSectionPropsActive = New System.Windows.Forms.Label()
        Me.LblProfileName = New System.Windows.Forms.Label()
        Me.DgvSectionPropsActive = New System.Windows.Forms.DataGridView()
        Me.ColSectionId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSectionActiveValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSectionCold = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSectionFire = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.CMS_ProjectCopyToClipBoard = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblSectionPropsFireTemperature = New System.Windows.Forms.Label()
        Me.LblSectionPropsFireExposesSides = New System.Windows.Forms.Label()
        Me.LblSectionPropsExposedPerim = New System.Windows.Forms.Label()
        Me.TabPageMaterials = New System.Windows.Forms.TabPage()
        Me.BtnSelectMatColor = New System.Windows.Forms.Button()
        Me.LblMatProps = New System.Windows.Forms.Label()
        Me.LblMaterialName = New System.Windows.Forms.Label()
        Me.PicMaterialPic = New System.Windows.Forms.PictureBox()
        Me.LblMatPropsHT = New System.Windows.Forms.Label()
        Me.LblMatPropsTemp = New System.Windows.Forms.Label()
        Me.LblMatPropsSpring = New System.Windows.Forms.Label()
        Me.LblMatPropsRigid = New System.Windows.Forms.Label()
        Me.BtnSelectMat = New System.Windows.Forms.Button()
        Me.DgvMaterial = New System.Windows.Forms.DataGridView()
        Me.ColMaterialValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMaterialUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMaterialDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblOutput = New System.Windows.Forms.Label()
        Me.LblFEM_DOFfree = New System.Windows.Forms.Label()
        Me.LblFEM_Nodes = New System.Windows.Forms.Label()
        Me.TabControlMain = New System.Windows.Forms.TabControl()
        Me.TabPageResultsNodalDisp = New System.Windows.Forms.TabPage()
        Me.BtnShowNodalDispResults = New System.Windows.Forms.Button()
        Me.LblNodalDispFy = New System.Windows.Forms.Label()
        Me.LblNodalDispFx = New System.Windows.Forms.Label()
        Me.PicNodalDisp = New System.Windows.Forms.PictureBox()
        Me.LblResultsNodalDispProperty = New System.Windows.Forms.Label()
        Me.LblNodalDispColorScale = New System.Windows.Forms.Label()
        Me.BtnSelectNodalDisp = New System.Windows.Forms.Button()
        Me.DgvResultsSupports = New System.Windows.Forms.DataGridView()
        Me.ColResultsSupportJointDispl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColResultsSupportJointDisplRot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColResultsSupportJointSelfStress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblNodalDispValue = New System.Windows.Forms.Label()
        Me.LblNodalDispVarDescript = New System.Windows.Forms.Label()
        Me.TabPageResultsDiagrams = New System.Windows.Forms.TabPage()
        Me.BtnResultsDiagramsColor = New System.Windows.Forms.Button()
        Me.ChkPlotBarFaceMoment = New System.Windows.Forms.CheckBox()
        Me.ChkPlotBarFaceShear = New System.Windows.Forms.CheckBox()
        Me.ChkPlotBarAxial = New System.Windows.Forms.CheckBox()
        Me.RadResultLoadCasesInternalForces = New System.Windows.Forms.RadioButton()
        Me.RadResultLoadCombinationInternalForces = New System.Windows.Forms.RadioButton()
        Me.BtnPlotResults = New System.Windows.Forms.Button()
        Me.RtbResults = New System.Windows.Forms.RichTextBox()
        Me.TabPageInternalForces = New System.Windows.Forms.TabPage()
        Me.TabControlInternalForces = New System.Windows.Forms.TabControl()
        Me.TabPageInternalForcesNodal = New System.Windows.Forms.TabPage()
        Me.BtnInternalForcesColor = New System.Windows.Forms.Button()
        Me.LblInternalForcesMatProps = New System.Windows.Forms.Label()
        Me.LblInternalForcesMaterialName = New System.Windows.Forms.Label()
        Me.PicInternalForces = New System.Windows.Forms.PictureBox()
        Me.DgvNodalDisp = New System.Windows.Forms.DataGridView()
        Me.ColNodalDispDof = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNodalDispDofRot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNodalDispReaction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageInternalForcesBars = New System.Windows.Forms.TabPage()
        Me.DgvInternalForcesGlobal = New System.Windows.Forms.DataGridView()
        Me.ColInternalForces01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInternalForces02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInternalForces03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInternalForces04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInternalForces05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInternalForces06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInternalForces07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInternalForces08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInternalForces09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInternalForces10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInternalForces11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInternalForces12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblInternalForcesNoResults = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.LblResultsLoadingConfiguration = New System.Windows.Forms.Label()
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me._components)
        Me.NumDecimalsForce = New System.Windows.Forms.NumericUpDown()
        Me.NumDecimalsRotation = New System.Windows.Forms.NumericUpDown()
        Me.NumDecimalsDisplacement = New System.Windows.Forms.NumericUpDown()
        Me.NumDecimalsMoment = New System.Windows.Forms.NumericUpDown()
        Me.HelpProviderMain = New System.Windows.Forms.HelpProvider()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me._components)
        Me.TabPageProfile.SuspendLayout()
        Me.PnlCrossSectionPic.SuspendLayout()
        CType(Me.PicCrossSection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlSection.SuspendLayout()
        CType(Me.PicSectionPropsActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSectionPropsCold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSectionPropsFire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvSectionPropsActive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPageMaterials.SuspendLayout()
        CType(Me.PicMaterialPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlMain.SuspendLayout()
        Me.TabPageResultsNodalDisp.SuspendLayout()
        CType(Me.PicNodalDisp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvResultsSupports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageResultsDiagrams.SuspendLayout()
        Me.TabPageInternalForces.SuspendLayout()
        Me.TabControlInternalForces.SuspendLayout()
        Me.TabPageInternalForcesNodal.SuspendLayout()
        CType(Me.PicInternalForces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvNodalDisp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInternalForcesBars.SuspendLayout()
        CType(Me.DgvInternalForcesGlobal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumDecimalsForce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumDecimalsRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumDecimalsDisplacement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumDecimalsMoment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabPageProfile
        '
        Me.TabPageProfile.Controls.Add(Me.BtnSelectProfileColor)
        Me.TabPageProfile.Controls.Add(Me.PnlCrossSectionPic)
        Me.TabPageProfile.Controls.Add(Me.PnlSection)
        Me.TabPageProfile.Controls.Add(Me.RadSectionPropsActive)
        Me.TabPageProfile.Controls.Add(Me.RadSectionPropsCold)
        Me.TabPageProfile.Controls.Add(Me.LblSectionPropsFire)
        Me.TabPageProfile.Controls.Add(Me.LblSectionPropsActive)
        Me.TabPageProfile.Controls.Add(Me.LblProfileName)
        Me.TabPageProfile.Controls.Add(Me.DgvSectionPropsActive)
        Me.TabPageProfile.Controls.Add(Me.LblSectionPropsFireTemperature)
        Me.TabPageProfile.Location = New System.Drawing.Point(4, 22)
        Me.TabPageProfile.Name = StringTable.hu(-1870138882)
        Me.TabPageProfile.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageProfile.Size = New System.Drawing.Size(587, 335)
        Me.TabPageProfile.TabIndex = 1
        Me.TabPageProfile.Text = StringTable.hu(-1870188496)
        Me.TabPageProfile.UseVisualStyleBackColor = True
        '
        'BtnSelectProfileColor
        '
        Me.BtnSelectProfileColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSelectProfileColor.Font = New System.Drawing.Font(StringTable.hu(-1870179592), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HelpProviderMain.SetHelpKeyword(Me.BtnSelectProfileColor, StringTable.hu(-1870197181))
        Me.HelpProviderMain.SetHelpNavigator(Me.BtnSelectProfileColor, System.Windows.Forms.HelpNavigator.Topic)
        Me.BtnSelectProfileColor.Image = CType(resources.GetObject(StringTable.hu(-1870138985)), System.Drawing.Image)
        Me.BtnSelectProfileColor.Location = New System.Drawing.Point(476, 259)
        Me.BtnSelectProfileColor.Name = StringTable.hu(-1870138974)
        Me.HelpProviderMain.SetShowHelp(Me.BtnSelectProfileColor, False)
        Me.BtnSelectProfileColor.Size = New System.Drawing.Size(22, 22)
        Me.BtnSelectProfileColor.TabIndex = 102
        Me.ToolTipMain.SetToolTip(Me.BtnSelectProfileColor, StringTable.hu(-1870179653))
        Me.BtnSelectProfileColor.UseVisualStyleBackColor = True
        '
        'PnlCrossSectionPic
        '
        Me.PnlCrossSectionPic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlCrossSectionPic.Controls.Add(Me.PicCrossSection)
        Me.PnlCrossSectionPic.Location = New System.Drawing.Point(346, 195)
        Me.PnlCrossSectionPic.Name = StringTable.hu(-1870138957)
        Me.PnlCrossSectionPic.Size = New System.Drawing.Size(115, 117)
        Me.PnlCrossSectionPic.TabIndex = 74
        '
        'PicCrossSection
        '
        Me.PicCrossSection.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicCrossSection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicCrossSection.Image = CType(resources.GetObject(StringTable.hu(-1870139050)), System.Drawing.Image)
        Me.PicCrossSection.Location = New System.Drawing.Point(3, 3)
        Me.PicCrossSection.Name = StringTable.hu(-1870139021)
        Me.PicCrossSection.Size = New System.Drawing.Size(109, 100)
        Me.PicCrossSection.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicCrossSection.TabIndex = 64
        Me.PicCrossSection.TabStop = False
        Me.ToolTipMain.SetToolTip(Me.PicCrossSection, StringTable.hu(-1870199575))
        '
        'PnlSection
        '
        Me.PnlSection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlSection.Controls.Add(Me.PicSectionPropsActive)
        Me.PnlSection.Controls.Add(Me.PicSectionPropsCold)
        Me.PnlSection.Controls.Add(Me.PicSectionPropsFire)
        Me.PnlSection.Location = New System.Drawing.Point(470, 136)
        Me.PnlSection.Name = StringTable.hu(-1870139114)
        Me.PnlSection.Size = New System.Drawing.Size(115, 117)
        Me.PnlSection.TabIndex = 73
        '
        'PicSectionPropsActive
        '
        Me.PicSectionPropsActive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicSectionPropsActive.Image = CType(resources.GetObject(StringTable.hu(-1870187208)), System.Drawing.Image)
        Me.PicSectionPropsActive.Location = New System.Drawing.Point(3, 3)
        Me.PicSectionPropsActive.Name = StringTable.hu(-1870187813)
        Me.PicSectionPropsActive.Size = New System.Drawing.Size(108, 35)
        Me.PicSectionPropsActive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicSectionPropsActive.TabIndex = 68
        Me.PicSectionPropsActive.TabStop = False
        '
        'PicSectionPropsCold
        '
        Me.PicSectionPropsCold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicSectionPropsCold.Image = CType(resources.GetObject(StringTable.hu(-1870187161)), System.Drawing.Image)
        Me.PicSectionPropsCold.Location = New System.Drawing.Point(3, 41)
        Me.PicSectionPropsCold.Name = StringTable.hu(-1870187142)
        Me.PicSectionPropsCold.Size = New System.Drawing.Size(108, 35)
        Me.PicSectionPropsCold.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicSectionPropsCold.TabIndex = 69
        Me.PicSectionPropsCold.TabStop = False
        '
        'PicSectionPropsFire
        '
        Me.PicSectionPropsFire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicSectionPropsFire.Image = CType(resources.GetObject(StringTable.hu(-1870187018)), System.Drawing.Image)
        Me.PicSectionPropsFire.Location = New System.Drawing.Point(3, 79)
        Me.PicSectionPropsFire.Name = StringTable.hu(-1870187119)
        Me.PicSectionPropsFire.Size = New System.Drawing.Size(108, 35)
        Me.PicSectionPropsFire.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicSectionPropsFire.TabIndex = 70
        Me.PicSectionPropsFire.TabStop = False
        '
        'RadSectionPropsActive
        '
        Me.RadSectionPropsActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadSectionPropsActive.AutoSize = True
        Me.RadSectionPropsActive.Checked = True
        Me.RadSectionPropsActive.Location = New System.Drawing.Point(478, 94)
        Me.RadSectionPropsActive.Name = StringTable.hu(-1870199670)
        Me.RadSectionPropsActive.Size = New System.Drawing.Size(73, 17)
        Me.RadSectionPropsActive.TabIndex = 72
        Me.RadSectionPropsActive.TabStop = True
        Me.RadSectionPropsActive.Text = StringTable.hu(-1870139094)
        Me.ToolTipMain.SetToolTip(Me.RadSectionPropsActive, StringTable.hu(-1870199729))
        Me.RadSectionPropsActive.UseVisualStyleBackColor = True
        '
        'RadSectionPropsCold
        '
        Me.RadSectionPropsCold.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadSectionPropsCold.AutoSize = True
        Me.RadSectionPropsCold.Location = New System.Drawing.Point(478, 113)
        Me.RadSectionPropsCold.Name = StringTable.hu(-1870199682)
        Me.RadSectionPropsCold.Size = New System.Drawing.Size(76, 17)
        Me.RadSectionPropsCold.TabIndex = 71
        Me.RadSectionPropsCold.Text = StringTable.hu(-1870139077)
        Me.ToolTipMain.SetToolTip(Me.RadSectionPropsCold, StringTable.hu(-1870199767))
        Me.RadSectionPropsCold.UseVisualStyleBackColor = True
        '
        'LblSectionPropsFire
        '
        Me.LblSectionPropsFire.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblSectionPropsFire.AutoSize = True
        Me.LblSectionPropsFire.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblSectionPropsFire.Location = New System.Drawing.Point(479, 78)
        Me.LblSectionPropsFire.Name = StringTable.hu(-1870186676)
        Me.LblSectionPropsFire.Size = New System.Drawing.Size(94, 13)
        Me.LblSectionPropsFire.TabIndex = 65
        Me.LblSectionPropsFire.Text = StringTable.hu(-1870139702)
        Me.ToolTipMain.SetToolTip(Me.LblSectionPropsFire, StringTable.hu(-1870199575))
        '
        'LblSectionPropsActive
        '
        Me.LblSectionPropsActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblSectionPropsActive.AutoSize = True
        Me.LblSectionPropsActive.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblSectionPropsActive.Location = New System.Drawing.Point(479, 5)
        Me.LblSectionPropsActive.Name = StringTable.hu(-1870177946)
        Me.LblSectionPropsActive.Size = New System.Drawing.Size(58, 13)
        Me.LblSectionPropsActive.TabIndex = 63
        Me.LblSectionPropsActive.Text = StringTable.hu(-1870139677)
        '
        'LblProfileName
        '
        Me.LblProfileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblProfileName.BackColor = System.Drawing.Color.White
        Me.LblProfileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblProfileName.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblProfileName.Location = New System.Drawing.Point(481, 21)
        Me.LblProfileName.Name = StringTable.hu(-1870139663)
        Me.LblProfileName.Size = New System.Drawing.Size(57, 22)
        Me.LblProfileName.TabIndex = 61
        Me.LblProfileName.Text = StringTable.hu(-1870139762)
        Me.LblProfileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipMain.SetToolTip(Me.LblProfileName, StringTable.hu(-1870139759))
        '
        'DgvSectionPropsActive
        '
        Me.DgvSectionPropsActive.AllowUserToAddRows = False
        Me.DgvSectionPropsActive.AllowUserToDeleteRows = False
        Me.DgvSectionPropsActive.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvSectionPropsActive.ColumnHeadersHeight = 35
        Me.DgvSectionPropsActive.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSectionId, Me.ColSectionActiveValue, Me.ColSectionCold, Me.ColSectionFire})
        Me.DgvSectionPropsActive.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DgvSectionPropsActive.Location = New System.Drawing.Point(0, 0)
        Me.DgvSectionPropsActive.Name = StringTable.hu(-1870139713)
        Me.DgvSectionPropsActive.ReadOnly = True
        Me.DgvSectionPropsActive.RowHeadersWidth = 90
        Me.DgvSectionPropsActive.Size = New System.Drawing.Size(470, 322)
        Me.DgvSectionPropsActive.TabIndex = 2
        '
        'ColSectionId
        '
        Me.ColSectionId.HeaderText = StringTable.hu(-1870149258)
        Me.ColSectionId.Name = StringTable.hu(-1870180329)
        Me.ColSectionId.ReadOnly = True
        Me.ColSectionId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColSectionId.Width = 70
        '
        'ColSectionActiveValue
        '
        DataGridViewCellStyle1.Format = StringTable.hu(-1870139832)
        DataGridViewCellStyle1.NullValue = Nothing
        Me.ColSectionActiveValue.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColSectionActiveValue.HeaderText = StringTable.hu(-1870188943)
        Me.ColSectionActiveValue.Name = StringTable.hu(-1870139809)
        Me.ColSectionActiveValue.ReadOnly = True
        Me.ColSectionActiveValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColSectionActiveValue.ToolTipText = StringTable.hu(-1870188943)
        Me.ColSectionActiveValue.Width = 75
        '
        'ColSectionCold
        '
        Me.ColSectionCold.HeaderText = StringTable.hu(-1870188980)
        Me.ColSectionCold.Name = StringTable.hu(-1870139778)
        Me.ColSectionCold.ReadOnly = True
        Me.ColSectionCold.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColSectionCold.ToolTipText = StringTable.hu(-1870188980)
        Me.ColSectionCold.Width = 75
        '
        'ColSectionFire
        '
        Me.ColSectionFire.HeaderText = StringTable.hu(-1870139875)
        Me.ColSectionFire.Name = StringTable.hu(-1870139864)
        Me.ColSectionFire.ReadOnly = True
        Me.ColSectionFire.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColSectionFire.ToolTipText = StringTable.hu(-1870139875)
        Me.ColSectionFire.Width = 75
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_ProjectCopyToClipBoard})
        Me.ContextMenuStrip1.Name = StringTable.hu(-1870179292)
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(103, 26)
        '
        'CMS_ProjectCopyToClipBoard
        '
        Me.CMS_ProjectCopyToClipBoard.Name = StringTable.hu(-1870139433)
        Me.CMS_ProjectCopyToClipBoard.Size = New System.Drawing.Size(102, 22)
        Me.CMS_ProjectCopyToClipBoard.Text = StringTable.hu(-1870178858)
        '
        'LblSectionPropsFireTemperature
        '
        Me.LblSectionPropsFireTemperature.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblSectionPropsFireTemperature.BackColor = My.MySettings.Default.App_ColorHingeDOF
        Me.LblSectionPropsFireTemperature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSectionPropsFireTemperature.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblSectionPropsFireTemperature.Location = New System.Drawing.Point(481, 44)
        Me.LblSectionPropsFireTemperature.Name = StringTable.hu(-1870139431)
        Me.LblSectionPropsFireTemperature.Size = New System.Drawing.Size(57, 22)
        Me.LblSectionPropsFireTemperature.TabIndex = 62
        Me.LblSectionPropsFireTemperature.Text = StringTable.hu(-1870139401)
        Me.LblSectionPropsFireTemperature.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipMain.SetToolTip(Me.LblSectionPropsFireTemperature, StringTable.hu(-1870139397))
        '
        'LblSectionPropsFireExposesSides
        '
        Me.LblSectionPropsFireExposesSides.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblSectionPropsFireExposesSides.AutoSize = True
        Me.LblSectionPropsFireExposesSides.Location = New System.Drawing.Point(643, 102)
        Me.LblSectionPropsFireExposesSides.Name = StringTable.hu(-1870139494)
        Me.LblSectionPropsFireExposesSides.Size = New System.Drawing.Size(35, 13)
        Me.LblSectionPropsFireExposesSides.TabIndex = 52
        Me.LblSectionPropsFireExposesSides.Text = StringTable.hu(-1870189057)
        '
        'LblSectionPropsExposedPerim
        '
        Me.LblSectionPropsExposedPerim.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblSectionPropsExposedPerim.AutoSize = True
        Me.LblSectionPropsExposedPerim.Location = New System.Drawing.Point(643, 125)
        Me.LblSectionPropsExposedPerim.Name = StringTable.hu(-1870139458)
        Me.LblSectionPropsExposedPerim.Size = New System.Drawing.Size(50, 13)
        Me.LblSectionPropsExposedPerim.TabIndex = 48
        Me.LblSectionPropsExposedPerim.Text = StringTable.hu(-1870189238)
        '
        'TabPageMaterials
        '
        Me.TabPageMaterials.Controls.Add(Me.BtnSelectMatColor)
        Me.TabPageMaterials.Controls.Add(Me.LblMatProps)
        Me.TabPageMaterials.Controls.Add(Me.LblMaterialName)
        Me.TabPageMaterials.Controls.Add(Me.PicMaterialPic)
        Me.TabPageMaterials.Controls.Add(Me.LblMatPropsHT)
        Me.TabPageMaterials.Controls.Add(Me.LblMatPropsTemp)
        Me.TabPageMaterials.Controls.Add(Me.LblMatPropsSpring)
        Me.TabPageMaterials.Controls.Add(Me.LblMatPropsRigid)
        Me.TabPageMaterials.Controls.Add(Me.BtnSelectMat)
        Me.TabPageMaterials.Controls.Add(Me.DgvMaterial)
        Me.TabPageMaterials.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMaterials.Name = StringTable.hu(-1870139553)
        Me.TabPageMaterials.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMaterials.Size = New System.Drawing.Size(587, 335)
        Me.TabPageMaterials.TabIndex = 0
        Me.TabPageMaterials.Text = StringTable.hu(-1870139532)
        Me.TabPageMaterials.UseVisualStyleBackColor = True
        '
        'BtnSelectMatColor
        '
        Me.BtnSelectMatColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSelectMatColor.Font = New System.Drawing.Font(StringTable.hu(-1870179592), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HelpProviderMain.SetHelpKeyword(Me.BtnSelectMatColor, StringTable.hu(-1870197181))
        Me.HelpProviderMain.SetHelpNavigator(Me.BtnSelectMatColor, System.Windows.Forms.HelpNavigator.Topic)
        Me.BtnSelectMatColor.Image = CType(resources.GetObject(StringTable.hu(-1870139637)), System.Drawing.Image)
        Me.BtnSelectMatColor.Location = New System.Drawing.Point(527, 227)
        Me.BtnSelectMatColor.Name = StringTable.hu(-1870139610)
        Me.HelpProviderMain.SetShowHelp(Me.BtnSelectMatColor, False)
        Me.BtnSelectMatColor.Size = New System.Drawing.Size(22, 22)
        Me.BtnSelectMatColor.TabIndex = 102
        Me.ToolTipMain.SetToolTip(Me.BtnSelectMatColor, StringTable.hu(-1870179653))
        Me.BtnSelectMatColor.UseVisualStyleBackColor = True
        '
        'LblMatProps
        '
        Me.LblMatProps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMatProps.AutoSize = True
        Me.LblMatProps.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblMatProps.Location = New System.Drawing.Point(527, 117)
        Me.LblMatProps.Name = StringTable.hu(-1870177531)
        Me.LblMatProps.Size = New System.Drawing.Size(50, 12)
        Me.LblMatProps.TabIndex = 64
        Me.LblMatProps.Text = StringTable.hu(-1870185977)
        Me.ToolTipMain.SetToolTip(Me.LblMatProps, StringTable.hu(-1870139593))
        '
        'LblMaterialName
        '
        Me.LblMaterialName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMaterialName.AutoSize = True
        Me.LblMaterialName.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblMaterialName.Location = New System.Drawing.Point(527, 101)
        Me.LblMaterialName.Name = StringTable.hu(-1870180503)
        Me.LblMaterialName.Size = New System.Drawing.Size(49, 13)
        Me.LblMaterialName.TabIndex = 63
        Me.LblMaterialName.Text = StringTable.hu(-1870140201)
        Me.ToolTipMain.SetToolTip(Me.LblMaterialName, StringTable.hu(-1870139593))
        '
        'PicMaterialPic
        '
        Me.PicMaterialPic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicMaterialPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicMaterialPic.Image = CType(resources.GetObject(StringTable.hu(-1870177310)), System.Drawing.Image)
        Me.PicMaterialPic.Location = New System.Drawing.Point(531, 133)
        Me.PicMaterialPic.Name = StringTable.hu(-1870177286)
        Me.PicMaterialPic.Size = New System.Drawing.Size(50, 50)
        Me.PicMaterialPic.TabIndex = 61
        Me.PicMaterialPic.TabStop = False
        Me.ToolTipMain.SetToolTip(Me.PicMaterialPic, StringTable.hu(-1870199575))
        '
        'LblMatPropsHT
        '
        Me.LblMatPropsHT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMatPropsHT.AutoSize = True
        Me.LblMatPropsHT.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblMatPropsHT.Location = New System.Drawing.Point(525, 5)
        Me.LblMatPropsHT.Name = StringTable.hu(-1870183520)
        Me.LblMatPropsHT.Size = New System.Drawing.Size(58, 13)
        Me.LblMatPropsHT.TabIndex = 60
        Me.LblMatPropsHT.Text = StringTable.hu(-1870139677)
        '
        'LblMatPropsTemp
        '
        Me.LblMatPropsTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMatPropsTemp.BackColor = System.Drawing.Color.White
        Me.LblMatPropsTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMatPropsTemp.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblMatPropsTemp.Location = New System.Drawing.Point(527, 21)
        Me.LblMatPropsTemp.Name = StringTable.hu(-1870140185)
        Me.LblMatPropsTemp.Size = New System.Drawing.Size(57, 22)
        Me.LblMatPropsTemp.TabIndex = 57
        Me.LblMatPropsTemp.Text = StringTable.hu(-1870140170)
        Me.LblMatPropsTemp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipMain.SetToolTip(Me.LblMatPropsTemp, StringTable.hu(-1870140165))
        '
        'LblMatPropsSpring
        '
        Me.LblMatPropsSpring.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMatPropsSpring.BackColor = My.MySettings.Default.App_ColorSpringDOF
        Me.LblMatPropsSpring.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMatPropsSpring.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblMatPropsSpring.Location = New System.Drawing.Point(527, 67)
        Me.LblMatPropsSpring.Name = StringTable.hu(-1870140261)
        Me.LblMatPropsSpring.Size = New System.Drawing.Size(57, 22)
        Me.LblMatPropsSpring.TabIndex = 59
        Me.LblMatPropsSpring.Text = StringTable.hu(-1870140248)
        Me.LblMatPropsSpring.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipMain.SetToolTip(Me.LblMatPropsSpring, StringTable.hu(-1870140229))
        '
        'LblMatPropsRigid
        '
        Me.LblMatPropsRigid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMatPropsRigid.BackColor = My.MySettings.Default.App_ColorConstrainedDOF
        Me.LblMatPropsRigid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMatPropsRigid.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblMatPropsRigid.Location = New System.Drawing.Point(527, 44)
        Me.LblMatPropsRigid.Name = StringTable.hu(-1870140327)
        Me.LblMatPropsRigid.Size = New System.Drawing.Size(57, 22)
        Me.LblMatPropsRigid.TabIndex = 58
        Me.LblMatPropsRigid.Text = StringTable.hu(-1870140303)
        Me.LblMatPropsRigid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipMain.SetToolTip(Me.LblMatPropsRigid, StringTable.hu(-1870140401))
        '
        'BtnSelectMat
        '
        Me.BtnSelectMat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSelectMat.Location = New System.Drawing.Point(527, 198)
        Me.BtnSelectMat.Name = StringTable.hu(-1870140376)
        Me.BtnSelectMat.Size = New System.Drawing.Size(57, 23)
        Me.BtnSelectMat.TabIndex = 4
        Me.BtnSelectMat.Text = StringTable.hu(-1870139960)
        Me.ToolTipMain.SetToolTip(Me.BtnSelectMat, StringTable.hu(-1870139940))
        Me.BtnSelectMat.UseVisualStyleBackColor = True
        '
        'DgvMaterial
        '
        Me.DgvMaterial.AllowUserToAddRows = False
        Me.DgvMaterial.AllowUserToDeleteRows = False
        Me.DgvMaterial.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvMaterial.ColumnHeadersHeight = 35
        Me.DgvMaterial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMaterialValue, Me.ColMaterialUnit, Me.ColMaterialDescr})
        Me.DgvMaterial.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DgvMaterial.Location = New System.Drawing.Point(0, 0)
        Me.DgvMaterial.Name = StringTable.hu(-1870140024)
        Me.DgvMaterial.ReadOnly = True
        Me.DgvMaterial.RowHeadersWidth = 70
        Me.DgvMaterial.Size = New System.Drawing.Size(525, 335)
        Me.DgvMaterial.TabIndex = 1
        '
        'ColMaterialValue
        '
        Me.ColMaterialValue.HeaderText = StringTable.hu(-1870139987)
        Me.ColMaterialValue.Name = StringTable.hu(-1870139976)
        Me.ColMaterialValue.ReadOnly = True
        Me.ColMaterialValue.ToolTipText = StringTable.hu(-1870140076)
        Me.ColMaterialValue.Width = 120
        '
        'ColMaterialUnit
        '
        Me.ColMaterialUnit.HeaderText = StringTable.hu(-1870140034)
        Me.ColMaterialUnit.Name = StringTable.hu(-1870140151)
        Me.ColMaterialUnit.ReadOnly = True
        Me.ColMaterialUnit.ToolTipText = StringTable.hu(-1870140123)
        Me.ColMaterialUnit.Width = 120
        '
        'ColMaterialDescr
        '
        Me.ColMaterialDescr.HeaderText = StringTable.hu(-1870140721)
        Me.ColMaterialDescr.Name = StringTable.hu(-1870140706)
        Me.ColMaterialDescr.ReadOnly = True
        Me.ColMaterialDescr.ToolTipText = StringTable.hu(-1870140690)
        Me.ColMaterialDescr.Width = 120
        '
        'LblOutput
        '
        Me.LblOutput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblOutput.BackColor = System.Drawing.Color.Yellow
        Me.LblOutput.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblOutput.Location = New System.Drawing.Point(4, 342)
        Me.LblOutput.Name = StringTable.hu(-1870179839)
        Me.LblOutput.Size = New System.Drawing.Size(525, 15)
        Me.LblOutput.TabIndex = 6
        Me.LblOutput.Text = StringTable.hu(-1870179812)
        Me.LblOutput.Visible = False
        '
        'LblFEM_DOFfree
        '
        Me.LblFEM_DOFfree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblFEM_DOFfree.AutoSize = True
        Me.LblFEM_DOFfree.Location = New System.Drawing.Point(643, 73)
        Me.LblFEM_DOFfree.Name = StringTable.hu(-1870189219)
        Me.LblFEM_DOFfree.Size = New System.Drawing.Size(52, 13)
        Me.LblFEM_DOFfree.TabIndex = 42
        Me.LblFEM_DOFfree.Text = StringTable.hu(-1870189197)
        '
        'LblFEM_Nodes
        '
        Me.LblFEM_Nodes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblFEM_Nodes.AutoSize = True
        Me.LblFEM_Nodes.Location = New System.Drawing.Point(643, 50)
        Me.LblFEM_Nodes.Name = StringTable.hu(-1870189181)
        Me.LblFEM_Nodes.Size = New System.Drawing.Size(62, 13)
        Me.LblFEM_Nodes.TabIndex = 40
        Me.LblFEM_Nodes.Text = StringTable.hu(-1870140773)
        '
        'TabControlMain
        '
        Me.TabControlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlMain.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TabControlMain.Controls.Add(Me.TabPageMaterials)
        Me.TabControlMain.Controls.Add(Me.TabPageProfile)
        Me.TabControlMain.Controls.Add(Me.TabPageResultsNodalDisp)
        Me.TabControlMain.Controls.Add(Me.TabPageResultsDiagrams)
        Me.TabControlMain.Controls.Add(Me.TabPageInternalForces)
        Me.HelpProviderMain.SetHelpKeyword(Me.TabControlMain, StringTable.hu(-1870140758))
        Me.HelpProviderMain.SetHelpNavigator(Me.TabControlMain, System.Windows.Forms.HelpNavigator.Topic)
        Me.TabControlMain.Location = New System.Drawing.Point(0, 0)
        Me.TabControlMain.Name = StringTable.hu(-1870140853)
        Me.TabControlMain.SelectedIndex = 0
        Me.HelpProviderMain.SetShowHelp(Me.TabControlMain, True)
        Me.TabControlMain.Size = New System.Drawing.Size(595, 361)
        Me.TabControlMain.TabIndex = 0
        '
        'TabPageResultsNodalDisp
        '
        Me.TabPageResultsNodalDisp.Controls.Add(Me.BtnShowNodalDispResults)
        Me.TabPageResultsNodalDisp.Controls.Add(Me.LblNodalDispFy)
        Me.TabPageResultsNodalDisp.Controls.Add(Me.LblNodalDispFx)
        Me.TabPageResultsNodalDisp.Controls.Add(Me.PicNodalDisp)
        Me.TabPageResultsNodalDisp.Controls.Add(Me.LblResultsNodalDispProperty)
        Me.TabPageResultsNodalDisp.Controls.Add(Me.LblNodalDispColorScale)
        Me.TabPageResultsNodalDisp.Controls.Add(Me.BtnSelectNodalDisp)
        Me.TabPageResultsNodalDisp.Controls.Add(Me.DgvResultsSupports)
        Me.TabPageResultsNodalDisp.Controls.Add(Me.LblNodalDispValue)
        Me.TabPageResultsNodalDisp.Controls.Add(Me.LblNodalDispVarDescript)
        Me.TabPageResultsNodalDisp.Location = New System.Drawing.Point(4, 22)
        Me.TabPageResultsNodalDisp.Name = StringTable.hu(-1870140838)
        Me.TabPageResultsNodalDisp.Size = New System.Drawing.Size(587, 335)
        Me.TabPageResultsNodalDisp.TabIndex = 2
        Me.TabPageResultsNodalDisp.Text = StringTable.hu(-1870188151)
        Me.TabPageResultsNodalDisp.UseVisualStyleBackColor = True
        '
        'BtnShowNodalDispResults
        '
        Me.BtnShowNodalDispResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnShowNodalDispResults.Font = New System.Drawing.Font(StringTable.hu(-1870179592), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HelpProviderMain.SetHelpKeyword(Me.BtnShowNodalDispResults, StringTable.hu(-1870197181))
        Me.HelpProviderMain.SetHelpNavigator(Me.BtnShowNodalDispResults, System.Windows.Forms.HelpNavigator.Topic)
        Me.BtnShowNodalDispResults.Image = CType(resources.GetObject(StringTable.hu(-1870140816)), System.Drawing.Image)
        Me.BtnShowNodalDispResults.Location = New System.Drawing.Point(530, 218)
        Me.BtnShowNodalDispResults.Name = StringTable.hu(-1870140917)
        Me.HelpProviderMain.SetShowHelp(Me.BtnShowNodalDispResults, False)
        Me.BtnShowNodalDispResults.Size = New System.Drawing.Size(22, 22)
        Me.BtnShowNodalDispResults.TabIndex = 102
        Me.ToolTipMain.SetToolTip(Me.BtnShowNodalDispResults, StringTable.hu(-1870179653))
        Me.BtnShowNodalDispResults.UseVisualStyleBackColor = True
        '
        'LblNodalDispFy
        '
        Me.LblNodalDispFy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblNodalDispFy.AutoSize = True
        Me.LblNodalDispFy.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblNodalDispFy.Location = New System.Drawing.Point(527, 117)
        Me.LblNodalDispFy.Name = StringTable.hu(-1870183441)
        Me.LblNodalDispFy.Size = New System.Drawing.Size(50, 12)
        Me.LblNodalDispFy.TabIndex = 68
        Me.LblNodalDispFy.Text = StringTable.hu(-1870185977)
        Me.ToolTipMain.SetToolTip(Me.LblNodalDispFy, StringTable.hu(-1870139593))
        '
        'LblNodalDispFx
        '
        Me.LblNodalDispFx.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblNodalDispFx.AutoSize = True
        Me.LblNodalDispFx.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblNodalDispFx.Location = New System.Drawing.Point(527, 101)
        Me.LblNodalDispFx.Name = StringTable.hu(-1870188816)
        Me.LblNodalDispFx.Size = New System.Drawing.Size(49, 13)
        Me.LblNodalDispFx.TabIndex = 67
        Me.LblNodalDispFx.Text = StringTable.hu(-1870140201)
        Me.ToolTipMain.SetToolTip(Me.LblNodalDispFx, StringTable.hu(-1870139593))
        '
        'PicNodalDisp
        '
        Me.PicNodalDisp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicNodalDisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicNodalDisp.Image = CType(resources.GetObject(StringTable.hu(-1870140900)), System.Drawing.Image)
        Me.PicNodalDisp.Location = New System.Drawing.Point(531, 133)
        Me.PicNodalDisp.Name = StringTable.hu(-1870140876)
        Me.PicNodalDisp.Size = New System.Drawing.Size(50, 50)
        Me.PicNodalDisp.TabIndex = 66
        Me.PicNodalDisp.TabStop = False
        Me.ToolTipMain.SetToolTip(Me.PicNodalDisp, StringTable.hu(-1870199575))
        '
        'LblResultsNodalDispProperty
        '
        Me.LblResultsNodalDispProperty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblResultsNodalDispProperty.AutoSize = True
        Me.LblResultsNodalDispProperty.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblResultsNodalDispProperty.Location = New System.Drawing.Point(525, 5)
        Me.LblResultsNodalDispProperty.Name = StringTable.hu(-1870180535)
        Me.LblResultsNodalDispProperty.Size = New System.Drawing.Size(58, 13)
        Me.LblResultsNodalDispProperty.TabIndex = 65
        Me.LblResultsNodalDispProperty.Text = StringTable.hu(-1870139677)
        '
        'LblNodalDispColorScale
        '
        Me.LblNodalDispColorScale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblNodalDispColorScale.BackColor = System.Drawing.Color.White
        Me.LblNodalDispColorScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNodalDispColorScale.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblNodalDispColorScale.Location = New System.Drawing.Point(527, 21)
        Me.LblNodalDispColorScale.Name = StringTable.hu(-1870140478)
        Me.LblNodalDispColorScale.Size = New System.Drawing.Size(57, 22)
        Me.LblNodalDispColorScale.TabIndex = 62
        Me.LblNodalDispColorScale.Text = StringTable.hu(-1870140170)
        Me.LblNodalDispColorScale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipMain.SetToolTip(Me.LblNodalDispColorScale, StringTable.hu(-1870140165))
        '
        'BtnSelectNodalDisp
        '
        Me.BtnSelectNodalDisp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSelectNodalDisp.Location = New System.Drawing.Point(530, 189)
        Me.BtnSelectNodalDisp.Name = StringTable.hu(-1870140464)
        Me.BtnSelectNodalDisp.Size = New System.Drawing.Size(51, 23)
        Me.BtnSelectNodalDisp.TabIndex = 61
        Me.BtnSelectNodalDisp.Text = StringTable.hu(-1870139960)
        Me.ToolTipMain.SetToolTip(Me.BtnSelectNodalDisp, StringTable.hu(-1870139940))
        Me.BtnSelectNodalDisp.UseVisualStyleBackColor = True
        '
        'DgvResultsSupports
        '
        Me.DgvResultsSupports.AllowUserToAddRows = False
        Me.DgvResultsSupports.AllowUserToDeleteRows = False
        Me.DgvResultsSupports.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvResultsSupports.ColumnHeadersHeight = 35
        Me.DgvResultsSupports.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColResultsSupportJointDispl, Me.ColResultsSupportJointDisplRot, Me.ColResultsSupportJointSelfStress})
        Me.DgvResultsSupports.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DgvResultsSupports.Location = New System.Drawing.Point(0, 0)
        Me.DgvResultsSupports.Name = StringTable.hu(-1870140424)
        Me.DgvResultsSupports.ReadOnly = True
        Me.DgvResultsSupports.RowHeadersWidth = 70
        Me.DgvResultsSupports.Size = New System.Drawing.Size(525, 322)
        Me.DgvResultsSupports.TabIndex = 3
        '
        'ColResultsSupportJointDispl
        '
        Me.ColResultsSupportJointDispl.HeaderText = StringTable.hu(-1870140507)
        Me.ColResultsSupportJointDispl.Name = StringTable.hu(-1870140489)
        Me.ColResultsSupportJointDispl.ReadOnly = True
        Me.ColResultsSupportJointDispl.ToolTipText = StringTable.hu(-1870140604)
        Me.ColResultsSupportJointDispl.Width = 120
        '
        'ColResultsSupportJointDisplRot
        '
        Me.ColResultsSupportJointDisplRot.HeaderText = StringTable.hu(-1870140579)
        Me.ColResultsSupportJointDisplRot.Name = StringTable.hu(-1870140561)
        Me.ColResultsSupportJointDisplRot.ReadOnly = True
        Me.ColResultsSupportJointDisplRot.ToolTipText = StringTable.hu(-1870140548)
        Me.ColResultsSupportJointDisplRot.Width = 120
        '
        'ColResultsSupportJointSelfStress
        '
        Me.ColResultsSupportJointSelfStress.HeaderText = StringTable.hu(-1870140651)
        Me.ColResultsSupportJointSelfStress.Name = StringTable.hu(-1870140634)
        Me.ColResultsSupportJointSelfStress.ReadOnly = True
        Me.ColResultsSupportJointSelfStress.ToolTipText = StringTable.hu(-1870140622)
        Me.ColResultsSupportJointSelfStress.Width = 120
        '
        'LblNodalDispValue
        '
        Me.LblNodalDispValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblNodalDispValue.BackColor = My.MySettings.Default.App_ColorSpringDOF
        Me.LblNodalDispValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNodalDispValue.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblNodalDispValue.Location = New System.Drawing.Point(527, 67)
        Me.LblNodalDispValue.Name = StringTable.hu(-1870141238)
        Me.LblNodalDispValue.Size = New System.Drawing.Size(57, 22)
        Me.LblNodalDispValue.TabIndex = 64
        Me.LblNodalDispValue.Text = StringTable.hu(-1870140248)
        Me.LblNodalDispValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipMain.SetToolTip(Me.LblNodalDispValue, StringTable.hu(-1870140229))
        '
        'LblNodalDispVarDescript
        '
        Me.LblNodalDispVarDescript.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblNodalDispVarDescript.BackColor = My.MySettings.Default.App_ColorConstrainedDOF
        Me.LblNodalDispVarDescript.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNodalDispVarDescript.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblNodalDispVarDescript.Location = New System.Drawing.Point(527, 44)
        Me.LblNodalDispVarDescript.Name = StringTable.hu(-1870141210)
        Me.LblNodalDispVarDescript.Size = New System.Drawing.Size(57, 22)
        Me.LblNodalDispVarDescript.TabIndex = 63
        Me.LblNodalDispVarDescript.Text = StringTable.hu(-1870140303)
        Me.LblNodalDispVarDescript.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipMain.SetToolTip(Me.LblNodalDispVarDescript, StringTable.hu(-1870140401))
        '
        'TabPageResultsDiagrams
        '
        Me.TabPageResultsDiagrams.Controls.Add(Me.BtnResultsDiagramsColor)
        Me.TabPageResultsDiagrams.Controls.Add(Me.ChkPlotBarFaceMoment)
        Me.TabPageResultsDiagrams.Controls.Add(Me.ChkPlotBarFaceShear)
        Me.TabPageResultsDiagrams.Controls.Add(Me.ChkPlotBarAxial)
        Me.TabPageResultsDiagrams.Controls.Add(Me.RadResultLoadCasesInternalForces)
        Me.TabPageResultsDiagrams.Controls.Add(Me.RadResultLoadCombinationInternalForces)
        Me.TabPageResultsDiagrams.Controls.Add(Me.BtnPlotResults)
        Me.TabPageResultsDiagrams.Controls.Add(Me.RtbResults)
        Me.TabPageResultsDiagrams.Location = New System.Drawing.Point(4, 22)
        Me.TabPageResultsDiagrams.Name = StringTable.hu(-1870141187)
        Me.TabPageResultsDiagrams.Size = New System.Drawing.Size(587, 335)
        Me.TabPageResultsDiagrams.TabIndex = 3
        Me.TabPageResultsDiagrams.Text = StringTable.hu(-1870141303)
        Me.TabPageResultsDiagrams.UseVisualStyleBackColor = True
        '
        'BtnResultsDiagramsColor
        '
        Me.BtnResultsDiagramsColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnResultsDiagramsColor.Font = New System.Drawing.Font(StringTable.hu(-1870179592), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HelpProviderMain.SetHelpKeyword(Me.BtnResultsDiagramsColor, StringTable.hu(-1870197181))
        Me.HelpProviderMain.SetHelpNavigator(Me.BtnResultsDiagramsColor, System.Windows.Forms.HelpNavigator.Topic)
        Me.BtnResultsDiagramsColor.Image = CType(resources.GetObject(StringTable.hu(-1870141279)), System.Drawing.Image)
        Me.BtnResultsDiagramsColor.Location = New System.Drawing.Point(529, 104)
        Me.BtnResultsDiagramsColor.Name = StringTable.hu(-1870141252)
        Me.HelpProviderMain.SetShowHelp(Me.BtnResultsDiagramsColor, False)
        Me.BtnResultsDiagramsColor.Size = New System.Drawing.Size(22, 22)
        Me.BtnResultsDiagramsColor.TabIndex = 102
        Me.ToolTipMain.SetToolTip(Me.BtnResultsDiagramsColor, StringTable.hu(-1870179653))
        Me.BtnResultsDiagramsColor.UseVisualStyleBackColor = True
        '
        'ChkPlotBarFaceMoment
        '
        Me.ChkPlotBarFaceMoment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkPlotBarFaceMoment.AutoSize = True
        Me.ChkPlotBarFaceMoment.Checked = True
        Me.ChkPlotBarFaceMoment.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPlotBarFaceMoment.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ChkPlotBarFaceMoment.Location = New System.Drawing.Point(529, 40)
        Me.ChkPlotBarFaceMoment.Name = StringTable.hu(-1870141363)
        Me.ChkPlotBarFaceMoment.Size = New System.Drawing.Size(62, 16)
        Me.ChkPlotBarFaceMoment.TabIndex = 55
        Me.ChkPlotBarFaceMoment.Text = StringTable.hu(-1870141350)
        Me.ToolTipMain.SetToolTip(Me.ChkPlotBarFaceMoment, StringTable.hu(-1870141334))
        Me.ChkPlotBarFaceMoment.UseVisualStyleBackColor = True
        '
        'ChkPlotBarFaceShear
        '
        Me.ChkPlotBarFaceShear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkPlotBarFaceShear.AutoSize = True
        Me.ChkPlotBarFaceShear.Checked = True
        Me.ChkPlotBarFaceShear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPlotBarFaceShear.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ChkPlotBarFaceShear.Location = New System.Drawing.Point(529, 23)
        Me.ChkPlotBarFaceShear.Name = StringTable.hu(-1870141412)
        Me.ChkPlotBarFaceShear.Size = New System.Drawing.Size(49, 16)
        Me.ChkPlotBarFaceShear.TabIndex = 54
        Me.ChkPlotBarFaceShear.Text = StringTable.hu(-1870141396)
        Me.ToolTipMain.SetToolTip(Me.ChkPlotBarFaceShear, StringTable.hu(-1870141377))
        Me.ChkPlotBarFaceShear.UseVisualStyleBackColor = True
        '
        'ChkPlotBarAxial
        '
        Me.ChkPlotBarAxial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkPlotBarAxial.AutoSize = True
        Me.ChkPlotBarAxial.Checked = True
        Me.ChkPlotBarAxial.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPlotBarAxial.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ChkPlotBarAxial.Location = New System.Drawing.Point(529, 5)
        Me.ChkPlotBarAxial.Name = StringTable.hu(-1870140956)
        Me.ChkPlotBarAxial.Size = New System.Drawing.Size(54, 16)
        Me.ChkPlotBarAxial.TabIndex = 53
        Me.ChkPlotBarAxial.Text = StringTable.hu(-1870140931)
        Me.ToolTipMain.SetToolTip(Me.ChkPlotBarAxial, StringTable.hu(-1870141042))
        Me.ChkPlotBarAxial.UseVisualStyleBackColor = True
        '
        'RadResultLoadCasesInternalForces
        '
        Me.RadResultLoadCasesInternalForces.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadResultLoadCasesInternalForces.AutoSize = True
        Me.RadResultLoadCasesInternalForces.Location = New System.Drawing.Point(526, 81)
        Me.RadResultLoadCasesInternalForces.Name = StringTable.hu(-1870140993)
        Me.RadResultLoadCasesInternalForces.Size = New System.Drawing.Size(52, 17)
        Me.RadResultLoadCasesInternalForces.TabIndex = 52
        Me.RadResultLoadCasesInternalForces.Text = StringTable.hu(-1870141111)
        Me.ToolTipMain.SetToolTip(Me.RadResultLoadCasesInternalForces, StringTable.hu(-1870141090))
        Me.RadResultLoadCasesInternalForces.UseVisualStyleBackColor = True
        '
        'RadResultLoadCombinationInternalForces
        '
        Me.RadResultLoadCombinationInternalForces.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadResultLoadCombinationInternalForces.AutoSize = True
        Me.RadResultLoadCombinationInternalForces.Checked = True
        Me.RadResultLoadCombinationInternalForces.Location = New System.Drawing.Point(525, 62)
        Me.RadResultLoadCombinationInternalForces.Name = StringTable.hu(-1870141167)
        Me.RadResultLoadCombinationInternalForces.Size = New System.Drawing.Size(53, 17)
        Me.RadResultLoadCombinationInternalForces.TabIndex = 51
        Me.RadResultLoadCombinationInternalForces.TabStop = True
        Me.RadResultLoadCombinationInternalForces.Text = StringTable.hu(-1870141149)
        Me.ToolTipMain.SetToolTip(Me.RadResultLoadCombinationInternalForces, StringTable.hu(-1870141129))
        Me.RadResultLoadCombinationInternalForces.UseVisualStyleBackColor = True
        '
        'BtnPlotResults
        '
        Me.BtnPlotResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPlotResults.Font = New System.Drawing.Font(StringTable.hu(-1870179592), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.BtnPlotResults.Image = CType(resources.GetObject(StringTable.hu(-1870141735)), System.Drawing.Image)
        Me.BtnPlotResults.Location = New System.Drawing.Point(534, 287)
        Me.BtnPlotResults.Name = StringTable.hu(-1870141701)
        Me.BtnPlotResults.Size = New System.Drawing.Size(44, 39)
        Me.BtnPlotResults.TabIndex = 50
        Me.ToolTipMain.SetToolTip(Me.BtnPlotResults, StringTable.hu(-1870141805))
        Me.BtnPlotResults.UseVisualStyleBackColor = True
        '
        'RtbResults
        '
        Me.RtbResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RtbResults.BackColor = System.Drawing.SystemColors.Window
        Me.RtbResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RtbResults.Font = New System.Drawing.Font(StringTable.hu(-1870141782), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RtbResults.Location = New System.Drawing.Point(0, 0)
        Me.RtbResults.Name = StringTable.hu(-1870141765)
        Me.RtbResults.ReadOnly = True
        Me.RtbResults.Size = New System.Drawing.Size(525, 322)
        Me.RtbResults.TabIndex = 47
        Me.RtbResults.Text = String.Empty
        Me.RtbResults.WordWrap = False
        '
        'TabPageInternalForces
        '
        Me.TabPageInternalForces.Controls.Add(Me.TabControlInternalForces)
        Me.TabPageInternalForces.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInternalForces.Name = StringTable.hu(-1870141865)
        Me.TabPageInternalForces.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageInternalForces.Size = New System.Drawing.Size(587, 335)
        Me.TabPageInternalForces.TabIndex = 4
        Me.TabPageInternalForces.Text = StringTable.hu(-1870141845)
        Me.TabPageInternalForces.UseVisualStyleBackColor = True
        '
        'TabControlInternalForces
        '
        Me.TabControlInternalForces.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlInternalForces.Controls.Add(Me.TabPageInternalForcesNodal)
        Me.TabControlInternalForces.Controls.Add(Me.TabPageInternalForcesBars)
        Me.TabControlInternalForces.Location = New System.Drawing.Point(0, 6)
        Me.TabControlInternalForces.Name = StringTable.hu(-1870183769)
        Me.TabControlInternalForces.SelectedIndex = 0
        Me.TabControlInternalForces.Size = New System.Drawing.Size(591, 389)
        Me.TabControlInternalForces.TabIndex = 61
        '
        'TabPageInternalForcesNodal
        '
        Me.TabPageInternalForcesNodal.Controls.Add(Me.BtnInternalForcesColor)
        Me.TabPageInternalForcesNodal.Controls.Add(Me.LblInternalForcesMatProps)
        Me.TabPageInternalForcesNodal.Controls.Add(Me.LblInternalForcesMaterialName)
        Me.TabPageInternalForcesNodal.Controls.Add(Me.PicInternalForces)
        Me.TabPageInternalForcesNodal.Controls.Add(Me.DgvNodalDisp)
        Me.TabPageInternalForcesNodal.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInternalForcesNodal.Name = StringTable.hu(-1870183755)
        Me.TabPageInternalForcesNodal.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageInternalForcesNodal.Size = New System.Drawing.Size(583, 363)
        Me.TabPageInternalForcesNodal.TabIndex = 0
        Me.TabPageInternalForcesNodal.Text = StringTable.hu(-1870141951)
        Me.TabPageInternalForcesNodal.UseVisualStyleBackColor = True
        '
        'BtnInternalForcesColor
        '
        Me.BtnInternalForcesColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnInternalForcesColor.Font = New System.Drawing.Font(StringTable.hu(-1870179592), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HelpProviderMain.SetHelpKeyword(Me.BtnInternalForcesColor, StringTable.hu(-1870197181))
        Me.HelpProviderMain.SetHelpNavigator(Me.BtnInternalForcesColor, System.Windows.Forms.HelpNavigator.Topic)
        Me.BtnInternalForcesColor.Image = CType(resources.GetObject(StringTable.hu(-1870141920)), System.Drawing.Image)
        Me.BtnInternalForcesColor.Location = New System.Drawing.Point(528, 93)
        Me.BtnInternalForcesColor.Name = StringTable.hu(-1870141893)
        Me.HelpProviderMain.SetShowHelp(Me.BtnInternalForcesColor, False)
        Me.BtnInternalForcesColor.Size = New System.Drawing.Size(22, 22)
        Me.BtnInternalForcesColor.TabIndex = 102
        Me.ToolTipMain.SetToolTip(Me.BtnInternalForcesColor, StringTable.hu(-1870179653))
        Me.BtnInternalForcesColor.UseVisualStyleBackColor = True
        '
        'LblInternalForcesMatProps
        '
        Me.LblInternalForcesMatProps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblInternalForcesMatProps.AutoSize = True
        Me.LblInternalForcesMatProps.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblInternalForcesMatProps.Location = New System.Drawing.Point(525, 21)
        Me.LblInternalForcesMatProps.Name = StringTable.hu(-1870181179)
        Me.LblInternalForcesMatProps.Size = New System.Drawing.Size(50, 12)
        Me.LblInternalForcesMatProps.TabIndex = 67
        Me.LblInternalForcesMatProps.Text = StringTable.hu(-1870185977)
        Me.ToolTipMain.SetToolTip(Me.LblInternalForcesMatProps, StringTable.hu(-1870139593))
        '
        'LblInternalForcesMaterialName
        '
        Me.LblInternalForcesMaterialName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblInternalForcesMaterialName.AutoSize = True
        Me.LblInternalForcesMaterialName.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblInternalForcesMaterialName.Location = New System.Drawing.Point(525, 5)
        Me.LblInternalForcesMaterialName.Name = StringTable.hu(-1870188841)
        Me.LblInternalForcesMaterialName.Size = New System.Drawing.Size(49, 13)
        Me.LblInternalForcesMaterialName.TabIndex = 66
        Me.LblInternalForcesMaterialName.Text = StringTable.hu(-1870140201)
        Me.ToolTipMain.SetToolTip(Me.LblInternalForcesMaterialName, StringTable.hu(-1870139593))
        '
        'PicInternalForces
        '
        Me.PicInternalForces.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicInternalForces.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicInternalForces.Image = CType(resources.GetObject(StringTable.hu(-1870141492)), System.Drawing.Image)
        Me.PicInternalForces.Location = New System.Drawing.Point(529, 37)
        Me.PicInternalForces.Name = StringTable.hu(-1870141468)
        Me.PicInternalForces.Size = New System.Drawing.Size(50, 50)
        Me.PicInternalForces.TabIndex = 65
        Me.PicInternalForces.TabStop = False
        Me.ToolTipMain.SetToolTip(Me.PicInternalForces, StringTable.hu(-1870199575))
        '
        'DgvNodalDisp
        '
        Me.DgvNodalDisp.AllowUserToAddRows = False
        Me.DgvNodalDisp.AllowUserToDeleteRows = False
        Me.DgvNodalDisp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvNodalDisp.ColumnHeadersHeight = 35
        Me.DgvNodalDisp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNodalDispDof, Me.ColNodalDispDofRot, Me.ColNodalDispReaction})
        Me.DgvNodalDisp.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DgvNodalDisp.Location = New System.Drawing.Point(0, 0)
        Me.DgvNodalDisp.Name = StringTable.hu(-1870141454)
        Me.DgvNodalDisp.ReadOnly = True
        Me.DgvNodalDisp.RowHeadersWidth = 185
        Me.DgvNodalDisp.Size = New System.Drawing.Size(525, 294)
        Me.DgvNodalDisp.TabIndex = 3
        '
        'ColNodalDispDof
        '
        DataGridViewCellStyle2.Format = StringTable.hu(-1870139832)
        DataGridViewCellStyle2.NullValue = Nothing
        Me.ColNodalDispDof.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColNodalDispDof.HeaderText = StringTable.hu(-1870141545)
        Me.ColNodalDispDof.Name = StringTable.hu(-1870141530)
        Me.ColNodalDispDof.ReadOnly = True
        Me.ColNodalDispDof.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColNodalDispDof.ToolTipText = StringTable.hu(-1870141627)
        '
        'ColNodalDispDofRot
        '
        Me.ColNodalDispDofRot.HeaderText = StringTable.hu(-1870141601)
        Me.ColNodalDispDofRot.Name = StringTable.hu(-1870141586)
        Me.ColNodalDispDofRot.ReadOnly = True
        Me.ColNodalDispDofRot.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColNodalDispDofRot.ToolTipText = StringTable.hu(-1870141683)
        '
        'ColNodalDispReaction
        '
        Me.ColNodalDispReaction.HeaderText = StringTable.hu(-1870141657)
        Me.ColNodalDispReaction.Name = StringTable.hu(-1870141640)
        Me.ColNodalDispReaction.ReadOnly = True
        Me.ColNodalDispReaction.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColNodalDispReaction.ToolTipText = StringTable.hu(-1870142233)
        '
        'TabPageInternalForcesBars
        '
        Me.TabPageInternalForcesBars.Controls.Add(Me.DgvInternalForcesGlobal)
        Me.TabPageInternalForcesBars.Controls.Add(Me.LblInternalForcesNoResults)
        Me.TabPageInternalForcesBars.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInternalForcesBars.Name = StringTable.hu(-1870183882)
        Me.TabPageInternalForcesBars.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageInternalForcesBars.Size = New System.Drawing.Size(583, 363)
        Me.TabPageInternalForcesBars.TabIndex = 1
        Me.TabPageInternalForcesBars.Text = StringTable.hu(-1870142336)
        Me.TabPageInternalForcesBars.UseVisualStyleBackColor = True
        '
        'DgvInternalForcesGlobal
        '
        Me.DgvInternalForcesGlobal.AllowUserToAddRows = False
        Me.DgvInternalForcesGlobal.AllowUserToDeleteRows = False
        Me.DgvInternalForcesGlobal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvInternalForcesGlobal.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DgvInternalForcesGlobal.ColumnHeadersHeight = 50
        Me.DgvInternalForcesGlobal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColInternalForces01, Me.ColInternalForces02, Me.ColInternalForces03, Me.ColInternalForces04, Me.ColInternalForces05, Me.ColInternalForces06, Me.ColInternalForces07, Me.ColInternalForces08, Me.ColInternalForces09, Me.ColInternalForces10, Me.ColInternalForces11, Me.ColInternalForces12})
        Me.DgvInternalForcesGlobal.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DgvInternalForcesGlobal.Location = New System.Drawing.Point(0, 0)
        Me.DgvInternalForcesGlobal.Name = StringTable.hu(-1870142293)
        Me.DgvInternalForcesGlobal.ReadOnly = True
        Me.DgvInternalForcesGlobal.RowHeadersWidth = 80
        Me.DgvInternalForcesGlobal.Size = New System.Drawing.Size(525, 294)
        Me.DgvInternalForcesGlobal.TabIndex = 59
        '
        'ColInternalForces01
        '
        DataGridViewCellStyle3.NullValue = Nothing
        Me.ColInternalForces01.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColInternalForces01.HeaderText = StringTable.hu(-1870142379)
        Me.ColInternalForces01.Name = StringTable.hu(-1870142356)
        Me.ColInternalForces01.ReadOnly = True
        Me.ColInternalForces01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces01.ToolTipText = StringTable.hu(-1870142453)
        Me.ColInternalForces01.Width = 73
        '
        'ColInternalForces02
        '
        Me.ColInternalForces02.HeaderText = StringTable.hu(-1870142422)
        Me.ColInternalForces02.Name = StringTable.hu(-1870136024)
        Me.ColInternalForces02.ReadOnly = True
        Me.ColInternalForces02.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces02.ToolTipText = StringTable.hu(-1870142010)
        Me.ColInternalForces02.Width = 51
        '
        'ColInternalForces03
        '
        Me.ColInternalForces03.HeaderText = StringTable.hu(-1870141980)
        Me.ColInternalForces03.Name = StringTable.hu(-1870141953)
        Me.ColInternalForces03.ReadOnly = True
        Me.ColInternalForces03.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces03.ToolTipText = StringTable.hu(-1870142050)
        Me.ColInternalForces03.Width = 77
        '
        'ColInternalForces04
        '
        Me.ColInternalForces04.HeaderText = StringTable.hu(-1870142140)
        Me.ColInternalForces04.Name = StringTable.hu(-1870142113)
        Me.ColInternalForces04.ReadOnly = True
        Me.ColInternalForces04.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces04.ToolTipText = StringTable.hu(-1870142111)
        Me.ColInternalForces04.Width = 77
        '
        'ColInternalForces05
        '
        Me.ColInternalForces05.HeaderText = StringTable.hu(-1870142199)
        Me.ColInternalForces05.Name = StringTable.hu(-1870142172)
        Me.ColInternalForces05.ReadOnly = True
        Me.ColInternalForces05.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces05.ToolTipText = StringTable.hu(-1870142166)
        Me.ColInternalForces05.Width = 52
        '
        'ColInternalForces06
        '
        Me.ColInternalForces06.HeaderText = StringTable.hu(-1870142784)
        Me.ColInternalForces06.Name = StringTable.hu(-1870142745)
        Me.ColInternalForces06.ReadOnly = True
        Me.ColInternalForces06.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces06.ToolTipText = StringTable.hu(-1870142842)
        Me.ColInternalForces06.Width = 72
        '
        'ColInternalForces07
        '
        Me.ColInternalForces07.HeaderText = StringTable.hu(-1870142811)
        Me.ColInternalForces07.Name = StringTable.hu(-1870142799)
        Me.ColInternalForces07.ReadOnly = True
        Me.ColInternalForces07.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces07.ToolTipText = StringTable.hu(-1870142909)
        Me.ColInternalForces07.Width = 50
        '
        'ColInternalForces08
        '
        Me.ColInternalForces08.HeaderText = StringTable.hu(-1870142879)
        Me.ColInternalForces08.Name = StringTable.hu(-1870142852)
        Me.ColInternalForces08.ReadOnly = True
        Me.ColInternalForces08.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces08.ToolTipText = StringTable.hu(-1870142962)
        Me.ColInternalForces08.Width = 76
        '
        'ColInternalForces09
        '
        Me.ColInternalForces09.HeaderText = StringTable.hu(-1870142924)
        Me.ColInternalForces09.Name = StringTable.hu(-1870142513)
        Me.ColInternalForces09.ReadOnly = True
        Me.ColInternalForces09.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces09.ToolTipText = StringTable.hu(-1870142511)
        Me.ColInternalForces09.Width = 76
        '
        'ColInternalForces10
        '
        Me.ColInternalForces10.HeaderText = StringTable.hu(-1870142471)
        Me.ColInternalForces10.Name = StringTable.hu(-1870142572)
        Me.ColInternalForces10.ReadOnly = True
        Me.ColInternalForces10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces10.ToolTipText = StringTable.hu(-1870142554)
        Me.ColInternalForces10.Width = 51
        '
        'ColInternalForces11
        '
        Me.ColInternalForces11.HeaderText = StringTable.hu(-1870142532)
        Me.ColInternalForces11.Name = StringTable.hu(-1870135888)
        Me.ColInternalForces11.ReadOnly = True
        Me.ColInternalForces11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces11.ToolTipText = StringTable.hu(-1870142627)
        Me.ColInternalForces11.Width = 43
        '
        'ColInternalForces12
        '
        Me.ColInternalForces12.HeaderText = StringTable.hu(-1870142702)
        Me.ColInternalForces12.Name = StringTable.hu(-1870135948)
        Me.ColInternalForces12.ReadOnly = True
        Me.ColInternalForces12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInternalForces12.ToolTipText = StringTable.hu(-1870142669)
        Me.ColInternalForces12.Width = 43
        '
        'LblInternalForcesNoResults
        '
        Me.LblInternalForcesNoResults.AutoSize = True
        Me.LblInternalForcesNoResults.Font = New System.Drawing.Font(StringTable.hu(-1870179592), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblInternalForcesNoResults.Location = New System.Drawing.Point(47, 172)
        Me.LblInternalForcesNoResults.Name = StringTable.hu(-1870180436)
        Me.LblInternalForcesNoResults.Size = New System.Drawing.Size(146, 13)
        Me.LblInternalForcesNoResults.TabIndex = 60
        Me.LblInternalForcesNoResults.Text = StringTable.hu(-1870142336)
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(604, 321)
        Me.BtnCancel.Name = StringTable.hu(-1870143254)
        Me.BtnCancel.Size = New System.Drawing.Size(92, 27)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.Text = StringTable.hu(-1870179626)
        Me.ToolTipMain.SetToolTip(Me.BtnCancel, StringTable.hu(-1870143355))
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'LblResultsLoadingConfiguration
        '
        Me.LblResultsLoadingConfiguration.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblResultsLoadingConfiguration.AutoSize = True
        Me.LblResultsLoadingConfiguration.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblResultsLoadingConfiguration.Location = New System.Drawing.Point(597, 27)
        Me.LblResultsLoadingConfiguration.Name = StringTable.hu(-1870188246)
        Me.LblResultsLoadingConfiguration.Size = New System.Drawing.Size(85, 13)
        Me.LblResultsLoadingConfiguration.TabIndex = 57
        Me.LblResultsLoadingConfiguration.Text = StringTable.hu(-1870143335)
        '
        'NumDecimalsForce
        '
        Me.NumDecimalsForce.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumDecimalsForce.Location = New System.Drawing.Point(601, 100)
        Me.NumDecimalsForce.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.NumDecimalsForce.Name = StringTable.hu(-1870185396)
        Me.NumDecimalsForce.Size = New System.Drawing.Size(42, 22)
        Me.NumDecimalsForce.TabIndex = 2
        Me.ToolTipMain.SetToolTip(Me.NumDecimalsForce, StringTable.hu(-1870185371))
        Me.NumDecimalsForce.Value = My.MySettings.Default.Decimals_Force
        '
        'NumDecimalsRotation
        '
        Me.NumDecimalsRotation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumDecimalsRotation.Location = New System.Drawing.Point(601, 71)
        Me.NumDecimalsRotation.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.NumDecimalsRotation.Name = StringTable.hu(-1870184965)
        Me.NumDecimalsRotation.Size = New System.Drawing.Size(42, 22)
        Me.NumDecimalsRotation.TabIndex = 1
        Me.ToolTipMain.SetToolTip(Me.NumDecimalsRotation, StringTable.hu(-1870185071))
        Me.NumDecimalsRotation.Value = My.MySettings.Default.Decimals_Rotation
        '
        'NumDecimalsDisplacement
        '
        Me.NumDecimalsDisplacement.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumDecimalsDisplacement.Location = New System.Drawing.Point(601, 48)
        Me.NumDecimalsDisplacement.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.NumDecimalsDisplacement.Name = StringTable.hu(-1870185426)
        Me.NumDecimalsDisplacement.Size = New System.Drawing.Size(42, 22)
        Me.NumDecimalsDisplacement.TabIndex = 0
        Me.ToolTipMain.SetToolTip(Me.NumDecimalsDisplacement, StringTable.hu(-1870185024))
        Me.NumDecimalsDisplacement.Value = My.MySettings.Default.Decimals_Displacement
        '
        'NumDecimalsMoment
        '
        Me.NumDecimalsMoment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumDecimalsMoment.Location = New System.Drawing.Point(601, 123)
        Me.NumDecimalsMoment.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.NumDecimalsMoment.Name = StringTable.hu(-1870185148)
        Me.NumDecimalsMoment.Size = New System.Drawing.Size(42, 22)
        Me.NumDecimalsMoment.TabIndex = 3
        Me.ToolTipMain.SetToolTip(Me.NumDecimalsMoment, StringTable.hu(-1870185124))
        Me.NumDecimalsMoment.Value = My.MySettings.Default.Decimals_Moment
        '
        'HelpProviderMain
        '
        Me.HelpProviderMain.HelpNamespace = StringTable.hu(-1870177324)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject(StringTable.hu(-1870190416)), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, StringTable.hu(-1870190502))
        Me.ImageList1.Images.SetKeyName(1, StringTable.hu(-1870190487))
        Me.ImageList1.Images.SetKeyName(2, StringTable.hu(-1870190472))
        Me.ImageList1.Images.SetKeyName(3, StringTable.hu(-1870190569))
        Me.ImageList1.Images.SetKeyName(4, StringTable.hu(-1870190554))
        Me.ImageList1.Images.SetKeyName(5, StringTable.hu(-1870190540))
        '
        'FrmResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(708, 360)
        Me.Controls.Add(Me.LblOutput)
        Me.Controls.Add(Me.LblResultsLoadingConfiguration)
        Me.Controls.Add(Me.LblSectionPropsFireExposesSides)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.NumDecimalsForce)
        Me.Controls.Add(Me.LblSectionPropsExposedPerim)
        Me.Controls.Add(Me.LblFEM_DOFfree)
        Me.Controls.Add(Me.TabControlMain)
        Me.Controls.Add(Me.NumDecimalsRotation)
        Me.Controls.Add(Me.LblFEM_Nodes)
        Me.Controls.Add(Me.NumDecimalsDisplacement)
        Me.Controls.Add(Me.NumDecimalsMoment)
        Me.Font = New System.Drawing.Font(StringTable.hu(-1870177346), 8.25!)
        Me.HelpProviderMain.SetHelpKeyword(Me, StringTable.hu(-1870140758))
        Me.HelpProviderMain.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject(StringTable.hu(-1870180017)), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(690, 360)
        Me.Name = StringTable.hu(-1870143417)
        Me.HelpProviderMain.SetShowHelp(Me, True)
        Me.Text = StringTable.hu(-1870143402)
        Me.TabPageProfile.ResumeLayout(False)
        Me.TabPageProfile.PerformLayout()
        Me.PnlCrossSectionPic.ResumeLayout(False)
        Me.PnlCrossSectionPic.PerformLayout()
        CType(Me.PicCrossSection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlSection.ResumeLayout(False)
        Me.PnlSection.PerformLayout()
        CType(Me.PicSectionPropsActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSectionPropsCold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSectionPropsFire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvSectionPropsActive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPageMaterials.ResumeLayout(False)
        Me.TabPageMaterials.PerformLayout()
        CType(Me.PicMaterialPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlMain.ResumeLayout(False)
        Me.TabPageResultsNodalDisp.ResumeLayout(False)
        Me.TabPageResultsNodalDisp.PerformLayout()
        CType(Me.PicNodalDisp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvResultsSupports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageResultsDiagrams.ResumeLayout(False)
        Me.TabPageResultsDiagrams.PerformLayout()
        Me.TabPageInternalForces.ResumeLayout(False)
        Me.TabControlInternalForces.ResumeLayout(False)
        Me.TabPageInternalForcesNodal.ResumeLayout(False)
        Me.TabPageInternalForcesNodal.PerformLayout()
        CType(Me.PicInternalForces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvNodalDisp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInternalForcesBars.ResumeLayout(False)
        Me.TabPageInternalForcesBars.PerformLayout()
        CType(Me.DgvInternalForcesGlobal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumDecimalsForce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumDecimalsRotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumDecimalsDisplacement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumDecimalsMoment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabPageProfile As System.Windows.Forms.TabPage
    Friend WithEvents BtnSelectProfileColor As System.Windows.Forms.Button
    Friend WithEvents PnlCrossSectionPic As System.Windows.Forms.Panel
    Friend WithEvents PicCrossSection As System.Windows.Forms.PictureBox
    Friend WithEvents PnlSection As System.Windows.Forms.Panel
    Friend WithEvents PicSectionPropsActive As System.Windows.Forms.PictureBox
    Friend WithEvents PicSectionPropsCold As System.Windows.Forms.PictureBox
    Friend WithEvents PicSectionPropsFire As System.Windows.Forms.PictureBox
    Friend WithEvents RadSectionPropsActive As System.Windows.Forms.RadioButton
    Friend WithEvents RadSectionPropsCold As System.Windows.Forms.RadioButton
    Friend WithEvents LblSectionPropsFire As System.Windows.Forms.Label
    Friend WithEvents LblSectionPropsActive As System.Windows.Forms.Label
    Friend WithEvents LblProfileName As System.Windows.Forms.Label
    Friend WithEvents DgvSectionPropsActive As System.Windows.Forms.DataGridView
    Friend WithEvents ColSectionId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSectionActiveValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSectionCold As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSectionFire As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMS_ProjectCopyToClipBoard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblSectionPropsFireTemperature As System.Windows.Forms.Label
    Friend WithEvents LblSectionPropsFireExposesSides As System.Windows.Forms.Label
    Friend WithEvents LblSectionPropsExposedPerim As System.Windows.Forms.Label
    Friend WithEvents TabPageMaterials As System.Windows.Forms.TabPage
    Friend WithEvents BtnSelectMatColor As System.Windows.Forms.Button
    Friend WithEvents LblMatProps As System.Windows.Forms.Label
    Friend WithEvents LblMaterialName As System.Windows.Forms.Label
    Friend WithEvents PicMaterialPic As System.Windows.Forms.PictureBox
    Friend WithEvents LblMatPropsHT As System.Windows.Forms.Label
    Friend WithEvents LblMatPropsTemp As System.Windows.Forms.Label
    Friend WithEvents LblMatPropsSpring As System.Windows.Forms.Label
    Friend WithEvents LblMatPropsRigid As System.Windows.Forms.Label
    Friend WithEvents BtnSelectMat As System.Windows.Forms.Button
    Friend WithEvents DgvMaterial As System.Windows.Forms.DataGridView
    Friend WithEvents ColMaterialValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMaterialUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMaterialDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LblOutput As System.Windows.Forms.Label
    Friend WithEvents LblFEM_DOFfree As System.Windows.Forms.Label
    Friend WithEvents LblFEM_Nodes As System.Windows.Forms.Label
    Friend WithEvents TabControlMain As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResultsNodalDisp As System.Windows.Forms.TabPage
    Friend WithEvents BtnShowNodalDispResults As System.Windows.Forms.Button
    Friend WithEvents LblNodalDispFy As System.Windows.Forms.Label
    Friend WithEvents LblNodalDispFx As System.Windows.Forms.Label
    Friend WithEvents PicNodalDisp As System.Windows.Forms.PictureBox
    Friend WithEvents LblResultsNodalDispProperty As System.Windows.Forms.Label
    Friend WithEvents LblNodalDispColorScale As System.Windows.Forms.Label
    Friend WithEvents BtnSelectNodalDisp As System.Windows.Forms.Button
    Friend WithEvents DgvResultsSupports As System.Windows.Forms.DataGridView
    Friend WithEvents ColResultsSupportJointDispl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColResultsSupportJointDisplRot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColResultsSupportJointSelfStress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LblNodalDispValue As System.Windows.Forms.Label
    Friend WithEvents LblNodalDispVarDescript As System.Windows.Forms.Label
    Friend WithEvents TabPageResultsDiagrams As System.Windows.Forms.TabPage
    Friend WithEvents BtnResultsDiagramsColor As System.Windows.Forms.Button
    Friend WithEvents ChkPlotBarFaceMoment As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPlotBarFaceShear As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPlotBarAxial As System.Windows.Forms.CheckBox
    Friend WithEvents RadResultLoadCasesInternalForces As System.Windows.Forms.RadioButton
    Friend WithEvents RadResultLoadCombinationInternalForces As System.Windows.Forms.RadioButton
    Friend WithEvents BtnPlotResults As System.Windows.Forms.Button
    Friend WithEvents RtbResults As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPageInternalForces As System.Windows.Forms.TabPage
    Friend WithEvents TabControlInternalForces As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInternalForcesNodal As System.Windows.Forms.TabPage
    Friend WithEvents BtnInternalForcesColor As System.Windows.Forms.Button
    Friend WithEvents LblInternalForcesMatProps As System.Windows.Forms.Label
    Friend WithEvents LblInternalForcesMaterialName As System.Windows.Forms.Label
    Friend WithEvents PicInternalForces As System.Windows.Forms.PictureBox
    Friend WithEvents DgvNodalDisp As System.Windows.Forms.DataGridView
    Friend WithEvents ColNodalDispDof As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNodalDispDofRot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNodalDispReaction As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPageInternalForcesBars As System.Windows.Forms.TabPage
    Friend WithEvents DgvInternalForcesGlobal As System.Windows.Forms.DataGridView
    Friend WithEvents ColInternalForces01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInternalForces02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInternalForces03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInternalForces04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInternalForces05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInternalForces06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInternalForces07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInternalForces08 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInternalForces09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInternalForces10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInternalForces11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInternalForces12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LblInternalForcesNoResults As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents LblResultsLoadingConfiguration As System.Windows.Forms.Label
    Friend WithEvents ToolTipMain As System.Windows.Forms.ToolTip
    Friend WithEvents NumDecimalsForce As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumDecimalsRotation As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumDecimalsDisplacement As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumDecimalsMoment As System.Windows.Forms.NumericUpDown
    Friend WithEvents HelpProviderMain As System.Windows.Forms.HelpProvider
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
