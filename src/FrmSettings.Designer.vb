Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettings))
        Me.mastertab = New System.Windows.Forms.TabControl()
        Me.tabappearance = New System.Windows.Forms.TabPage()
        Me.buttonresettabappearance = New System.Windows.Forms.Button()
        Me.appStartup = New System.Windows.Forms.Button()
        Me.groupbox16 = New System.Windows.Forms.GroupBox()
        Me.appAllowToCheckForUpdates = New System.Windows.Forms.CheckBox()
        Me.groupbox9 = New System.Windows.Forms.GroupBox()
        Me.drawSnapToPoint = New System.Windows.Forms.CheckBox()
        Me.drawSnapMode = New System.Windows.Forms.CheckBox()
        Me.drawSnapSize = New System.Windows.Forms.TextBox()
        Me.label71 = New System.Windows.Forms.Label()
        Me.groupbox41 = New System.Windows.Forms.GroupBox()
        Me.drawShowAxes = New System.Windows.Forms.CheckBox()
        Me.drawShowGrid = New System.Windows.Forms.CheckBox()
        Me.drawGridSize = New System.Windows.Forms.TextBox()
        Me.label69 = New System.Windows.Forms.Label()
        Me.tabloads = New System.Windows.Forms.TabPage()
        Me.loadsDefault = New System.Windows.Forms.Button()
        Me.appDefaults = New System.Windows.Forms.Button()
        Me.groupbox6 = New System.Windows.Forms.GroupBox()
        Me.loadsShowValues = New System.Windows.Forms.CheckBox()
        Me.loadsShowAcceleration = New System.Windows.Forms.CheckBox()
        Me.groupbox12 = New System.Windows.Forms.GroupBox()
        Me.loadsShowElementalLoadValues = New System.Windows.Forms.CheckBox()
        Me.loadsShowNodalLoadValues = New System.Windows.Forms.CheckBox()
        Me.loadsShowElementalLoads = New System.Windows.Forms.CheckBox()
        Me.loadsShowNodalLoads = New System.Windows.Forms.CheckBox()
        Me.groupbox15 = New System.Windows.Forms.GroupBox()
        Me.elementsShowLength = New System.Windows.Forms.CheckBox()
        Me.elementsShowSections = New System.Windows.Forms.CheckBox()
        Me.elementsShowMaterials = New System.Windows.Forms.CheckBox()
        Me.elementsShowOrientation = New System.Windows.Forms.CheckBox()
        Me.elementsShowHinges = New System.Windows.Forms.CheckBox()
        Me.elementsShowNumbers = New System.Windows.Forms.CheckBox()
        Me.elementsShowLine = New System.Windows.Forms.CheckBox()
        Me.groupbox28 = New System.Windows.Forms.GroupBox()
        Me.nodesShowSpringValues = New System.Windows.Forms.CheckBox()
        Me.nodesShowSprings = New System.Windows.Forms.CheckBox()
        Me.nodesShowCoords = New System.Windows.Forms.CheckBox()
        Me.nodesShowConstraints = New System.Windows.Forms.CheckBox()
        Me.nodesShowNumbers = New System.Windows.Forms.CheckBox()
        Me.nodesShow = New System.Windows.Forms.CheckBox()
        Me.tabsymbols = New System.Windows.Forms.TabPage()
        Me.buttonResetTabSymbols = New System.Windows.Forms.Button()
        Me.appResetDetails = New System.Windows.Forms.Button()
        Me.groupbox1 = New System.Windows.Forms.GroupBox()
        Me.historyBack = New System.Windows.Forms.PictureBox()
        Me.historyNext = New System.Windows.Forms.RadioButton()
        Me.standard = New System.Windows.Forms.RadioButton()
        Me.groupbox2 = New System.Windows.Forms.GroupBox()
        Me.pictureBox2 = New System.Windows.Forms.PictureBox()
        Me.norm = New System.Windows.Forms.RadioButton()
        Me.custom = New System.Windows.Forms.RadioButton()
        Me.groupbox19 = New System.Windows.Forms.GroupBox()
        Me.pictureBox3 = New System.Windows.Forms.PictureBox()
        Me.norm2 = New System.Windows.Forms.RadioButton()
        Me.custom2 = New System.Windows.Forms.RadioButton()
        Me.groupbox20 = New System.Windows.Forms.GroupBox()
        Me.pictureBox4 = New System.Windows.Forms.PictureBox()
        Me.norm3 = New System.Windows.Forms.RadioButton()
        Me.custom3 = New System.Windows.Forms.RadioButton()
        Me.symbolsSimbology = New System.Windows.Forms.GroupBox()
        Me.diagramsShowFill = New System.Windows.Forms.CheckBox()
        Me.diagramsShowIntermediateLines = New System.Windows.Forms.CheckBox()
        Me.diagramsShowIntermediateValues = New System.Windows.Forms.CheckBox()
        Me.diagramsShowExtremumValues = New System.Windows.Forms.CheckBox()
        Me.tabdiagrams = New System.Windows.Forms.TabPage()
        Me.buttonResetTabDiagrams = New System.Windows.Forms.Button()
        Me.groupbox38 = New System.Windows.Forms.GroupBox()
        Me.TransparencyBendingMoment = New System.Windows.Forms.NumericUpDown()
        Me.label58 = New System.Windows.Forms.Label()
        Me.TransparencyShearForce = New System.Windows.Forms.NumericUpDown()
        Me.label57 = New System.Windows.Forms.Label()
        Me.TransparencyAxialForce = New System.Windows.Forms.NumericUpDown()
        Me.pbAxialForce = New System.Windows.Forms.PictureBox()
        Me.label22 = New System.Windows.Forms.Label()
        Me.label56 = New System.Windows.Forms.Label()
        Me.label47 = New System.Windows.Forms.Label()
        Me.label86 = New System.Windows.Forms.Label()
        Me.label87 = New System.Windows.Forms.Label()
        Me.pbDeformation1 = New System.Windows.Forms.PictureBox()
        Me.pbShearForce = New System.Windows.Forms.PictureBox()
        Me.pbBendingMoment = New System.Windows.Forms.PictureBox()
        Me.groupbox14 = New System.Windows.Forms.GroupBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.pbAcceleration = New System.Windows.Forms.PictureBox()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label44 = New System.Windows.Forms.Label()
        Me.label83 = New System.Windows.Forms.Label()
        Me.label12 = New System.Windows.Forms.Label()
        Me.pbElements = New System.Windows.Forms.PictureBox()
        Me.pbNodalLoads = New System.Windows.Forms.PictureBox()
        Me.pbElementalLoad = New System.Windows.Forms.PictureBox()
        Me.groupbox18 = New System.Windows.Forms.GroupBox()
        Me.pbDiagramFill = New System.Windows.Forms.PictureBox()
        Me.label38 = New System.Windows.Forms.Label()
        Me.label35 = New System.Windows.Forms.Label()
        Me.label33 = New System.Windows.Forms.Label()
        Me.pbDiagramLine = New System.Windows.Forms.PictureBox()
        Me.pbDiagramBorder = New System.Windows.Forms.PictureBox()
        Me.buttonDiagramBack = New System.Windows.Forms.Button()
        Me.buttonDiagramNext = New System.Windows.Forms.Button()
        Me.tabdecimals = New System.Windows.Forms.TabPage()
        Me.buttonResetTabDecimals = New System.Windows.Forms.Button()
        Me.buttonLoadsNext = New System.Windows.Forms.Button()
        Me.labelForceInfo = New System.Windows.Forms.Label()
        Me.labelMomentInfo = New System.Windows.Forms.Label()
        Me.labelRotationInfo = New System.Windows.Forms.Label()
        Me.labelDisplacementInfo = New System.Windows.Forms.Label()
        Me.labelLengthInfo = New System.Windows.Forms.Label()
        Me.labelCoordinateInfo = New System.Windows.Forms.Label()
        Me.labelDecimalsTitle = New System.Windows.Forms.Label()
        Me.labelLength = New System.Windows.Forms.Label()
        Me.labelForce = New System.Windows.Forms.Label()
        Me.labelCoordinate = New System.Windows.Forms.Label()
        Me.labelDisplacement = New System.Windows.Forms.Label()
        Me.labelMoment = New System.Windows.Forms.Label()
        Me.labelRotation = New System.Windows.Forms.Label()
        Me.diagramsNormal = New System.Windows.Forms.NumericUpDown()
        Me.diagramsCut = New System.Windows.Forms.NumericUpDown()
        Me.btnLengthDec = New System.Windows.Forms.NumericUpDown()
        Me.numDecimalsDisplacement = New System.Windows.Forms.NumericUpDown()
        Me.numDecimalsRotation = New System.Windows.Forms.NumericUpDown()
        Me.numDecimalsMoment = New System.Windows.Forms.NumericUpDown()
        Me.tabdimensions = New System.Windows.Forms.TabPage()
        Me.buttonResetTabDimensions = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.groupbox22 = New System.Windows.Forms.GroupBox()
        Me.radio3D = New System.Windows.Forms.RadioButton()
        Me.radio2D = New System.Windows.Forms.RadioButton()
        Me.groupbox3 = New System.Windows.Forms.GroupBox()
        Me.labelGravity = New System.Windows.Forms.Label()
        Me.radioGravityY = New System.Windows.Forms.RadioButton()
        Me.radioGravityZ = New System.Windows.Forms.RadioButton()
        Me.buttonDimensionsBack = New System.Windows.Forms.Button()
        Me.tooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRestoreProjectDim = New System.Windows.Forms.Button()
        Me.labelStatusBar = New System.Windows.Forms.Label()
        Me.errorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.helpProvider = New System.Windows.Forms.HelpProvider()
        Me.imglistTileView = New System.Windows.Forms.ImageList(Me.components)
        Me.imgListHeader = New System.Windows.Forms.ImageList(Me.components)
        Me.mastertab.SuspendLayout()
        Me.tabappearance.SuspendLayout()
        Me.groupbox16.SuspendLayout()
        Me.groupbox9.SuspendLayout()
        Me.groupbox41.SuspendLayout()
        Me.tabloads.SuspendLayout()
        Me.groupbox6.SuspendLayout()
        Me.groupbox12.SuspendLayout()
        Me.groupbox15.SuspendLayout()
        Me.groupbox28.SuspendLayout()
        Me.tabsymbols.SuspendLayout()
        Me.groupbox1.SuspendLayout()
        CType(Me.historyBack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupbox2.SuspendLayout()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupbox19.SuspendLayout()
        CType(Me.pictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupbox20.SuspendLayout()
        CType(Me.pictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.symbolsSimbology.SuspendLayout()
        Me.tabdiagrams.SuspendLayout()
        Me.groupbox38.SuspendLayout()
        CType(Me.TransparencyBendingMoment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransparencyShearForce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransparencyAxialForce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAxialForce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDeformation1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbShearForce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBendingMoment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupbox14.SuspendLayout()
        CType(Me.pbAcceleration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbElements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbNodalLoads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbElementalLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupbox18.SuspendLayout()
        CType(Me.pbDiagramFill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDiagramLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDiagramBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabdecimals.SuspendLayout()
        CType(Me.diagramsNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diagramsCut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLengthDec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDecimalsDisplacement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDecimalsRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDecimalsMoment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabdimensions.SuspendLayout()
        Me.groupbox22.SuspendLayout()
        Me.groupbox3.SuspendLayout()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mastertab
        '
        Me.mastertab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mastertab.Controls.Add(Me.tabappearance)
        Me.mastertab.Controls.Add(Me.tabloads)
        Me.mastertab.Controls.Add(Me.tabsymbols)
        Me.mastertab.Controls.Add(Me.tabdiagrams)
        Me.mastertab.Controls.Add(Me.tabdecimals)
        Me.mastertab.Controls.Add(Me.tabdimensions)
        Me.mastertab.Location = New System.Drawing.Point(2, 3)
        Me.mastertab.Name = "mastertab"
        Me.mastertab.SelectedIndex = 0
        Me.mastertab.Size = New System.Drawing.Size(504, 256)
        Me.mastertab.TabIndex = 0
        '
        'tabappearance
        '
        Me.tabappearance.Controls.Add(Me.buttonresettabappearance)
        Me.tabappearance.Controls.Add(Me.appStartup)
        Me.tabappearance.Controls.Add(Me.groupbox16)
        Me.tabappearance.Controls.Add(Me.groupbox9)
        Me.tabappearance.Controls.Add(Me.groupbox41)
        Me.tabappearance.Location = New System.Drawing.Point(4, 22)
        Me.tabappearance.Name = "tabappearance"
        Me.tabappearance.Size = New System.Drawing.Size(496, 230)
        Me.tabappearance.TabIndex = 3
        Me.tabappearance.Text = "Applicazione  "
        Me.tabappearance.UseVisualStyleBackColor = True
        '
        'buttonresettabappearance
        '
        Me.buttonresettabappearance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonresettabappearance.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.helpProvider.SetHelpKeyword(Me.buttonresettabappearance, "Settings_radio_mode_2D-3D")
        Me.helpProvider.SetHelpNavigator(Me.buttonresettabappearance, System.Windows.Forms.HelpNavigator.Topic)
        Me.buttonresettabappearance.Image = CType(resources.GetObject("buttonresettabappearance.Image"), System.Drawing.Image)
        Me.buttonresettabappearance.Location = New System.Drawing.Point(6, 158)
        Me.buttonresettabappearance.Name = "buttonresettabappearance"
        Me.helpProvider.SetShowHelp(Me.buttonresettabappearance, False)
        Me.buttonresettabappearance.Size = New System.Drawing.Size(22, 22)
        Me.buttonresettabappearance.TabIndex = 102
        Me.tooltip.SetToolTip(Me.buttonresettabappearance, "Reimposta le configurazioni predefinite")
        Me.buttonresettabappearance.UseVisualStyleBackColor = True
        '
        'appStartup
        '
        Me.appStartup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.appStartup.Location = New System.Drawing.Point(339, 158)
        Me.appStartup.Name = "appStartup"
        Me.appStartup.Size = New System.Drawing.Size(102, 27)
        Me.appStartup.TabIndex = 30
        Me.appStartup.Text = "Imposta default"
        Me.tooltip.SetToolTip(Me.appStartup, "Reimposta le configurazioni predefinite del programma")
        Me.appStartup.UseVisualStyleBackColor = True
        '
        'groupbox16
        '
        Me.groupbox16.Controls.Add(Me.appAllowToCheckForUpdates)
        Me.groupbox16.Location = New System.Drawing.Point(236, 6)
        Me.groupbox16.Name = "groupbox16"
        Me.groupbox16.Size = New System.Drawing.Size(207, 146)
        Me.groupbox16.TabIndex = 18
        Me.groupbox16.TabStop = False
        Me.groupbox16.Text = "  Programma  "
        '
        'appAllowToCheckForUpdates
        '
        Me.appAllowToCheckForUpdates.AutoSize = True
        Me.appAllowToCheckForUpdates.Checked = My.MySettings.Default.Program_AllowToCheckForUpdates
        Me.appAllowToCheckForUpdates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.appAllowToCheckForUpdates.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "Program_AllowToCheckForUpdates", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.appAllowToCheckForUpdates.Location = New System.Drawing.Point(6, 19)
        Me.appAllowToCheckForUpdates.Name = "appAllowToCheckForUpdates"
        Me.appAllowToCheckForUpdates.Size = New System.Drawing.Size(200, 17)
        Me.appAllowToCheckForUpdates.TabIndex = 0
        Me.appAllowToCheckForUpdates.Text = "Controlla aggiornamenti all'avvio "
        Me.appAllowToCheckForUpdates.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tooltip.SetToolTip(Me.appAllowToCheckForUpdates, "Permetti nuove info")
        Me.appAllowToCheckForUpdates.UseVisualStyleBackColor = True
        '
        'groupbox9
        '
        Me.groupbox9.Controls.Add(Me.drawSnapToPoint)
        Me.groupbox9.Controls.Add(Me.drawSnapMode)
        Me.groupbox9.Controls.Add(Me.drawSnapSize)
        Me.groupbox9.Controls.Add(Me.label71)
        Me.groupbox9.Location = New System.Drawing.Point(121, 6)
        Me.groupbox9.Name = "groupbox9"
        Me.groupbox9.Size = New System.Drawing.Size(109, 146)
        Me.groupbox9.TabIndex = 16
        Me.groupbox9.TabStop = False
        Me.groupbox9.Text = "  Allineamento  "
        '
        'drawSnapToPoint
        '
        Me.drawSnapToPoint.AutoSize = True
        Me.drawSnapToPoint.Checked = My.MySettings.Default.DrawGeneral_SnapToNodeOption
        Me.drawSnapToPoint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.drawSnapToPoint.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawGeneral_SnapToNodeOption", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.drawSnapToPoint.Location = New System.Drawing.Point(6, 17)
        Me.drawSnapToPoint.Name = "drawSnapToPoint"
        Me.drawSnapToPoint.Size = New System.Drawing.Size(85, 17)
        Me.drawSnapToPoint.TabIndex = 4
        Me.drawSnapToPoint.Text = "Punto vicino"
        Me.tooltip.SetToolTip(Me.drawSnapToPoint, "Permetti l'agganciamento al punto vicino")
        Me.drawSnapToPoint.UseVisualStyleBackColor = True
        '
        'drawSnapMode
        '
        Me.drawSnapMode.AutoSize = True
        Me.drawSnapMode.Checked = My.MySettings.Default.DrawGeneral_SnapModeOption
        Me.drawSnapMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.drawSnapMode.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawGeneral_SnapModeOption", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.drawSnapMode.Location = New System.Drawing.Point(6, 74)
        Me.drawSnapMode.Name = "drawSnapMode"
        Me.drawSnapMode.Size = New System.Drawing.Size(97, 17)
        Me.drawSnapMode.TabIndex = 7
        Me.drawSnapMode.Text = "Agganciamenti"
        Me.tooltip.SetToolTip(Me.drawSnapMode, "Permetti agganciamento al punto base")
        Me.drawSnapMode.UseVisualStyleBackColor = True
        '
        'drawSnapSize
        '
        Me.drawSnapSize.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "DrawGeneral_SnapSize", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.drawSnapSize.Location = New System.Drawing.Point(25, 48)
        Me.drawSnapSize.Name = "drawSnapSize"
        Me.drawSnapSize.Size = New System.Drawing.Size(62, 22)
        Me.drawSnapSize.TabIndex = 6
        Me.drawSnapSize.Text = My.MySettings.Default.DrawGeneral_SnapSize
        Me.tooltip.SetToolTip(Me.drawSnapSize, "Imposta unità di misura degli agganciamenti")
        '
        'label71
        '
        Me.label71.AutoSize = True
        Me.label71.Location = New System.Drawing.Point(22, 32)
        Me.label71.Name = "label71"
        Me.label71.Size = New System.Drawing.Size(58, 13)
        Me.label71.TabIndex = 5
        Me.label71.Text = "Intervallo:"
        '
        'groupbox41
        '
        Me.groupbox41.Controls.Add(Me.drawShowAxes)
        Me.groupbox41.Controls.Add(Me.drawShowGrid)
        Me.groupbox41.Controls.Add(Me.drawGridSize)
        Me.groupbox41.Controls.Add(Me.label69)
        Me.groupbox41.Location = New System.Drawing.Point(6, 6)
        Me.groupbox41.Name = "groupbox41"
        Me.groupbox41.Size = New System.Drawing.Size(109, 146)
        Me.groupbox41.TabIndex = 15
        Me.groupbox41.TabStop = False
        Me.groupbox41.Text = "  Disegno  "
        '
        'drawShowAxes
        '
        Me.drawShowAxes.AutoSize = True
        Me.drawShowAxes.Checked = My.MySettings.Default.DrawGeneral_ShowAxes
        Me.drawShowAxes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.drawShowAxes.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawGeneral_ShowAxes", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.drawShowAxes.Location = New System.Drawing.Point(6, 19)
        Me.drawShowAxes.Name = "drawShowAxes"
        Me.drawShowAxes.Size = New System.Drawing.Size(85, 17)
        Me.drawShowAxes.TabIndex = 0
        Me.drawShowAxes.Text = "Mostra assi"
        Me.tooltip.SetToolTip(Me.drawShowAxes, "Permetti nuove info")
        Me.drawShowAxes.UseVisualStyleBackColor = True
        '
        'drawShowGrid
        '
        Me.drawShowGrid.AutoSize = True
        Me.drawShowGrid.Checked = My.MySettings.Default.DrawGeneral_ShowGrid
        Me.drawShowGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.drawShowGrid.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawGeneral_ShowGrid", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.drawShowGrid.Location = New System.Drawing.Point(6, 35)
        Me.drawShowGrid.Name = "drawShowGrid"
        Me.drawShowGrid.Size = New System.Drawing.Size(48, 17)
        Me.drawShowGrid.TabIndex = 1
        Me.drawShowGrid.Text = "Griglia"
        Me.tooltip.SetToolTip(Me.drawShowGrid, "Permetti la visualizzazione della griglia")
        Me.drawShowGrid.UseVisualStyleBackColor = True
        '
        'drawGridSize
        '
        Me.drawGridSize.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "DrawGeneral_GridSize", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.drawGridSize.Location = New System.Drawing.Point(25, 66)
        Me.drawGridSize.Name = "drawGridSize"
        Me.drawGridSize.Size = New System.Drawing.Size(61, 22)
        Me.drawGridSize.TabIndex = 3
        Me.drawGridSize.Text = My.MySettings.Default.DrawGeneral_GridSize
        Me.tooltip.SetToolTip(Me.drawGridSize, "Imposta unità di misura della griglia")
        '
        'label69
        '
        Me.label69.AutoSize = True
        Me.label69.Location = New System.Drawing.Point(22, 50)
        Me.label69.Name = "label69"
        Me.label69.Size = New System.Drawing.Size(54, 13)
        Me.label69.TabIndex = 2
        Me.label69.Text = "Dimesione:"
        '
        'tabloads
        '
        Me.tabloads.Controls.Add(Me.loadsDefault)
        Me.tabloads.Controls.Add(Me.appDefaults)
        Me.tabloads.Controls.Add(Me.groupbox6)
        Me.tabloads.Controls.Add(Me.groupbox12)
        Me.tabloads.Controls.Add(Me.groupbox15)
        Me.tabloads.Controls.Add(Me.groupbox28)
        Me.tabloads.Location = New System.Drawing.Point(4, 22)
        Me.tabloads.Name = "tabloads"
        Me.tabloads.Padding = New System.Windows.Forms.Padding(3)
        Me.tabloads.Size = New System.Drawing.Size(496, 230)
        Me.tabloads.TabIndex = 0
        Me.tabloads.Text = "Carichi  "
        Me.tabloads.UseVisualStyleBackColor = True
        '
        'loadsDefault
        '
        Me.loadsDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.loadsDefault.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.helpProvider.SetHelpKeyword(Me.loadsDefault, "Settings_radio_mode_2D-3D")
        Me.helpProvider.SetHelpNavigator(Me.loadsDefault, System.Windows.Forms.HelpNavigator.Topic)
        Me.loadsDefault.Image = CType(resources.GetObject("loadsDefault.Image"), System.Drawing.Image)
        Me.loadsDefault.Location = New System.Drawing.Point(6, 158)
        Me.loadsDefault.Name = "loadsDefault"
        Me.helpProvider.SetShowHelp(Me.loadsDefault, False)
        Me.loadsDefault.Size = New System.Drawing.Size(22, 22)
        Me.loadsDefault.TabIndex = 102
        Me.tooltip.SetToolTip(Me.loadsDefault, "Reimposta le configurazioni predefinite")
        Me.loadsDefault.UseVisualStyleBackColor = True
        '
        'appDefaults
        '
        Me.appDefaults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.appDefaults.Location = New System.Drawing.Point(358, 158)
        Me.appDefaults.Name = "appDefaults"
        Me.appDefaults.Size = New System.Drawing.Size(102, 27)
        Me.appDefaults.TabIndex = 31
        Me.appDefaults.Text = "Imposta default"
        Me.tooltip.SetToolTip(Me.appDefaults, "Reimposta le configurazioni predefinite del programma")
        Me.appDefaults.UseVisualStyleBackColor = True
        '
        'groupbox6
        '
        Me.groupbox6.Controls.Add(Me.loadsShowValues)
        Me.groupbox6.Controls.Add(Me.loadsShowAcceleration)
        Me.groupbox6.Location = New System.Drawing.Point(351, 6)
        Me.groupbox6.Name = "groupbox6"
        Me.groupbox6.Size = New System.Drawing.Size(109, 146)
        Me.groupbox6.TabIndex = 5
        Me.groupbox6.TabStop = False
        Me.groupbox6.Text = "  Valori  "
        '
        'loadsShowValues
        '
        Me.loadsShowValues.AutoSize = True
        Me.loadsShowValues.Checked = My.MySettings.Default.DrawModel_AccelShowValues
        Me.loadsShowValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.loadsShowValues.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_AccelShowValues", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.loadsShowValues.Location = New System.Drawing.Point(6, 36)
        Me.loadsShowValues.Name = "loadsShowValues"
        Me.loadsShowValues.Size = New System.Drawing.Size(90, 17)
        Me.loadsShowValues.TabIndex = 26
        Me.loadsShowValues.Text = "Valore vettori"
        Me.tooltip.SetToolTip(Me.loadsShowValues, "Permetti la visualizzazione")
        Me.loadsShowValues.UseVisualStyleBackColor = True
        '
        'loadsShowAcceleration
        '
        Me.loadsShowAcceleration.AutoSize = True
        Me.loadsShowAcceleration.Checked = My.MySettings.Default.DrawModel_AccelShowVectors
        Me.loadsShowAcceleration.CheckState = System.Windows.Forms.CheckState.Checked
        Me.loadsShowAcceleration.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_AccelShowVectors", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.loadsShowAcceleration.Location = New System.Drawing.Point(6, 20)
        Me.loadsShowAcceleration.Name = "loadsShowAcceleration"
        Me.loadsShowAcceleration.Size = New System.Drawing.Size(91, 17)
        Me.loadsShowAcceleration.TabIndex = 25
        Me.loadsShowAcceleration.Text = ""
        Me.tooltip.SetToolTip(Me.loadsShowAcceleration, "")
        Me.loadsShowAcceleration.UseVisualStyleBackColor = True
        '
        'groupbox12
        '
        Me.groupbox12.Controls.Add(Me.loadsShowElementalLoadValues)
        Me.groupbox12.Controls.Add(Me.loadsShowNodalLoadValues)
        Me.groupbox12.Controls.Add(Me.loadsShowElementalLoads)
        Me.groupbox12.Controls.Add(Me.loadsShowNodalLoads)
        Me.groupbox12.Location = New System.Drawing.Point(236, 6)
        Me.groupbox12.Name = "groupbox12"
        Me.groupbox12.Size = New System.Drawing.Size(109, 146)
        Me.groupbox12.TabIndex = 4
        Me.groupbox12.TabStop = False
        Me.groupbox12.Text = "  Carichi  "
        '
        'loadsShowElementalLoadValues
        '
        Me.loadsShowElementalLoadValues.AutoSize = True
        Me.loadsShowElementalLoadValues.Checked = My.MySettings.Default.DrawModel_LoadsShowElementalValues
        Me.loadsShowElementalLoadValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.loadsShowElementalLoadValues.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_LoadsShowElementalValues", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.loadsShowElementalLoadValues.Location = New System.Drawing.Point(6, 74)
        Me.loadsShowElementalLoadValues.Name = "loadsShowElementalLoadValues"
        Me.loadsShowElementalLoadValues.Size = New System.Drawing.Size(99, 17)
        Me.loadsShowElementalLoadValues.TabIndex = 24
        Me.loadsShowElementalLoadValues.Text = ""
        Me.tooltip.SetToolTip(Me.loadsShowElementalLoadValues, "")
        Me.loadsShowElementalLoadValues.UseVisualStyleBackColor = True
        '
        'loadsShowNodalLoadValues
        '
        Me.loadsShowNodalLoadValues.AutoSize = True
        Me.loadsShowNodalLoadValues.Checked = My.MySettings.Default.DrawModel_LoadsShowNodalValues
        Me.loadsShowNodalLoadValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.loadsShowNodalLoadValues.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_LoadsShowNodalValues", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.loadsShowNodalLoadValues.Location = New System.Drawing.Point(6, 36)
        Me.loadsShowNodalLoadValues.Name = "loadsShowNodalLoadValues"
        Me.loadsShowNodalLoadValues.Size = New System.Drawing.Size(97, 17)
        Me.loadsShowNodalLoadValues.TabIndex = 22
        Me.loadsShowNodalLoadValues.Text = ""
        Me.tooltip.SetToolTip(Me.loadsShowNodalLoadValues, "")
        Me.loadsShowNodalLoadValues.UseVisualStyleBackColor = True
        '
        'loadsShowElementalLoads
        '
        Me.loadsShowElementalLoads.AutoSize = True
        Me.loadsShowElementalLoads.Checked = My.MySettings.Default.DrawModel_LoadsShowElemental
        Me.loadsShowElementalLoads.CheckState = System.Windows.Forms.CheckState.Checked
        Me.loadsShowElementalLoads.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_LoadsShowElemental", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.loadsShowElementalLoads.Location = New System.Drawing.Point(6, 58)
        Me.loadsShowElementalLoads.Name = "loadsShowElementalLoads"
        Me.loadsShowElementalLoads.Size = New System.Drawing.Size(86, 17)
        Me.loadsShowElementalLoads.TabIndex = 23
        Me.loadsShowElementalLoads.Text = "Azioni distribuite"
        Me.tooltip.SetToolTip(Me.loadsShowElementalLoads, "Permetti la visualizzazione")
        Me.loadsShowElementalLoads.UseVisualStyleBackColor = True
        '
        'loadsShowNodalLoads
        '
        Me.loadsShowNodalLoads.AutoSize = True
        Me.loadsShowNodalLoads.Checked = My.MySettings.Default.DrawModel_LoadsShowNodal
        Me.loadsShowNodalLoads.CheckState = System.Windows.Forms.CheckState.Checked
        Me.loadsShowNodalLoads.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_LoadsShowNodal", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.loadsShowNodalLoads.Location = New System.Drawing.Point(6, 20)
        Me.loadsShowNodalLoads.Name = "loadsShowNodalLoads"
        Me.loadsShowNodalLoads.Size = New System.Drawing.Size(90, 17)
        Me.loadsShowNodalLoads.TabIndex = 21
        Me.loadsShowNodalLoads.Text = "Azioni nodali"
        Me.tooltip.SetToolTip(Me.loadsShowNodalLoads, "Permetti la visualizzazione")
        Me.loadsShowNodalLoads.UseVisualStyleBackColor = True
        '
        'groupbox15
        '
        Me.groupbox15.Controls.Add(Me.elementsShowLength)
        Me.groupbox15.Controls.Add(Me.elementsShowSections)
        Me.groupbox15.Controls.Add(Me.elementsShowMaterials)
        Me.groupbox15.Controls.Add(Me.elementsShowOrientation)
        Me.groupbox15.Controls.Add(Me.elementsShowHinges)
        Me.groupbox15.Controls.Add(Me.elementsShowNumbers)
        Me.groupbox15.Controls.Add(Me.elementsShowLine)
        Me.groupbox15.Location = New System.Drawing.Point(121, 6)
        Me.groupbox15.Name = "groupbox15"
        Me.groupbox15.Size = New System.Drawing.Size(109, 146)
        Me.groupbox15.TabIndex = 3
        Me.groupbox15.TabStop = False
        Me.groupbox15.Text = "  Accelerazioni  "
        '
        'elementsShowLength
        '
        Me.elementsShowLength.AutoSize = True
        Me.elementsShowLength.Checked = My.MySettings.Default.DrawModel_EleShowLengths
        Me.elementsShowLength.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_EleShowLengths", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.elementsShowLength.Location = New System.Drawing.Point(6, 116)
        Me.elementsShowLength.Name = "elementsShowLength"
        Me.elementsShowLength.Size = New System.Drawing.Size(62, 17)
        Me.elementsShowLength.TabIndex = 20
        Me.elementsShowLength.Text = "Vettore"
        Me.tooltip.SetToolTip(Me.elementsShowLength, "Permetti la visualizzazione")
        Me.elementsShowLength.UseVisualStyleBackColor = True
        '
        'elementsShowSections
        '
        Me.elementsShowSections.AutoSize = True
        Me.elementsShowSections.Checked = My.MySettings.Default.DrawModel_EleShowSections
        Me.elementsShowSections.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_EleShowSections", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.elementsShowSections.Location = New System.Drawing.Point(6, 100)
        Me.elementsShowSections.Name = "elementsShowSections"
        Me.elementsShowSections.Size = New System.Drawing.Size(64, 17)
        Me.elementsShowSections.TabIndex = 19
        Me.elementsShowSections.Text = "Valori NT"
        Me.tooltip.SetToolTip(Me.elementsShowSections, "Permetti la visualizzazione dei valori di: accelerazione gx, gy e Ux, M ")
        Me.elementsShowSections.UseVisualStyleBackColor = True
        '
        'elementsShowMaterials
        '
        Me.elementsShowMaterials.AutoSize = True
        Me.elementsShowMaterials.Checked = My.MySettings.Default.DrawModel_EleShowMaterials
        Me.elementsShowMaterials.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_EleShowMaterials", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.elementsShowMaterials.Location = New System.Drawing.Point(6, 84)
        Me.elementsShowMaterials.Name = "elementsShowMaterials"
        Me.elementsShowMaterials.Size = New System.Drawing.Size(68, 17)
        Me.elementsShowMaterials.TabIndex = 18
        Me.elementsShowMaterials.Text = ""
        Me.tooltip.SetToolTip(Me.elementsShowMaterials, "")
        Me.elementsShowMaterials.UseVisualStyleBackColor = True
        '
        'elementsShowOrientation
        '
        Me.elementsShowOrientation.AutoSize = True
        Me.elementsShowOrientation.Checked = My.MySettings.Default.DrawModel_EleShowOrientation
        Me.elementsShowOrientation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.elementsShowOrientation.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_EleShowOrientation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.elementsShowOrientation.Location = New System.Drawing.Point(6, 68)
        Me.elementsShowOrientation.Name = "elementsShowOrientation"
        Me.elementsShowOrientation.Size = New System.Drawing.Size(86, 17)
        Me.elementsShowOrientation.TabIndex = 17
        Me.elementsShowOrientation.Text = ""
        Me.tooltip.SetToolTip(Me.elementsShowOrientation, "")
        Me.elementsShowOrientation.UseVisualStyleBackColor = True
        '
        'elementsShowHinges
        '
        Me.elementsShowHinges.AutoSize = True
        Me.elementsShowHinges.Checked = My.MySettings.Default.DrawModel_EleShowHinges
        Me.elementsShowHinges.CheckState = System.Windows.Forms.CheckState.Checked
        Me.elementsShowHinges.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_EleShowHinges", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.elementsShowHinges.Location = New System.Drawing.Point(6, 52)
        Me.elementsShowHinges.Name = "elementsShowHinges"
        Me.elementsShowHinges.Size = New System.Drawing.Size(62, 17)
        Me.elementsShowHinges.TabIndex = 16
        Me.elementsShowHinges.Text = ""
        Me.tooltip.SetToolTip(Me.elementsShowHinges, "")
        Me.elementsShowHinges.UseVisualStyleBackColor = True
        '
        'elementsShowNumbers
        '
        Me.elementsShowNumbers.AutoSize = True
        Me.elementsShowNumbers.Checked = My.MySettings.Default.DrawModel_EleShowNum
        Me.elementsShowNumbers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.elementsShowNumbers.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_EleShowNum", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.elementsShowNumbers.Location = New System.Drawing.Point(6, 36)
        Me.elementsShowNumbers.Name = "elementsShowNumbers"
        Me.elementsShowNumbers.Size = New System.Drawing.Size(84, 17)
        Me.elementsShowNumbers.TabIndex = 15
        Me.elementsShowNumbers.Text = ""
        Me.tooltip.SetToolTip(Me.elementsShowNumbers, "")
        Me.elementsShowNumbers.UseVisualStyleBackColor = True
        '
        'elementsShowLine
        '
        Me.elementsShowLine.AutoSize = True
        Me.elementsShowLine.Checked = My.MySettings.Default.DrawModel_EleShowLines
        Me.elementsShowLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.elementsShowLine.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_EleShowLines", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.elementsShowLine.Location = New System.Drawing.Point(6, 20)
        Me.elementsShowLine.Name = "elementsShowLine"
        Me.elementsShowLine.Size = New System.Drawing.Size(72, 17)
        Me.elementsShowLine.TabIndex = 14
        Me.elementsShowLine.Text = "Carichi on-line"
        Me.tooltip.SetToolTip(Me.elementsShowLine, "")
        Me.elementsShowLine.UseVisualStyleBackColor = True
        '
        'groupbox28
        '
        Me.groupbox28.Controls.Add(Me.nodesShowSpringValues)
        Me.groupbox28.Controls.Add(Me.nodesShowSprings)
        Me.groupbox28.Controls.Add(Me.nodesShowCoords)
        Me.groupbox28.Controls.Add(Me.nodesShowConstraints)
        Me.groupbox28.Controls.Add(Me.nodesShowNumbers)
        Me.groupbox28.Controls.Add(Me.nodesShow)
        Me.groupbox28.Location = New System.Drawing.Point(6, 6)
        Me.groupbox28.Name = "groupbox28"
        Me.groupbox28.Size = New System.Drawing.Size(109, 146)
        Me.groupbox28.TabIndex = 2
        Me.groupbox28.TabStop = False
        Me.groupbox28.Text = ""
        '
        'nodesShowSpringValues
        '
        Me.nodesShowSpringValues.AutoSize = True
        Me.nodesShowSpringValues.Checked = My.MySettings.Default.DrawModel_NodShowSpringValues
        Me.nodesShowSpringValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.nodesShowSpringValues.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_NodShowSpringValues", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nodesShowSpringValues.Location = New System.Drawing.Point(6, 100)
        Me.nodesShowSpringValues.Name = "nodesShowSpringValues"
        Me.nodesShowSpringValues.Size = New System.Drawing.Size(95, 17)
        Me.nodesShowSpringValues.TabIndex = 13
        Me.nodesShowSpringValues.Text = ""
        Me.tooltip.SetToolTip(Me.nodesShowSpringValues, "")
        Me.nodesShowSpringValues.UseVisualStyleBackColor = True
        '
        'nodesShowSprings
        '
        Me.nodesShowSprings.AutoSize = True
        Me.nodesShowSprings.Checked = My.MySettings.Default.DrawModel_NodShowSprings
        Me.nodesShowSprings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.nodesShowSprings.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_NodShowSprings", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nodesShowSprings.Location = New System.Drawing.Point(6, 84)
        Me.nodesShowSprings.Name = "nodesShowSprings"
        Me.nodesShowSprings.Size = New System.Drawing.Size(65, 17)
        Me.nodesShowSprings.TabIndex = 12
        Me.nodesShowSprings.Text = ""
        Me.tooltip.SetToolTip(Me.nodesShowSprings, "")
        Me.nodesShowSprings.UseVisualStyleBackColor = True
        '
        'nodesShowCoords
        '
        Me.nodesShowCoords.AutoSize = True
        Me.nodesShowCoords.Checked = My.MySettings.Default.DrawModel_NodShowCoords
        Me.nodesShowCoords.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_NodShowCoords", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nodesShowCoords.Location = New System.Drawing.Point(6, 68)
        Me.nodesShowCoords.Name = "nodesShowCoords"
        Me.nodesShowCoords.Size = New System.Drawing.Size(89, 17)
        Me.nodesShowCoords.TabIndex = 11
        Me.nodesShowCoords.Text = ""
        Me.tooltip.SetToolTip(Me.nodesShowCoords, "")
        Me.nodesShowCoords.UseVisualStyleBackColor = True
        '
        'nodesShowConstraints
        '
        Me.nodesShowConstraints.AutoSize = True
        Me.nodesShowConstraints.Checked = My.MySettings.Default.DrawModel_NodShowConstraints
        Me.nodesShowConstraints.CheckState = System.Windows.Forms.CheckState.Checked
        Me.nodesShowConstraints.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_NodShowConstraints", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nodesShowConstraints.Location = New System.Drawing.Point(6, 52)
        Me.nodesShowConstraints.Name = "nodesShowConstraints"
        Me.nodesShowConstraints.Size = New System.Drawing.Size(85, 17)
        Me.nodesShowConstraints.TabIndex = 10
        Me.nodesShowConstraints.Text = ""
        Me.tooltip.SetToolTip(Me.nodesShowConstraints, "")
        Me.nodesShowConstraints.UseVisualStyleBackColor = True
        '
        'nodesShowNumbers
        '
        Me.nodesShowNumbers.AutoSize = True
        Me.nodesShowNumbers.Checked = My.MySettings.Default.DrawModel_NodShowNum
        Me.nodesShowNumbers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.nodesShowNumbers.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_NodShowNum", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nodesShowNumbers.Location = New System.Drawing.Point(6, 36)
        Me.nodesShowNumbers.Name = "nodesShowNumbers"
        Me.nodesShowNumbers.Size = New System.Drawing.Size(84, 17)
        Me.nodesShowNumbers.TabIndex = 9
        Me.nodesShowNumbers.Text = ""
        Me.tooltip.SetToolTip(Me.nodesShowNumbers, "")
        Me.nodesShowNumbers.UseVisualStyleBackColor = True
        '
        'nodesShow
        '
        Me.nodesShow.AutoSize = True
        Me.nodesShow.Checked = My.MySettings.Default.DrawModel_NodShowNodes
        Me.nodesShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.nodesShow.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawModel_NodShowNodes", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nodesShow.Location = New System.Drawing.Point(6, 20)
        Me.nodesShow.Name = "nodesShow"
        Me.nodesShow.Size = New System.Drawing.Size(59, 17)
        Me.nodesShow.TabIndex = 8
        Me.nodesShow.Text = "Carichi nodali"
        Me.tooltip.SetToolTip(Me.nodesShow, "")
        Me.nodesShow.UseVisualStyleBackColor = True
        '
        'tabsymbols
        '
        Me.tabsymbols.Controls.Add(Me.buttonResetTabSymbols)
        Me.tabsymbols.Controls.Add(Me.appResetDetails)
        Me.tabsymbols.Controls.Add(Me.groupbox1)
        Me.tabsymbols.Controls.Add(Me.groupbox2)
        Me.tabsymbols.Controls.Add(Me.groupbox19)
        Me.tabsymbols.Controls.Add(Me.groupbox20)
        Me.tabsymbols.Controls.Add(Me.symbolsSimbology)
        Me.tabsymbols.Location = New System.Drawing.Point(4, 22)
        Me.tabsymbols.Name = "tabsymbols"
        Me.tabsymbols.Size = New System.Drawing.Size(496, 230)
        Me.tabsymbols.TabIndex = 4
        Me.tabsymbols.Text = "Colori  "
        Me.tabsymbols.UseVisualStyleBackColor = True
        '
        'buttonResetTabSymbols
        '
        Me.buttonResetTabSymbols.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonResetTabSymbols.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.helpProvider.SetHelpKeyword(Me.buttonResetTabSymbols, "Settings_radio_mode_2D-3D")
        Me.helpProvider.SetHelpNavigator(Me.buttonResetTabSymbols, System.Windows.Forms.HelpNavigator.Topic)
        Me.buttonResetTabSymbols.Image = CType(resources.GetObject("buttonResetTabSymbols.Image"), System.Drawing.Image)
        Me.buttonResetTabSymbols.Location = New System.Drawing.Point(6, 179)
        Me.buttonResetTabSymbols.Name = "buttonResetTabSymbols"
        Me.helpProvider.SetShowHelp(Me.buttonResetTabSymbols, False)
        Me.buttonResetTabSymbols.Size = New System.Drawing.Size(22, 22)
        Me.buttonResetTabSymbols.TabIndex = 102
        Me.tooltip.SetToolTip(Me.buttonResetTabSymbols, "Reimposta le configurazioni predefinite")
        Me.buttonResetTabSymbols.UseVisualStyleBackColor = True
        '
        'appResetDetails
        '
        Me.appResetDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.appResetDetails.Location = New System.Drawing.Point(390, 179)
        Me.appResetDetails.Name = "appResetDetails"
        Me.appResetDetails.Size = New System.Drawing.Size(102, 27)
        Me.appResetDetails.TabIndex = 32
        Me.appResetDetails.Text = "Imposta default"
        Me.tooltip.SetToolTip(Me.appResetDetails, "Reimposta le configurazioni predefinite del programma")
        Me.appResetDetails.UseVisualStyleBackColor = True
        '
        'groupbox1
        '
        Me.groupbox1.Controls.Add(Me.historyBack)
        Me.groupbox1.Controls.Add(Me.historyNext)
        Me.groupbox1.Controls.Add(Me.standard)
        Me.groupbox1.Location = New System.Drawing.Point(121, 8)
        Me.groupbox1.Name = "groupbox1"
        Me.groupbox1.Size = New System.Drawing.Size(109, 165)
        Me.groupbox1.TabIndex = 10
        Me.groupbox1.TabStop = False
        Me.groupbox1.Text = "  Simbologia  "
        '
        'historyBack
        '
        Me.historyBack.Image = CType(resources.GetObject("historyBack.Image"), System.Drawing.Image)
        Me.historyBack.Location = New System.Drawing.Point(17, 69)
        Me.historyBack.Name = "historyBack"
        Me.historyBack.Size = New System.Drawing.Size(76, 54)
        Me.historyBack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.historyBack.TabIndex = 12
        Me.historyBack.TabStop = False
        '
        'historyNext
        '
        Me.historyNext.AutoSize = True
        Me.historyNext.Location = New System.Drawing.Point(6, 33)
        Me.historyNext.Name = "historyNext"
        Me.historyNext.Size = New System.Drawing.Size(79, 17)
        Me.historyNext.TabIndex = 9
        Me.historyNext.Text = "Storica U.S. "
        Me.tooltip.SetToolTip(Me.historyNext, "Simbologia storica utilizzata negli U.S.")
        Me.historyNext.UseVisualStyleBackColor = True
        '
        'standard
        '
        Me.standard.AutoSize = True
        Me.standard.Checked = True
        Me.standard.Location = New System.Drawing.Point(6, 18)
        Me.standard.Name = "standard"
        Me.standard.Size = New System.Drawing.Size(98, 17)
        Me.standard.TabIndex = 8
        Me.standard.TabStop = True
        Me.standard.Text = ""
        Me.tooltip.SetToolTip(Me.standard, "")
        Me.standard.UseVisualStyleBackColor = True
        '
        'groupbox2
        '
        Me.groupbox2.Controls.Add(Me.pictureBox2)
        Me.groupbox2.Controls.Add(Me.norm)
        Me.groupbox2.Controls.Add(Me.custom)
        Me.groupbox2.Location = New System.Drawing.Point(236, 122)
        Me.groupbox2.Name = "groupbox2"
        Me.groupbox2.Size = New System.Drawing.Size(256, 51)
        Me.groupbox2.TabIndex = 9
        Me.groupbox2.TabStop = False
        Me.groupbox2.Text = "  Modalità  "
        '
        'pictureBox2
        '
        Me.pictureBox2.Image = CType(resources.GetObject("pictureBox2.Image"), System.Drawing.Image)
        Me.pictureBox2.Location = New System.Drawing.Point(144, 12)
        Me.pictureBox2.Name = "pictureBox2"
        Me.pictureBox2.Size = New System.Drawing.Size(106, 33)
        Me.pictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureBox2.TabIndex = 12
        Me.pictureBox2.TabStop = False
        '
        'norm
        '
        Me.norm.AutoSize = True
        Me.norm.Location = New System.Drawing.Point(4, 30)
        Me.norm.Name = "norm"
        Me.norm.Size = New System.Drawing.Size(134, 17)
        Me.norm.TabIndex = 9
        Me.norm.Text = "Tecnica (UNI 10722)"
        Me.tooltip.SetToolTip(Me.norm, "Simbologia tecnica utilizzata")
        Me.norm.UseVisualStyleBackColor = True
        '
        'custom
        '
        Me.custom.AutoSize = True
        Me.custom.Checked = True
        Me.custom.Location = New System.Drawing.Point(4, 15)
        Me.custom.Name = "custom"
        Me.custom.Size = New System.Drawing.Size(146, 17)
        Me.custom.TabIndex = 8
        Me.custom.TabStop = True
        Me.custom.Text = "Personalizzata (Default)"
        Me.tooltip.SetToolTip(Me.custom, "Simbologia personalizzata")
        Me.custom.UseVisualStyleBackColor = True
        '
        'groupbox19
        '
        Me.groupbox19.Controls.Add(Me.pictureBox3)
        Me.groupbox19.Controls.Add(Me.norm2)
        Me.groupbox19.Controls.Add(Me.custom2)
        Me.groupbox19.Location = New System.Drawing.Point(236, 65)
        Me.groupbox19.Name = "groupbox19"
        Me.groupbox19.Size = New System.Drawing.Size(256, 51)
        Me.groupbox19.TabIndex = 8
        Me.groupbox19.TabStop = False
        Me.groupbox19.Text = "  Colori Diagrammi  "
        '
        'pictureBox3
        '
        Me.pictureBox3.Image = CType(resources.GetObject("pictureBox3.Image"), System.Drawing.Image)
        Me.pictureBox3.Location = New System.Drawing.Point(144, 12)
        Me.pictureBox3.Name = "pictureBox3"
        Me.pictureBox3.Size = New System.Drawing.Size(106, 33)
        Me.pictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureBox3.TabIndex = 11
        Me.pictureBox3.TabStop = False
        '
        'norm2
        '
        Me.norm2.AutoSize = True
        Me.norm2.Location = New System.Drawing.Point(4, 30)
        Me.norm2.Name = "norm2"
        Me.norm2.Size = New System.Drawing.Size(122, 17)
        Me.norm2.TabIndex = 9
        Me.norm2.Text = ""
        Me.tooltip.SetToolTip(Me.norm2, "")
        Me.norm2.UseVisualStyleBackColor = True
        '
        'custom2
        '
        Me.custom2.AutoSize = True
        Me.custom2.Checked = True
        Me.custom2.Location = New System.Drawing.Point(4, 15)
        Me.custom2.Name = "custom2"
        Me.custom2.Size = New System.Drawing.Size(76, 17)
        Me.custom2.TabIndex = 8
        Me.custom2.TabStop = True
        Me.custom2.Text = ""
        Me.tooltip.SetToolTip(Me.custom2, "")
        Me.custom2.UseVisualStyleBackColor = True
        '
        'groupbox20
        '
        Me.groupbox20.Controls.Add(Me.pictureBox4)
        Me.groupbox20.Controls.Add(Me.norm3)
        Me.groupbox20.Controls.Add(Me.custom3)
        Me.groupbox20.Location = New System.Drawing.Point(236, 8)
        Me.groupbox20.Name = "groupbox20"
        Me.groupbox20.Size = New System.Drawing.Size(256, 51)
        Me.groupbox20.TabIndex = 7
        Me.groupbox20.TabStop = False
        Me.groupbox20.Text = ""
        '
        'pictureBox4
        '
        Me.pictureBox4.Image = CType(resources.GetObject("pictureBox4.Image"), System.Drawing.Image)
        Me.pictureBox4.Location = New System.Drawing.Point(144, 12)
        Me.pictureBox4.Name = "pictureBox4"
        Me.pictureBox4.Size = New System.Drawing.Size(106, 33)
        Me.pictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureBox4.TabIndex = 10
        Me.pictureBox4.TabStop = False
        '
        'norm3
        '
        Me.norm3.AutoSize = True
        Me.norm3.Location = New System.Drawing.Point(4, 30)
        Me.norm3.Name = "norm3"
        Me.norm3.Size = New System.Drawing.Size(92, 17)
        Me.norm3.TabIndex = 9
        Me.norm3.Text = ""
        Me.tooltip.SetToolTip(Me.norm3, "")
        Me.norm3.UseVisualStyleBackColor = True
        '
        'custom3
        '
        Me.custom3.AutoSize = True
        Me.custom3.Checked = True
        Me.custom3.Location = New System.Drawing.Point(4, 15)
        Me.custom3.Name = "custom3"
        Me.custom3.Size = New System.Drawing.Size(65, 17)
        Me.custom3.TabIndex = 8
        Me.custom3.TabStop = True
        Me.custom3.Text = ""
        Me.tooltip.SetToolTip(Me.custom3, "")
        Me.custom3.UseVisualStyleBackColor = True
        '
        'symbolsSimbology
        '
        Me.symbolsSimbology.Controls.Add(Me.diagramsShowFill)
        Me.symbolsSimbology.Controls.Add(Me.diagramsShowIntermediateLines)
        Me.symbolsSimbology.Controls.Add(Me.diagramsShowIntermediateValues)
        Me.symbolsSimbology.Controls.Add(Me.diagramsShowExtremumValues)
        Me.symbolsSimbology.Location = New System.Drawing.Point(6, 6)
        Me.symbolsSimbology.Name = "symbolsSimbology"
        Me.symbolsSimbology.Size = New System.Drawing.Size(109, 167)
        Me.symbolsSimbology.TabIndex = 6
        Me.symbolsSimbology.TabStop = False
        Me.symbolsSimbology.Text = "  Simbologia  "
        '
        'diagramsShowFill
        '
        Me.diagramsShowFill.AutoSize = True
        Me.diagramsShowFill.Checked = My.MySettings.Default.DrawNVM_ShowFill
        Me.diagramsShowFill.CheckState = System.Windows.Forms.CheckState.Checked
        Me.diagramsShowFill.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawNVM_ShowFill", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.diagramsShowFill.Location = New System.Drawing.Point(6, 68)
        Me.diagramsShowFill.Name = "diagramsShowFill"
        Me.diagramsShowFill.Size = New System.Drawing.Size(41, 17)
        Me.diagramsShowFill.TabIndex = 28
        Me.diagramsShowFill.Text = ""
        Me.tooltip.SetToolTip(Me.diagramsShowFill, "")
        Me.diagramsShowFill.UseVisualStyleBackColor = True
        '
        'diagramsShowIntermediateLines
        '
        Me.diagramsShowIntermediateLines.AutoSize = True
        Me.diagramsShowIntermediateLines.Checked = My.MySettings.Default.DrawNVM_ShowIntermediateLines
        Me.diagramsShowIntermediateLines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.diagramsShowIntermediateLines.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawNVM_ShowIntermediateLines", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.diagramsShowIntermediateLines.Location = New System.Drawing.Point(5, 52)
        Me.diagramsShowIntermediateLines.Name = "diagramsShowIntermediateLines"
        Me.diagramsShowIntermediateLines.Size = New System.Drawing.Size(89, 17)
        Me.diagramsShowIntermediateLines.TabIndex = 27
        Me.diagramsShowIntermediateLines.Text = ""
        Me.tooltip.SetToolTip(Me.diagramsShowIntermediateLines, "")
        Me.diagramsShowIntermediateLines.UseVisualStyleBackColor = True
        '
        'diagramsShowIntermediateValues
        '
        Me.diagramsShowIntermediateValues.AutoSize = True
        Me.diagramsShowIntermediateValues.Checked = My.MySettings.Default.DrawNVM_ShowIntermediateValues
        Me.diagramsShowIntermediateValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.diagramsShowIntermediateValues.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawNVM_ShowIntermediateValues", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.diagramsShowIntermediateValues.Location = New System.Drawing.Point(5, 36)
        Me.diagramsShowIntermediateValues.Name = "diagramsShowIntermediateValues"
        Me.diagramsShowIntermediateValues.Size = New System.Drawing.Size(97, 17)
        Me.diagramsShowIntermediateValues.TabIndex = 26
        Me.diagramsShowIntermediateValues.Text = ""
        Me.tooltip.SetToolTip(Me.diagramsShowIntermediateValues, "")
        Me.diagramsShowIntermediateValues.UseVisualStyleBackColor = True
        '
        'diagramsShowExtremumValues
        '
        Me.diagramsShowExtremumValues.AutoSize = True
        Me.diagramsShowExtremumValues.Checked = My.MySettings.Default.DrawNVM_ShowNodalValues
        Me.diagramsShowExtremumValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.diagramsShowExtremumValues.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DrawNVM_ShowNodalValues", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.diagramsShowExtremumValues.Location = New System.Drawing.Point(5, 20)
        Me.diagramsShowExtremumValues.Name = "diagramsShowExtremumValues"
        Me.diagramsShowExtremumValues.Size = New System.Drawing.Size(108, 17)
        Me.diagramsShowExtremumValues.TabIndex = 25
        Me.diagramsShowExtremumValues.Text = ""
        Me.tooltip.SetToolTip(Me.diagramsShowExtremumValues, "")
        Me.diagramsShowExtremumValues.UseVisualStyleBackColor = True
        '
        'tabdiagrams
        '
        Me.tabdiagrams.Controls.Add(Me.buttonResetTabDiagrams)
        Me.tabdiagrams.Controls.Add(Me.groupbox38)
        Me.tabdiagrams.Controls.Add(Me.groupbox14)
        Me.tabdiagrams.Controls.Add(Me.groupbox18)
        Me.tabdiagrams.Controls.Add(Me.buttonDiagramBack)
        Me.tabdiagrams.Controls.Add(Me.buttonDiagramNext)
        Me.tabdiagrams.Location = New System.Drawing.Point(4, 22)
        Me.tabdiagrams.Name = "tabdiagrams"
        Me.tabdiagrams.Padding = New System.Windows.Forms.Padding(3)
        Me.tabdiagrams.Size = New System.Drawing.Size(496, 230)
        Me.tabdiagrams.TabIndex = 1
        Me.tabdiagrams.Text = "Diagrammi  "
        Me.tabdiagrams.UseVisualStyleBackColor = True
        '
        'buttonResetTabDiagrams
        '
        Me.buttonResetTabDiagrams.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonResetTabDiagrams.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.helpProvider.SetHelpKeyword(Me.buttonResetTabDiagrams, "Settings_radio_mode_2D-3D")
        Me.helpProvider.SetHelpNavigator(Me.buttonResetTabDiagrams, System.Windows.Forms.HelpNavigator.Topic)
        Me.buttonResetTabDiagrams.Image = CType(resources.GetObject("buttonResetTabDiagrams.Image"), System.Drawing.Image)
        Me.buttonResetTabDiagrams.Location = New System.Drawing.Point(6, 128)
        Me.buttonResetTabDiagrams.Name = "buttonResetTabDiagrams"
        Me.helpProvider.SetShowHelp(Me.buttonResetTabDiagrams, False)
        Me.buttonResetTabDiagrams.Size = New System.Drawing.Size(22, 22)
        Me.buttonResetTabDiagrams.TabIndex = 102
        Me.tooltip.SetToolTip(Me.buttonResetTabDiagrams, "Reimposta le configurazioni predefinite")
        Me.buttonResetTabDiagrams.UseVisualStyleBackColor = True
        '
        'groupbox38
        '
        Me.groupbox38.Controls.Add(Me.TransparencyBendingMoment)
        Me.groupbox38.Controls.Add(Me.label58)
        Me.groupbox38.Controls.Add(Me.TransparencyShearForce)
        Me.groupbox38.Controls.Add(Me.label57)
        Me.groupbox38.Controls.Add(Me.TransparencyAxialForce)
        Me.groupbox38.Controls.Add(Me.pbAxialForce)
        Me.groupbox38.Controls.Add(Me.label22)
        Me.groupbox38.Controls.Add(Me.label56)
        Me.groupbox38.Controls.Add(Me.label47)
        Me.groupbox38.Controls.Add(Me.label86)
        Me.groupbox38.Controls.Add(Me.label87)
        Me.groupbox38.Controls.Add(Me.pbDeformation1)
        Me.groupbox38.Controls.Add(Me.pbShearForce)
        Me.groupbox38.Controls.Add(Me.pbBendingMoment)
        Me.groupbox38.Location = New System.Drawing.Point(236, 8)
        Me.groupbox38.Name = "groupbox38"
        Me.groupbox38.Size = New System.Drawing.Size(254, 114)
        Me.groupbox38.TabIndex = 39
        Me.groupbox38.TabStop = False
        Me.groupbox38.Text = "  Simbologia  "
        '
        'TransparencyBendingMoment
        '
        Me.TransparencyBendingMoment.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ColorsNVM_FillTransparencyBendingMoment", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TransparencyBendingMoment.Location = New System.Drawing.Point(194, 61)
        Me.TransparencyBendingMoment.Name = "TransparencyBendingMoment"
        Me.TransparencyBendingMoment.Size = New System.Drawing.Size(42, 22)
        Me.TransparencyBendingMoment.TabIndex = 44
        Me.tooltip.SetToolTip(Me.TransparencyBendingMoment, "Scala: il 100% è il punto ideale di intervento in campo elastico lineare.")
        Me.TransparencyBendingMoment.Value = My.MySettings.Default.ColorsNVM_FillTransparencyBendingMoment
        '
        'label58
        '
        Me.label58.Location = New System.Drawing.Point(104, 63)
        Me.label58.Name = "label58"
        Me.label58.Size = New System.Drawing.Size(88, 13)
        Me.label58.TabIndex = 45
        Me.label58.Text = "Momento Flect. :"
        '
        'TransparencyShearForce
        '
        Me.TransparencyShearForce.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ColorsNVM_FillTransparencyShearForce", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TransparencyShearForce.Location = New System.Drawing.Point(194, 39)
        Me.TransparencyShearForce.Name = "TransparencyShearForce"
        Me.TransparencyShearForce.Size = New System.Drawing.Size(42, 22)
        Me.TransparencyShearForce.TabIndex = 42
        Me.tooltip.SetToolTip(Me.TransparencyShearForce, "Scala: il 100% è il punto ideale di intervento in campo elastico lineare.")
        Me.TransparencyShearForce.Value = My.MySettings.Default.ColorsNVM_FillTransparencyShearForce
        '
        'label57
        '
        Me.label57.Location = New System.Drawing.Point(104, 41)
        Me.label57.Name = "label57"
        Me.label57.Size = New System.Drawing.Size(88, 13)
        Me.label57.TabIndex = 43
        Me.label57.Text = "Momento Flect. :"
        '
        'TransparencyAxialForce
        '
        Me.TransparencyAxialForce.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ColorsNVM_FillTransparencyAxialForce", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TransparencyAxialForce.Location = New System.Drawing.Point(194, 17)
        Me.TransparencyAxialForce.Name = "TransparencyAxialForce"
        Me.TransparencyAxialForce.Size = New System.Drawing.Size(42, 22)
        Me.TransparencyAxialForce.TabIndex = 40
        Me.tooltip.SetToolTip(Me.TransparencyAxialForce, "Scala: il 100% è il punto ideale di intervento in campo elastico lineare.")
        Me.TransparencyAxialForce.Value = My.MySettings.Default.ColorsNVM_FillTransparencyAxialForce
        '
        'pbAxialForce
        '
        Me.pbAxialForce.BackColor = My.MySettings.Default.ColorsNVM_AxialForce
        Me.pbAxialForce.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAxialForce.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsNVM_AxialForce", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pbAxialForce.Location = New System.Drawing.Point(6, 19)
        Me.pbAxialForce.Name = "pbAxialForce"
        Me.pbAxialForce.Size = New System.Drawing.Size(24, 13)
        Me.pbAxialForce.TabIndex = 28
        Me.pbAxialForce.TabStop = False
        '
        'label22
        '
        Me.label22.Location = New System.Drawing.Point(31, 85)
        Me.label22.Name = "label22"
        Me.label22.Size = New System.Drawing.Size(76, 13)
        Me.label22.TabIndex = 23
        Me.label22.Text = "Deformazioni"
        '
        'label56
        '
        Me.label56.Location = New System.Drawing.Point(104, 19)
        Me.label56.Name = "label56"
        Me.label56.Size = New System.Drawing.Size(88, 13)
        Me.label56.TabIndex = 41
        Me.label56.Text = "Momento Flect. :"
        '
        'label47
        '
        Me.label47.Location = New System.Drawing.Point(31, 63)
        Me.label47.Name = "label47"
        Me.label47.Size = New System.Drawing.Size(83, 13)
        Me.label47.TabIndex = 25
        Me.label47.Text = "Resistenza calc."
        '
        'label86
        '
        Me.label86.Location = New System.Drawing.Point(31, 41)
        Me.label86.Name = "label86"
        Me.label86.Size = New System.Drawing.Size(76, 13)
        Me.label86.TabIndex = 27
        Me.label86.Text = "Taglio"
        '
        'label87
        '
        Me.label87.Location = New System.Drawing.Point(31, 19)
        Me.label87.Name = "label87"
        Me.label87.Size = New System.Drawing.Size(76, 13)
        Me.label87.TabIndex = 29
        Me.label87.Text = "Azione assiale"
        '
        'pbDeformation1
        '
        Me.pbDeformation1.BackColor = My.MySettings.Default.ColorsD_DeformedModel
        Me.pbDeformation1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbDeformation1.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsD_DeformedModel", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pbDeformation1.Location = New System.Drawing.Point(6, 85)
        Me.pbDeformation1.Name = "pbDeformation1"
        Me.pbDeformation1.Size = New System.Drawing.Size(24, 13)
        Me.pbDeformation1.TabIndex = 22
        Me.pbDeformation1.TabStop = False
        '
        'pbShearForce
        '
        Me.pbShearForce.BackColor = My.MySettings.Default.ColorsNVM_ShearForce
        Me.pbShearForce.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbShearForce.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsNVM_ShearForce", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pbShearForce.Location = New System.Drawing.Point(6, 41)
        Me.pbShearForce.Name = "pbShearForce"
        Me.pbShearForce.Size = New System.Drawing.Size(24, 13)
        Me.pbShearForce.TabIndex = 26
        Me.pbShearForce.TabStop = False
        '
        'pbBendingMoment
        '
        Me.pbBendingMoment.BackColor = My.MySettings.Default.ColorsNVM_BendingMoment
        Me.pbBendingMoment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbBendingMoment.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsNVM_BendingMoment", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pbBendingMoment.Location = New System.Drawing.Point(6, 63)
        Me.pbBendingMoment.Name = "pbBendingMoment"
        Me.pbBendingMoment.Size = New System.Drawing.Size(24, 13)
        Me.pbBendingMoment.TabIndex = 24
        Me.pbBendingMoment.TabStop = False
        '
        'groupbox14
        '
        Me.groupbox14.Controls.Add(Me.label5)
        Me.groupbox14.Controls.Add(Me.pbAcceleration)
        Me.groupbox14.Controls.Add(Me.pictureBox1)
        Me.groupbox14.Controls.Add(Me.label2)
        Me.groupbox14.Controls.Add(Me.label44)
        Me.groupbox14.Controls.Add(Me.label83)
        Me.groupbox14.Controls.Add(Me.label12)
        Me.groupbox14.Controls.Add(Me.pbElements)
        Me.groupbox14.Controls.Add(Me.pbNodalLoads)
        Me.groupbox14.Controls.Add(Me.pbElementalLoad)
        Me.groupbox14.Location = New System.Drawing.Point(121, 8)
        Me.groupbox14.Name = "groupbox14"
        Me.groupbox14.Size = New System.Drawing.Size(109, 114)
        Me.groupbox14.TabIndex = 38
        Me.groupbox14.TabStop = False
        Me.groupbox14.Text = "Carichi  "
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(31, 91)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(76, 13)
        Me.label5.TabIndex = 23
        Me.label5.Text = "  Valori  "
        '
        'pbAcceleration
        '
        Me.pbAcceleration.BackColor = My.MySettings.Default.ColorsModel_Acceleration
        Me.pbAcceleration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAcceleration.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsModel_Acceleration", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pbAcceleration.Location = New System.Drawing.Point(6, 91)
        Me.pbAcceleration.Name = "pbAcceleration"
        Me.pbAcceleration.Size = New System.Drawing.Size(24, 13)
        Me.pbAcceleration.TabIndex = 22
        Me.pbAcceleration.TabStop = False
        '
        'pictureBox1
        '
        Me.pictureBox1.BackColor = My.MySettings.Default.ColorsModel_Nodes
        Me.pictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBox1.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsModel_Nodes", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pictureBox1.Location = New System.Drawing.Point(6, 19)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(24, 13)
        Me.pictureBox1.TabIndex = 16
        Me.pictureBox1.TabStop = False
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(31, 37)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(76, 13)
        Me.label2.TabIndex = 15
        Me.label2.Text = "Carichi on-line"
        '
        'label44
        '
        Me.label44.Location = New System.Drawing.Point(31, 19)
        Me.label44.Name = "label44"
        Me.label44.Size = New System.Drawing.Size(76, 13)
        Me.label44.TabIndex = 17
        Me.label44.Text = "Carichi nodali"
        '
        'label83
        '
        Me.label83.Location = New System.Drawing.Point(31, 55)
        Me.label83.Name = "label83"
        Me.label83.Size = New System.Drawing.Size(76, 13)
        Me.label83.TabIndex = 19
        Me.label83.Text = "Azioni nodali"
        '
        'label12
        '
        Me.label12.Location = New System.Drawing.Point(31, 73)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(76, 13)
        Me.label12.TabIndex = 21
        Me.label12.Text = "Azioni distribuite"
        '
        'pbElements
        '
        Me.pbElements.BackColor = My.MySettings.Default.ColorsModel_Elements
        Me.pbElements.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbElements.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsModel_Elements", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pbElements.Location = New System.Drawing.Point(6, 37)
        Me.pbElements.Name = "pbElements"
        Me.pbElements.Size = New System.Drawing.Size(24, 13)
        Me.pbElements.TabIndex = 14
        Me.pbElements.TabStop = False
        '
        'pbNodalLoads
        '
        Me.pbNodalLoads.BackColor = My.MySettings.Default.ColorsModel_NodalLoads
        Me.pbNodalLoads.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbNodalLoads.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsModel_NodalLoads", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pbNodalLoads.Location = New System.Drawing.Point(6, 55)
        Me.pbNodalLoads.Name = "pbNodalLoads"
        Me.pbNodalLoads.Size = New System.Drawing.Size(24, 13)
        Me.pbNodalLoads.TabIndex = 18
        Me.pbNodalLoads.TabStop = False
        '
        'pbElementalLoad
        '
        Me.pbElementalLoad.BackColor = My.MySettings.Default.ColorsModel_ElementalLoads
        Me.pbElementalLoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbElementalLoad.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsModel_ElementalLoads", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pbElementalLoad.Location = New System.Drawing.Point(6, 73)
        Me.pbElementalLoad.Name = "pbElementalLoad"
        Me.pbElementalLoad.Size = New System.Drawing.Size(24, 13)
        Me.pbElementalLoad.TabIndex = 20
        Me.pbElementalLoad.TabStop = False
        '
        'groupbox18
        '
        Me.groupbox18.Controls.Add(Me.pbDiagramFill)
        Me.groupbox18.Controls.Add(Me.label38)
        Me.groupbox18.Controls.Add(Me.label35)
        Me.groupbox18.Controls.Add(Me.label33)
        Me.groupbox18.Controls.Add(Me.pbDiagramLine)
        Me.groupbox18.Controls.Add(Me.pbDiagramBorder)
        Me.groupbox18.Location = New System.Drawing.Point(6, 6)
        Me.groupbox18.Name = "groupbox18"
        Me.groupbox18.Size = New System.Drawing.Size(109, 116)
        Me.groupbox18.TabIndex = 37
        Me.groupbox18.TabStop = False
        Me.groupbox18.Text = "Applicazione  "
        '
        'pbDiagramFill
        '
        Me.pbDiagramFill.BackColor = My.MySettings.Default.ColorsGeneral_Background
        Me.pbDiagramFill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbDiagramFill.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsGeneral_Background", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pbDiagramFill.Location = New System.Drawing.Point(6, 19)
        Me.pbDiagramFill.Name = "pbDiagramFill"
        Me.pbDiagramFill.Size = New System.Drawing.Size(24, 13)
        Me.pbDiagramFill.TabIndex = 8
        Me.pbDiagramFill.TabStop = False
        '
        'label38
        '
        Me.label38.Location = New System.Drawing.Point(31, 37)
        Me.label38.Name = "label38"
        Me.label38.Size = New System.Drawing.Size(76, 13)
        Me.label38.TabIndex = 11
        Me.label38.Text = "Linee"
        '
        'label35
        '
        Me.label35.Location = New System.Drawing.Point(31, 55)
        Me.label35.Name = "label35"
        Me.label35.Size = New System.Drawing.Size(76, 13)
        Me.label35.TabIndex = 13
        Me.label35.Text = "Griglia"
        '
        'label33
        '
        Me.label33.Location = New System.Drawing.Point(31, 19)
        Me.label33.Name = "label33"
        Me.label33.Size = New System.Drawing.Size(76, 13)
        Me.label33.TabIndex = 9
        Me.label33.Text = "Riempimento"
        '
        'pbDiagramLine
        '
        Me.pbDiagramLine.BackColor = My.MySettings.Default.ColorsGeneral_Axes
        Me.pbDiagramLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbDiagramLine.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsGeneral_Axes", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pbDiagramLine.Location = New System.Drawing.Point(6, 37)
        Me.pbDiagramLine.Name = "pbDiagramLine"
        Me.pbDiagramLine.Size = New System.Drawing.Size(24, 13)
        Me.pbDiagramLine.TabIndex = 10
        Me.pbDiagramLine.TabStop = False
        '
        'pbDiagramBorder
        '
        Me.pbDiagramBorder.BackColor = My.MySettings.Default.ColorsGeneral_Grid
        Me.pbDiagramBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbDiagramBorder.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "ColorsGeneral_Grid", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pbDiagramBorder.Location = New System.Drawing.Point(6, 55)
        Me.pbDiagramBorder.Name = "pbDiagramBorder"
        Me.pbDiagramBorder.Size = New System.Drawing.Size(24, 13)
        Me.pbDiagramBorder.TabIndex = 12
        Me.pbDiagramBorder.TabStop = False
        '
        'buttonDiagramBack
        '
        Me.buttonDiagramBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonDiagramBack.Location = New System.Drawing.Point(228, 128)
        Me.buttonDiagramBack.Name = "buttonDiagramBack"
        Me.buttonDiagramBack.Size = New System.Drawing.Size(171, 27)
        Me.buttonDiagramBack.TabIndex = 29
        Me.buttonDiagramBack.Text = "Azzera modifica"
        Me.tooltip.SetToolTip(Me.buttonDiagramBack, "Program Default settings")
        Me.buttonDiagramBack.UseVisualStyleBackColor = True
        '
        'buttonDiagramNext
        '
        Me.buttonDiagramNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonDiagramNext.Location = New System.Drawing.Point(405, 128)
        Me.buttonDiagramNext.Name = "buttonDiagramNext"
        Me.buttonDiagramNext.Size = New System.Drawing.Size(85, 27)
        Me.buttonDiagramNext.TabIndex = 30
        Me.buttonDiagramNext.Text = "Modifica >>"
        Me.tooltip.SetToolTip(Me.buttonDiagramNext, "Applica e modifica impostazioni")
        Me.buttonDiagramNext.UseVisualStyleBackColor = True
        '
        'tabdecimals
        '
        Me.tabdecimals.Controls.Add(Me.buttonResetTabDecimals)
        Me.tabdecimals.Controls.Add(Me.buttonLoadsNext)
        Me.tabdecimals.Controls.Add(Me.labelForceInfo)
        Me.tabdecimals.Controls.Add(Me.labelMomentInfo)
        Me.tabdecimals.Controls.Add(Me.labelRotationInfo)
        Me.tabdecimals.Controls.Add(Me.labelDisplacementInfo)
        Me.tabdecimals.Controls.Add(Me.labelLengthInfo)
        Me.tabdecimals.Controls.Add(Me.labelCoordinateInfo)
        Me.tabdecimals.Controls.Add(Me.labelDecimalsTitle)
        Me.tabdecimals.Controls.Add(Me.labelLength)
        Me.tabdecimals.Controls.Add(Me.labelForce)
        Me.tabdecimals.Controls.Add(Me.labelCoordinate)
        Me.tabdecimals.Controls.Add(Me.labelDisplacement)
        Me.tabdecimals.Controls.Add(Me.labelMoment)
        Me.tabdecimals.Controls.Add(Me.labelRotation)
        Me.tabdecimals.Controls.Add(Me.diagramsNormal)
        Me.tabdecimals.Controls.Add(Me.diagramsCut)
        Me.tabdecimals.Controls.Add(Me.btnLengthDec)
        Me.tabdecimals.Controls.Add(Me.numDecimalsDisplacement)
        Me.tabdecimals.Controls.Add(Me.numDecimalsRotation)
        Me.tabdecimals.Controls.Add(Me.numDecimalsMoment)
        Me.tabdecimals.Location = New System.Drawing.Point(4, 22)
        Me.tabdecimals.Name = "tabdecimals"
        Me.tabdecimals.Size = New System.Drawing.Size(496, 230)
        Me.tabdecimals.TabIndex = 2
        Me.tabdecimals.Text = ""
        Me.tabdecimals.UseVisualStyleBackColor = True
        '
        'buttonResetTabDecimals
        '
        Me.buttonResetTabDecimals.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonResetTabDecimals.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.helpProvider.SetHelpKeyword(Me.buttonResetTabDecimals, "Settings_radio_mode_2D-3D")
        Me.helpProvider.SetHelpNavigator(Me.buttonResetTabDecimals, System.Windows.Forms.HelpNavigator.Topic)
        Me.buttonResetTabDecimals.Image = CType(resources.GetObject("buttonResetTabDecimals.Image"), System.Drawing.Image)
        Me.buttonResetTabDecimals.Location = New System.Drawing.Point(6, 189)
        Me.buttonResetTabDecimals.Name = "buttonResetTabDecimals"
        Me.helpProvider.SetShowHelp(Me.buttonResetTabDecimals, False)
        Me.buttonResetTabDecimals.Size = New System.Drawing.Size(22, 22)
        Me.buttonResetTabDecimals.TabIndex = 102
        Me.tooltip.SetToolTip(Me.buttonResetTabDecimals, "Reimposta le configurazioni predefinite")
        Me.buttonResetTabDecimals.UseVisualStyleBackColor = True
        '
        'buttonLoadsNext
        '
        Me.buttonLoadsNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonLoadsNext.Location = New System.Drawing.Point(390, 170)
        Me.buttonLoadsNext.Name = "buttonLoadsNext"
        Me.buttonLoadsNext.Size = New System.Drawing.Size(102, 27)
        Me.buttonLoadsNext.TabIndex = 57
        Me.buttonLoadsNext.Text = "Imposta default"
        Me.tooltip.SetToolTip(Me.buttonLoadsNext, "Reimposta le configurazioni predefinite del programma")
        Me.buttonLoadsNext.UseVisualStyleBackColor = True
        '
        'labelForceInfo
        '
        Me.labelForceInfo.AutoSize = True
        Me.labelForceInfo.Location = New System.Drawing.Point(133, 122)
        Me.labelForceInfo.Name = "labelForceInfo"
        Me.labelForceInfo.Size = New System.Drawing.Size(336, 13)
        Me.labelForceInfo.TabIndex = 56
        Me.labelForceInfo.Text = ""
        '
        'labelMomentInfo
        '
        Me.labelMomentInfo.AutoSize = True
        Me.labelMomentInfo.Location = New System.Drawing.Point(133, 145)
        Me.labelMomentInfo.Name = "labelMomentInfo"
        Me.labelMomentInfo.Size = New System.Drawing.Size(330, 13)
        Me.labelMomentInfo.TabIndex = 54
        Me.labelMomentInfo.Text = ""
        '
        'labelRotationInfo
        '
        Me.labelRotationInfo.AutoSize = True
        Me.labelRotationInfo.Location = New System.Drawing.Point(133, 99)
        Me.labelRotationInfo.Name = "labelRotationInfo"
        Me.labelRotationInfo.Size = New System.Drawing.Size(112, 13)
        Me.labelRotationInfo.TabIndex = 53
        Me.labelRotationInfo.Text = ""
        '
        'labelDisplacementInfo
        '
        Me.labelDisplacementInfo.AutoSize = True
        Me.labelDisplacementInfo.Location = New System.Drawing.Point(133, 76)
        Me.labelDisplacementInfo.Name = "labelDisplacementInfo"
        Me.labelDisplacementInfo.Size = New System.Drawing.Size(171, 13)
        Me.labelDisplacementInfo.TabIndex = 52
        Me.labelDisplacementInfo.Text = ""
        '
        'labelLengthInfo
        '
        Me.labelLengthInfo.AutoSize = True
        Me.labelLengthInfo.Location = New System.Drawing.Point(133, 53)
        Me.labelLengthInfo.Name = "labelLengthInfo"
        Me.labelLengthInfo.Size = New System.Drawing.Size(299, 13)
        Me.labelLengthInfo.TabIndex = 51
        Me.labelLengthInfo.Text = ""
        '
        'labelCoordinateInfo
        '
        Me.labelCoordinateInfo.AutoSize = True
        Me.labelCoordinateInfo.Location = New System.Drawing.Point(133, 30)
        Me.labelCoordinateInfo.Name = "labelCoordinateInfo"
        Me.labelCoordinateInfo.Size = New System.Drawing.Size(167, 13)
        Me.labelCoordinateInfo.TabIndex = 50
        Me.labelCoordinateInfo.Text = ""
        '
        'labelDecimalsTitle
        '
        Me.labelDecimalsTitle.AutoSize = True
        Me.labelDecimalsTitle.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.labelDecimalsTitle.Location = New System.Drawing.Point(124, 8)
        Me.labelDecimalsTitle.Name = "labelDecimalsTitle"
        Me.labelDecimalsTitle.Size = New System.Drawing.Size(67, 13)
        Me.labelDecimalsTitle.TabIndex = 49
        Me.labelDecimalsTitle.Text = ""
        '
        'labelLength
        '
        Me.labelLength.Location = New System.Drawing.Point(3, 53)
        Me.labelLength.Name = "labelLength"
        Me.labelLength.Size = New System.Drawing.Size(77, 13)
        Me.labelLength.TabIndex = 48
        Me.labelLength.Text = "Vettore"
        Me.labelLength.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labelForce
        '
        Me.labelForce.Location = New System.Drawing.Point(3, 122)
        Me.labelForce.Name = "labelForce"
        Me.labelForce.Size = New System.Drawing.Size(77, 13)
        Me.labelForce.TabIndex = 46
        Me.labelForce.Text = ""
        Me.labelForce.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labelCoordinate
        '
        Me.labelCoordinate.Location = New System.Drawing.Point(3, 30)
        Me.labelCoordinate.Name = "labelCoordinate"
        Me.labelCoordinate.Size = New System.Drawing.Size(77, 13)
        Me.labelCoordinate.TabIndex = 36
        Me.labelCoordinate.Text = ""
        Me.labelCoordinate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labelDisplacement
        '
        Me.labelDisplacement.Location = New System.Drawing.Point(3, 76)
        Me.labelDisplacement.Name = "labelDisplacement"
        Me.labelDisplacement.Size = New System.Drawing.Size(77, 13)
        Me.labelDisplacement.TabIndex = 38
        Me.labelDisplacement.Text = ""
        Me.labelDisplacement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labelMoment
        '
        Me.labelMoment.Location = New System.Drawing.Point(3, 145)
        Me.labelMoment.Name = "labelMoment"
        Me.labelMoment.Size = New System.Drawing.Size(77, 13)
        Me.labelMoment.TabIndex = 42
        Me.labelMoment.Text = ""
        Me.labelMoment.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labelRotation
        '
        Me.labelRotation.Location = New System.Drawing.Point(3, 99)
        Me.labelRotation.Name = "labelRotation"
        Me.labelRotation.Size = New System.Drawing.Size(77, 13)
        Me.labelRotation.TabIndex = 40
        Me.labelRotation.Text = ""
        Me.labelRotation.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'diagramsNormal
        '
        Me.diagramsNormal.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "Decimals_Length", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.diagramsNormal.Location = New System.Drawing.Point(85, 51)
        Me.diagramsNormal.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.diagramsNormal.Name = "diagramsNormal"
        Me.diagramsNormal.Size = New System.Drawing.Size(42, 22)
        Me.diagramsNormal.TabIndex = 32
        Me.tooltip.SetToolTip(Me.diagramsNormal, "Scala: il 100% è il punto ideale di intervento in campo elastico lineare.")
        Me.diagramsNormal.Value = My.MySettings.Default.Decimals_Length
        '
        'diagramsCut
        '
        Me.diagramsCut.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "Decimals_Coordinate", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.diagramsCut.Location = New System.Drawing.Point(85, 28)
        Me.diagramsCut.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.diagramsCut.Name = "diagramsCut"
        Me.diagramsCut.Size = New System.Drawing.Size(42, 22)
        Me.diagramsCut.TabIndex = 31
        Me.tooltip.SetToolTip(Me.diagramsCut, "Scala: il 100% è il punto ideale di intervento in campo elastico lineare.")
        Me.diagramsCut.Value = My.MySettings.Default.Decimals_Coordinate
        '
        'btnLengthDec
        '
        Me.btnLengthDec.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "Decimals_Force", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.btnLengthDec.Location = New System.Drawing.Point(85, 120)
        Me.btnLengthDec.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.btnLengthDec.Name = "btnLengthDec"
        Me.btnLengthDec.Size = New System.Drawing.Size(42, 22)
        Me.btnLengthDec.TabIndex = 35
        Me.tooltip.SetToolTip(Me.btnLengthDec, "Scala: il 100% è il punto ideale di intervento in campo elastico lineare.")
        Me.btnLengthDec.Value = My.MySettings.Default.Decimals_Force
        '
        'numDecimalsDisplacement
        '
        Me.numDecimalsDisplacement.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "Decimals_Displacement", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numDecimalsDisplacement.Location = New System.Drawing.Point(85, 74)
        Me.numDecimalsDisplacement.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.numDecimalsDisplacement.Name = "numDecimalsDisplacement"
        Me.numDecimalsDisplacement.Size = New System.Drawing.Size(42, 22)
        Me.numDecimalsDisplacement.TabIndex = 33
        Me.tooltip.SetToolTip(Me.numDecimalsDisplacement, "Scala: il 100% è il punto ideale di intervento in campo elastico lineare.")
        Me.numDecimalsDisplacement.Value = My.MySettings.Default.Decimals_Displacement
        '
        'numDecimalsRotation
        '
        Me.numDecimalsRotation.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "Decimals_Rotation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numDecimalsRotation.Location = New System.Drawing.Point(85, 97)
        Me.numDecimalsRotation.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.numDecimalsRotation.Name = "numDecimalsRotation"
        Me.numDecimalsRotation.Size = New System.Drawing.Size(42, 22)
        Me.numDecimalsRotation.TabIndex = 34
        Me.tooltip.SetToolTip(Me.numDecimalsRotation, "")
        Me.numDecimalsRotation.Value = My.MySettings.Default.Decimals_Rotation
        '
        'numDecimalsMoment
        '
        Me.numDecimalsMoment.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "Decimals_Moment", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numDecimalsMoment.Location = New System.Drawing.Point(85, 143)
        Me.numDecimalsMoment.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.numDecimalsMoment.Name = "numDecimalsMoment"
        Me.numDecimalsMoment.Size = New System.Drawing.Size(42, 22)
        Me.numDecimalsMoment.TabIndex = 36
        Me.tooltip.SetToolTip(Me.numDecimalsMoment, "")
        Me.numDecimalsMoment.Value = My.MySettings.Default.Decimals_Moment
        '
        'tabdimensions
        '
        Me.tabdimensions.Controls.Add(Me.buttonResetTabDimensions)
        Me.tabdimensions.Controls.Add(Me.btnNext)
        Me.tabdimensions.Controls.Add(Me.groupbox22)
        Me.tabdimensions.Controls.Add(Me.groupbox3)
        Me.tabdimensions.Location = New System.Drawing.Point(4, 22)
        Me.tabdimensions.Name = "tabdimensions"
        Me.tabdimensions.Size = New System.Drawing.Size(496, 230)
        Me.tabdimensions.TabIndex = 5
        Me.tabdimensions.Text = "Dimensioni  "
        Me.tabdimensions.UseVisualStyleBackColor = True
        '
        'buttonResetTabDimensions
        '
        Me.buttonResetTabDimensions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonResetTabDimensions.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.helpProvider.SetHelpKeyword(Me.buttonResetTabDimensions, "Settings_radio_mode_2D-3D")
        Me.helpProvider.SetHelpNavigator(Me.buttonResetTabDimensions, System.Windows.Forms.HelpNavigator.Topic)
        Me.buttonResetTabDimensions.Image = CType(resources.GetObject("buttonResetTabDimensions.Image"), System.Drawing.Image)
        Me.buttonResetTabDimensions.Location = New System.Drawing.Point(6, 87)
        Me.buttonResetTabDimensions.Name = "buttonResetTabDimensions"
        Me.helpProvider.SetShowHelp(Me.buttonResetTabDimensions, False)
        Me.buttonResetTabDimensions.Size = New System.Drawing.Size(22, 22)
        Me.buttonResetTabDimensions.TabIndex = 102
        Me.tooltip.SetToolTip(Me.buttonResetTabDimensions, "Reimposta le configurazioni predefinite")
        Me.buttonResetTabDimensions.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(327, 87)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(102, 27)
        Me.btnNext.TabIndex = 82
        Me.btnNext.Text = "Imposta default"
        Me.tooltip.SetToolTip(Me.btnNext, "Reimposta le configurazioni predefinite del programma")
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'groupbox22
        '
        Me.groupbox22.Controls.Add(Me.radio3D)
        Me.groupbox22.Controls.Add(Me.radio2D)
        Me.groupbox22.Location = New System.Drawing.Point(231, 6)
        Me.groupbox22.Name = "groupbox22"
        Me.groupbox22.Size = New System.Drawing.Size(198, 75)
        Me.groupbox22.TabIndex = 81
        Me.groupbox22.TabStop = False
        Me.groupbox22.Text = "  Modalità  "
        '
        'radio3D
        '
        Me.radio3D.AutoSize = True
        Me.radio3D.Checked = True
        Me.radio3D.Location = New System.Drawing.Point(6, 19)
        Me.radio3D.Name = "radio3D"
        Me.radio3D.Size = New System.Drawing.Size(80, 17)
        Me.radio3D.TabIndex = 79
        Me.radio3D.TabStop = True
        Me.radio3D.Text = "Tre dimensioni"
        Me.tooltip.SetToolTip(Me.radio3D, "Modalità di lavoro in tre dimensioni")
        Me.radio3D.UseVisualStyleBackColor = True
        '
        'radio2D
        '
        Me.radio2D.AutoSize = True
        Me.radio2D.Location = New System.Drawing.Point(6, 36)
        Me.radio2D.Name = "radio2D"
        Me.radio2D.Size = New System.Drawing.Size(120, 17)
        Me.radio2D.TabIndex = 78
        Me.radio2D.Text = "Sistema coordinato"
        Me.tooltip.SetToolTip(Me.radio2D, "Modalità di lavoro in due dimensioni")
        Me.radio2D.UseVisualStyleBackColor = True
        '
        'groupbox3
        '
        Me.groupbox3.Controls.Add(Me.labelGravity)
        Me.groupbox3.Controls.Add(Me.radioGravityY)
        Me.groupbox3.Controls.Add(Me.radioGravityZ)
        Me.groupbox3.Location = New System.Drawing.Point(6, 6)
        Me.groupbox3.Name = "groupbox3"
        Me.groupbox3.Size = New System.Drawing.Size(219, 75)
        Me.groupbox3.TabIndex = 80
        Me.groupbox3.TabStop = False
        Me.groupbox3.Text = "  Gravità :  "
        '
        'labelGravity
        '
        Me.labelGravity.AutoSize = True
        Me.labelGravity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.labelGravity.Location = New System.Drawing.Point(6, 16)
        Me.labelGravity.Name = "labelGravity"
        Me.labelGravity.Size = New System.Drawing.Size(76, 13)
        Me.labelGravity.TabIndex = 77
        Me.labelGravity.Text = ""
        Me.tooltip.SetToolTip(Me.labelGravity, "")
        '
        'radioGravityY
        '
        Me.radioGravityY.AutoSize = True
        Me.radioGravityY.Checked = True
        Me.radioGravityY.Location = New System.Drawing.Point(9, 32)
        Me.radioGravityY.Name = "radioGravityY"
        Me.radioGravityY.Size = New System.Drawing.Size(162, 17)
        Me.radioGravityY.TabIndex = 79
        Me.radioGravityY.TabStop = True
        Me.radioGravityY.Text = "Asse delle ordinate "
        Me.tooltip.SetToolTip(Me.radioGravityY, "Modalità di lavoro in tre dimensioni")
        Me.radioGravityY.UseVisualStyleBackColor = True
        '
        'radioGravityZ
        '
        Me.radioGravityZ.AutoSize = True
        Me.radioGravityZ.Location = New System.Drawing.Point(9, 49)
        Me.radioGravityZ.Name = "radioGravityZ"
        Me.radioGravityZ.Size = New System.Drawing.Size(118, 17)
        Me.radioGravityZ.TabIndex = 78
        Me.radioGravityZ.Text = "Asse delle quote"
        Me.tooltip.SetToolTip(Me.radioGravityZ, "Modalità di lavoro in due dimensioni")
        Me.radioGravityZ.UseVisualStyleBackColor = True
        '
        'buttonDimensionsBack
        '
        Me.buttonDimensionsBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonDimensionsBack.Location = New System.Drawing.Point(276, 264)
        Me.buttonDimensionsBack.Name = "buttonDimensionsBack"
        Me.buttonDimensionsBack.Size = New System.Drawing.Size(129, 27)
        Me.buttonDimensionsBack.TabIndex = 37
        Me.buttonDimensionsBack.Text = "Azzera modifica"
        Me.tooltip.SetToolTip(Me.buttonDimensionsBack, "Program Default settings")
        Me.buttonDimensionsBack.UseVisualStyleBackColor = True
        '
        'btnRestoreProjectDim
        '
        Me.btnRestoreProjectDim.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRestoreProjectDim.Location = New System.Drawing.Point(411, 264)
        Me.btnRestoreProjectDim.Name = "btnRestoreProjectDim"
        Me.btnRestoreProjectDim.Size = New System.Drawing.Size(94, 27)
        Me.btnRestoreProjectDim.TabIndex = 38
        Me.btnRestoreProjectDim.Text = "Modifica >>"
        Me.tooltip.SetToolTip(Me.btnRestoreProjectDim, "Applica e modifica impostazioni")
        Me.btnRestoreProjectDim.UseVisualStyleBackColor = True
        '
        'labelStatusBar
        '
        Me.labelStatusBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelStatusBar.BackColor = System.Drawing.Color.Yellow
        Me.labelStatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.labelStatusBar.Location = New System.Drawing.Point(2, 239)
        Me.labelStatusBar.Name = "labelStatusBar"
        Me.labelStatusBar.Size = New System.Drawing.Size(504, 17)
        Me.labelStatusBar.TabIndex = 28
        Me.labelStatusBar.Text = "Cambiamento applicazione impostazioni. Riavviare il programma per vedere le modif" & _
    "iche"
        Me.labelStatusBar.Visible = False
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'helpProvider
        '
        Me.helpProvider.HelpNamespace = "xxx"
        '
        'imglistTileView
        '
        Me.imglistTileView.ImageStream = CType(resources.GetObject("imglistTileView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglistTileView.TransparentColor = System.Drawing.Color.Transparent
        Me.imglistTileView.Images.SetKeyName(0, "aplication.png")
        Me.imglistTileView.Images.SetKeyName(1, "atoms.png")
        Me.imglistTileView.Images.SetKeyName(2, "files.png")
        Me.imglistTileView.Images.SetKeyName(3, "folder.png")
        Me.imglistTileView.Images.SetKeyName(4, "charts.png")
        Me.imglistTileView.Images.SetKeyName(5, "image.png")
        '
        'imgListHeader
        '
        Me.imgListHeader.ImageStream = CType(resources.GetObject("imgListHeader.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListHeader.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListHeader.Images.SetKeyName(0, "arrow_up.png")
        Me.imgListHeader.Images.SetKeyName(1, "arrow_down.png")
        '
        'FrmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 297)
        Me.Controls.Add(Me.labelStatusBar)
        Me.Controls.Add(Me.btnRestoreProjectDim)
        Me.Controls.Add(Me.buttonDimensionsBack)
        Me.Controls.Add(Me.mastertab)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.helpProvider.SetHelpKeyword(Me, "Fmr_settings")
        Me.helpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(475, 269)
        Me.Name = "FrmSettings"
        Me.helpProvider.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazioni"
        Me.mastertab.ResumeLayout(False)
        Me.tabappearance.ResumeLayout(False)
        Me.groupbox16.ResumeLayout(False)
        Me.groupbox16.PerformLayout()
        Me.groupbox9.ResumeLayout(False)
        Me.groupbox9.PerformLayout()
        Me.groupbox41.ResumeLayout(False)
        Me.groupbox41.PerformLayout()
        Me.tabloads.ResumeLayout(False)
        Me.groupbox6.ResumeLayout(False)
        Me.groupbox6.PerformLayout()
        Me.groupbox12.ResumeLayout(False)
        Me.groupbox12.PerformLayout()
        Me.groupbox15.ResumeLayout(False)
        Me.groupbox15.PerformLayout()
        Me.groupbox28.ResumeLayout(False)
        Me.groupbox28.PerformLayout()
        Me.tabsymbols.ResumeLayout(False)
        Me.groupbox1.ResumeLayout(False)
        Me.groupbox1.PerformLayout()
        CType(Me.historyBack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupbox2.ResumeLayout(False)
        Me.groupbox2.PerformLayout()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupbox19.ResumeLayout(False)
        Me.groupbox19.PerformLayout()
        CType(Me.pictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupbox20.ResumeLayout(False)
        Me.groupbox20.PerformLayout()
        CType(Me.pictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.symbolsSimbology.ResumeLayout(False)
        Me.symbolsSimbology.PerformLayout()
        Me.tabdiagrams.ResumeLayout(False)
        Me.groupbox38.ResumeLayout(False)
        CType(Me.TransparencyBendingMoment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransparencyShearForce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransparencyAxialForce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAxialForce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDeformation1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbShearForce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBendingMoment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupbox14.ResumeLayout(False)
        CType(Me.pbAcceleration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbElements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbNodalLoads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbElementalLoad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupbox18.ResumeLayout(False)
        CType(Me.pbDiagramFill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDiagramLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDiagramBorder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabdecimals.ResumeLayout(False)
        Me.tabdecimals.PerformLayout()
        CType(Me.diagramsNormal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diagramsCut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLengthDec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDecimalsDisplacement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDecimalsRotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDecimalsMoment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabdimensions.ResumeLayout(False)
        Me.groupbox22.ResumeLayout(False)
        Me.groupbox22.PerformLayout()
        Me.groupbox3.ResumeLayout(False)
        Me.groupbox3.PerformLayout()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents mastertab As System.Windows.Forms.TabControl
    Friend WithEvents tabappearance As System.Windows.Forms.TabPage
    Friend WithEvents tabloads As System.Windows.Forms.TabPage
    Friend WithEvents tabsymbols As System.Windows.Forms.TabPage
    Friend WithEvents tabdiagrams As System.Windows.Forms.TabPage
    Friend WithEvents tabdecimals As System.Windows.Forms.TabPage
    Friend WithEvents tabdimensions As System.Windows.Forms.TabPage
    Friend WithEvents buttonresettabappearance As System.Windows.Forms.Button
    Friend WithEvents appStartup As System.Windows.Forms.Button
    Friend WithEvents loadsDefault As System.Windows.Forms.Button
    Friend WithEvents appDefaults As System.Windows.Forms.Button
    Friend WithEvents buttonResetTabSymbols As System.Windows.Forms.Button
    Friend WithEvents appResetDetails As System.Windows.Forms.Button
    Friend WithEvents buttonResetTabDiagrams As System.Windows.Forms.Button
    Friend WithEvents buttonDiagramBack As System.Windows.Forms.Button
    Friend WithEvents buttonDiagramNext As System.Windows.Forms.Button
    Friend WithEvents buttonResetTabDecimals As System.Windows.Forms.Button
    Friend WithEvents buttonLoadsNext As System.Windows.Forms.Button
    Friend WithEvents buttonResetTabDimensions As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents buttonDimensionsBack As System.Windows.Forms.Button
    Friend WithEvents btnRestoreProjectDim As System.Windows.Forms.Button
    Friend WithEvents groupbox16 As System.Windows.Forms.GroupBox
    Friend WithEvents groupbox41 As System.Windows.Forms.GroupBox
    Friend WithEvents groupbox15 As System.Windows.Forms.GroupBox
    Friend WithEvents groupbox28 As System.Windows.Forms.GroupBox
    Friend WithEvents groupbox19 As System.Windows.Forms.GroupBox
    Friend WithEvents groupbox20 As System.Windows.Forms.GroupBox
    Friend WithEvents symbolsSimbology As System.Windows.Forms.GroupBox
    Friend WithEvents groupbox38 As System.Windows.Forms.GroupBox
    Friend WithEvents groupbox14 As System.Windows.Forms.GroupBox
    Friend WithEvents groupbox18 As System.Windows.Forms.GroupBox
    Friend WithEvents groupbox22 As System.Windows.Forms.GroupBox
    Friend WithEvents appAllowToCheckForUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents drawSnapToPoint As System.Windows.Forms.CheckBox
    Friend WithEvents drawSnapMode As System.Windows.Forms.CheckBox
    Friend WithEvents drawShowAxes As System.Windows.Forms.CheckBox
    Friend WithEvents drawShowGrid As System.Windows.Forms.CheckBox
    Friend WithEvents loadsShowValues As System.Windows.Forms.CheckBox
    Friend WithEvents loadsShowAcceleration As System.Windows.Forms.CheckBox
    Friend WithEvents loadsShowElementalLoadValues As System.Windows.Forms.CheckBox
    Friend WithEvents loadsShowNodalLoadValues As System.Windows.Forms.CheckBox
    Friend WithEvents loadsShowElementalLoads As System.Windows.Forms.CheckBox
    Friend WithEvents loadsShowNodalLoads As System.Windows.Forms.CheckBox
    Friend WithEvents elementsShowLength As System.Windows.Forms.CheckBox
    Friend WithEvents elementsShowSections As System.Windows.Forms.CheckBox
    Friend WithEvents elementsShowMaterials As System.Windows.Forms.CheckBox
    Friend WithEvents elementsShowOrientation As System.Windows.Forms.CheckBox
    Friend WithEvents elementsShowHinges As System.Windows.Forms.CheckBox
    Friend WithEvents elementsShowNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents elementsShowLine As System.Windows.Forms.CheckBox
    Friend WithEvents nodesShowSpringValues As System.Windows.Forms.CheckBox
    Friend WithEvents nodesShowSprings As System.Windows.Forms.CheckBox
    Friend WithEvents nodesShowCoords As System.Windows.Forms.CheckBox
    Friend WithEvents nodesShowConstraints As System.Windows.Forms.CheckBox
    Friend WithEvents nodesShowNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents nodesShow As System.Windows.Forms.CheckBox
    Friend WithEvents diagramsShowFill As System.Windows.Forms.CheckBox
    Friend WithEvents diagramsShowIntermediateLines As System.Windows.Forms.CheckBox
    Friend WithEvents diagramsShowIntermediateValues As System.Windows.Forms.CheckBox
    Friend WithEvents diagramsShowExtremumValues As System.Windows.Forms.CheckBox
    Friend WithEvents drawSnapSize As System.Windows.Forms.TextBox
    Friend WithEvents drawGridSize As System.Windows.Forms.TextBox
    Friend WithEvents label71 As System.Windows.Forms.Label
    Friend WithEvents label69 As System.Windows.Forms.Label
    Friend WithEvents label58 As System.Windows.Forms.Label
    Friend WithEvents label57 As System.Windows.Forms.Label
    Friend WithEvents label22 As System.Windows.Forms.Label
    Friend WithEvents label56 As System.Windows.Forms.Label
    Friend WithEvents label47 As System.Windows.Forms.Label
    Friend WithEvents label86 As System.Windows.Forms.Label
    Friend WithEvents label87 As System.Windows.Forms.Label
    Friend WithEvents label44 As System.Windows.Forms.Label
    Friend WithEvents label83 As System.Windows.Forms.Label
    Friend WithEvents label38 As System.Windows.Forms.Label
    Friend WithEvents label35 As System.Windows.Forms.Label
    Friend WithEvents label33 As System.Windows.Forms.Label
    Friend WithEvents labelForceInfo As System.Windows.Forms.Label
    Friend WithEvents labelMomentInfo As System.Windows.Forms.Label
    Friend WithEvents labelRotationInfo As System.Windows.Forms.Label
    Friend WithEvents labelDisplacementInfo As System.Windows.Forms.Label
    Friend WithEvents labelLengthInfo As System.Windows.Forms.Label
    Friend WithEvents labelCoordinateInfo As System.Windows.Forms.Label
    Friend WithEvents labelDecimalsTitle As System.Windows.Forms.Label
    Friend WithEvents labelLength As System.Windows.Forms.Label
    Friend WithEvents labelForce As System.Windows.Forms.Label
    Friend WithEvents labelCoordinate As System.Windows.Forms.Label
    Friend WithEvents labelDisplacement As System.Windows.Forms.Label
    Friend WithEvents labelMoment As System.Windows.Forms.Label
    Friend WithEvents labelRotation As System.Windows.Forms.Label
    Friend WithEvents labelGravity As System.Windows.Forms.Label
    Friend WithEvents labelStatusBar As System.Windows.Forms.Label
    Friend WithEvents historyBack As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents pbAxialForce As System.Windows.Forms.PictureBox
    Friend WithEvents pbDeformation1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbShearForce As System.Windows.Forms.PictureBox
    Friend WithEvents pbBendingMoment As System.Windows.Forms.PictureBox
    Friend WithEvents pbAcceleration As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbElements As System.Windows.Forms.PictureBox
    Friend WithEvents pbNodalLoads As System.Windows.Forms.PictureBox
    Friend WithEvents pbElementalLoad As System.Windows.Forms.PictureBox
    Friend WithEvents pbDiagramFill As System.Windows.Forms.PictureBox
    Friend WithEvents pbDiagramLine As System.Windows.Forms.PictureBox
    Friend WithEvents pbDiagramBorder As System.Windows.Forms.PictureBox
    Friend WithEvents historyNext As System.Windows.Forms.RadioButton
    Friend WithEvents standard As System.Windows.Forms.RadioButton
    Friend WithEvents norm As System.Windows.Forms.RadioButton
    Friend WithEvents custom As System.Windows.Forms.RadioButton
    Friend WithEvents norm2 As System.Windows.Forms.RadioButton
    Friend WithEvents custom2 As System.Windows.Forms.RadioButton
    Friend WithEvents norm3 As System.Windows.Forms.RadioButton
    Friend WithEvents custom3 As System.Windows.Forms.RadioButton
    Friend WithEvents radio3D As System.Windows.Forms.RadioButton
    Friend WithEvents radio2D As System.Windows.Forms.RadioButton
    Friend WithEvents radioGravityY As System.Windows.Forms.RadioButton
    Friend WithEvents radioGravityZ As System.Windows.Forms.RadioButton
    Friend WithEvents TransparencyBendingMoment As System.Windows.Forms.NumericUpDown
    Friend WithEvents TransparencyShearForce As System.Windows.Forms.NumericUpDown
    Friend WithEvents TransparencyAxialForce As System.Windows.Forms.NumericUpDown
    Friend WithEvents diagramsNormal As System.Windows.Forms.NumericUpDown
    Friend WithEvents diagramsCut As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnLengthDec As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDecimalsDisplacement As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDecimalsRotation As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDecimalsMoment As System.Windows.Forms.NumericUpDown
    Friend WithEvents tooltip As System.Windows.Forms.ToolTip
    Friend WithEvents errorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents helpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents imglistTileView As System.Windows.Forms.ImageList
    Friend WithEvents imgListHeader As System.Windows.Forms.ImageList
End Class
