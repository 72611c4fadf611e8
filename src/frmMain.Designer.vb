Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuItem01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem06 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem09 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator04 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator05 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip01 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolButton01 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton02 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton03 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator06 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton04 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton05 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton06 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton07 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton08 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator07 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton09 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator08 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator09 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton17 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton18 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton19 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton20 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton21 As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip01 As System.Windows.Forms.StatusStrip
    Friend WithEvents OpenFileDialog01 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button01 As System.Windows.Forms.Button
    Friend WithEvents Button02 As System.Windows.Forms.Button
    Friend WithEvents Separator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList01 As System.Windows.Forms.ImageList
    Friend WithEvents StatusLabel01 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel02 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label01 As System.Windows.Forms.Label
    Friend WithEvents SetStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.ToolStrip01 = New System.Windows.Forms.ToolStrip()
        Me.StatusStrip01 = New System.Windows.Forms.StatusStrip()
        Me.GetContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.GetContextMenu2 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.MenuItem01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator01 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator02 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator03 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator04 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator05 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolButton01 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton02 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton03 = New System.Windows.Forms.ToolStripButton()
        Me.Separator06 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton04 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton05 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton06 = New System.Windows.Forms.ToolStripButton()
        Me.GetSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetToolButton1 = New System.Windows.Forms.ToolStripButton()
        Me.GetToolButton2 = New System.Windows.Forms.ToolStripButton()
        Me.GetSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton07 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton08 = New System.Windows.Forms.ToolStripButton()
        Me.GetToolButton3 = New System.Windows.Forms.ToolStripButton()
        Me.Separator07 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton09 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton11 = New System.Windows.Forms.ToolStripButton()
        Me.Separator08 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton20 = New System.Windows.Forms.ToolStripButton()
        Me.Separator09 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton21 = New System.Windows.Forms.ToolStripButton()
        Me.Separator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetToolButton4 = New System.Windows.Forms.ToolStripButton()
        Me.GetStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GetStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GetStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GetStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel01 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel02 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me._components)
        Me.GetToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.GetHelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ImageList01 = New System.Windows.Forms.ImageList(Me._components)
        Me.IconImages = New System.Windows.Forms.ImageList(Me._components)
        Me.ToolImages = New System.Windows.Forms.ImageList(Me._components)
        Me.MenuImages = New System.Windows.Forms.ImageList(Me._components)
        Me.GetSplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GetPictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GetLabel1 = New System.Windows.Forms.Label()
        Me.Button01 = New System.Windows.Forms.Button()
        Me.Button02 = New System.Windows.Forms.Button()
        Me.GetButton6 = New System.Windows.Forms.Button()
        Me.GetTabControl1 = New System.Windows.Forms.TabControl()
        Me.GetTabPage1 = New System.Windows.Forms.TabPage()
        Me.GetTabPage2 = New System.Windows.Forms.TabPage()
        Me.GetTabPage01 = New System.Windows.Forms.TabPage()
        Me.GetTabPage02 = New System.Windows.Forms.TabPage()
        Me.GetTab14 = New System.Windows.Forms.TabPage()
        Me.GetTab27 = New System.Windows.Forms.TabPage()
        Me.GetTab48 = New System.Windows.Forms.TabPage()
        Me.GetGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GetCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.GetLabel2 = New System.Windows.Forms.Label()
        Me.GetTextBox1 = New System.Windows.Forms.TextBox()
        Me.GetGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GetCheckBox3 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox4 = New System.Windows.Forms.CheckBox()
        Me.GetLabel3 = New System.Windows.Forms.Label()
        Me.GetTextBox2 = New System.Windows.Forms.TextBox()
        Me.AutoSaveCheckBox = New System.Windows.Forms.CheckBox()
        Me.GetButton8 = New System.Windows.Forms.Button()
        Me.GetButton9 = New System.Windows.Forms.Button()
        Me.GetGroupBox03 = New System.Windows.Forms.GroupBox()
        Me.GetCheckBox18 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox17 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox16 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox15 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox14 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox13 = New System.Windows.Forms.CheckBox()
        Me.GetGroupBox02 = New System.Windows.Forms.GroupBox()
        Me.GetCheckBox12 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox11 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox10 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox09 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox08 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox07 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox06 = New System.Windows.Forms.CheckBox()
        Me.GetGroupBox01 = New System.Windows.Forms.GroupBox()
        Me.GetCheckBox05 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox03 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox04 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox02 = New System.Windows.Forms.CheckBox()
        Me.GetRadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GetRadioButton2 = New System.Windows.Forms.RadioButton()
        Me.GetGroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GetCheckBox01 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox5 = New System.Windows.Forms.CheckBox()
        Me.GetButton10 = New System.Windows.Forms.Button()
        Me.GetButton11 = New System.Windows.Forms.Button()
        Me.GetGroupBox08 = New System.Windows.Forms.GroupBox()
        Me.GetCheckBox22 = New System.Windows.Forms.CheckBox()
        Me.ShowGridCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShowNodesCheckBox = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox21 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox20 = New System.Windows.Forms.CheckBox()
        Me.GetCheckBox19 = New System.Windows.Forms.CheckBox()
        Me.GetGroupBox04 = New System.Windows.Forms.GroupBox()
        Me.GetRadioButton02 = New System.Windows.Forms.RadioButton()
        Me.GetRadioButton01 = New System.Windows.Forms.RadioButton()
        Me.GetPictureBox01 = New System.Windows.Forms.PictureBox()
        Me.GetGroupBox07 = New System.Windows.Forms.GroupBox()
        Me.GetRadioButton08 = New System.Windows.Forms.RadioButton()
        Me.GetRadioButton07 = New System.Windows.Forms.RadioButton()
        Me.GetPictureBox04 = New System.Windows.Forms.PictureBox()
        Me.GetGroupBox06 = New System.Windows.Forms.GroupBox()
        Me.GetRadioButton06 = New System.Windows.Forms.RadioButton()
        Me.GetRadioButton05 = New System.Windows.Forms.RadioButton()
        Me.GetPictureBox03 = New System.Windows.Forms.PictureBox()
        Me.GetGroupBox05 = New System.Windows.Forms.GroupBox()
        Me.GetRadioButton04 = New System.Windows.Forms.RadioButton()
        Me.GetRadioButton03 = New System.Windows.Forms.RadioButton()
        Me.GetPictureBox02 = New System.Windows.Forms.PictureBox()
        Me.GetButton01 = New System.Windows.Forms.Button()
        Me.GetButton02 = New System.Windows.Forms.Button()
        Me.GetGroup5 = New System.Windows.Forms.GroupBox()
        Me.GetLabel7 = New System.Windows.Forms.Label()
        Me.GetPicture6 = New System.Windows.Forms.PictureBox()
        Me.GetLabel8 = New System.Windows.Forms.Label()
        Me.GetPicture10 = New System.Windows.Forms.PictureBox()
        Me.GetLabel9 = New System.Windows.Forms.Label()
        Me.GetPicture11 = New System.Windows.Forms.PictureBox()
        Me.GetGroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GetLabel07 = New System.Windows.Forms.Label()
        Me.GetPictureBox09 = New System.Windows.Forms.PictureBox()
        Me.GetLabel08 = New System.Windows.Forms.Label()
        Me.GetPicture2 = New System.Windows.Forms.PictureBox()
        Me.GetLabel09 = New System.Windows.Forms.Label()
        Me.GetPicture3 = New System.Windows.Forms.PictureBox()
        Me.GetLabel10 = New System.Windows.Forms.Label()
        Me.GetPicture4 = New System.Windows.Forms.PictureBox()
        Me.GetLabel11 = New System.Windows.Forms.Label()
        Me.GetPictureBox08 = New System.Windows.Forms.PictureBox()
        Me.GetGroupBox09 = New System.Windows.Forms.GroupBox()
        Me.GetLabel03 = New System.Windows.Forms.Label()
        Me.GetPictureBox05 = New System.Windows.Forms.PictureBox()
        Me.GetLabel04 = New System.Windows.Forms.Label()
        Me.GetPictureBox06 = New System.Windows.Forms.PictureBox()
        Me.GetLabel05 = New System.Windows.Forms.Label()
        Me.GetPictureBox07 = New System.Windows.Forms.PictureBox()
        Me.GetLabel06 = New System.Windows.Forms.Label()
        Me.GetNumericUpDown03 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel01 = New System.Windows.Forms.Label()
        Me.GetNumericUpDown02 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel02 = New System.Windows.Forms.Label()
        Me.GetNumericUpDown01 = New System.Windows.Forms.NumericUpDown()
        Me.OutputGroup = New System.Windows.Forms.GroupBox()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.DiagramPictureBox = New System.Windows.Forms.PictureBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TitlePictureBox = New System.Windows.Forms.PictureBox()
        Me.OutputLabel = New System.Windows.Forms.Label()
        Me.OutputChartBox = New System.Windows.Forms.PictureBox()
        Me.GetLabel12 = New System.Windows.Forms.Label()
        Me.OutputPictureBox = New System.Windows.Forms.PictureBox()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.ExportPictureBox = New System.Windows.Forms.PictureBox()
        Me.ScaleLabel = New System.Windows.Forms.Label()
        Me.ScalePictureBox = New System.Windows.Forms.PictureBox()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.ResultPictureBox = New System.Windows.Forms.PictureBox()
        Me.AboutLabel = New System.Windows.Forms.Label()
        Me.AboutPictureBox = New System.Windows.Forms.PictureBox()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.NotePictureBox = New System.Windows.Forms.PictureBox()
        Me.GetButton03 = New System.Windows.Forms.Button()
        Me.GetButton12 = New System.Windows.Forms.Button()
        Me.GetButton13 = New System.Windows.Forms.Button()
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.GetLabel17 = New System.Windows.Forms.Label()
        Me.GetNumeric22 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel18 = New System.Windows.Forms.Label()
        Me.GetNumeric21 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel19 = New System.Windows.Forms.Label()
        Me.GetNumeric24 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel20 = New System.Windows.Forms.Label()
        Me.GetNumeric25 = New System.Windows.Forms.NumericUpDown()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.GetNumeric23 = New System.Windows.Forms.NumericUpDown()
        Me.ModeLabel = New System.Windows.Forms.Label()
        Me.GetNumeric26 = New System.Windows.Forms.NumericUpDown()
        Me.GetButton15 = New System.Windows.Forms.Button()
        Me.GetButton16 = New System.Windows.Forms.Button()
        Me.GetGroup28 = New System.Windows.Forms.GroupBox()
        Me.GetLabel29 = New System.Windows.Forms.Label()
        Me.GetNumeric32 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel30 = New System.Windows.Forms.Label()
        Me.GetNumeric31 = New System.Windows.Forms.NumericUpDown()
        Me.GetGroup36 = New System.Windows.Forms.GroupBox()
        Me.GetLabel38 = New System.Windows.Forms.Label()
        Me.GetNumeric37 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel39 = New System.Windows.Forms.Label()
        Me.GetNumeric40 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel42 = New System.Windows.Forms.Label()
        Me.GetNumeric46 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel44 = New System.Windows.Forms.Label()
        Me.GetNumeric43 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel45 = New System.Windows.Forms.Label()
        Me.GetNumeric41 = New System.Windows.Forms.NumericUpDown()
        Me.GetGroup33 = New System.Windows.Forms.GroupBox()
        Me.GetLabel35 = New System.Windows.Forms.Label()
        Me.GetNumeric34 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel60 = New System.Windows.Forms.Label()
        Me.GetNumeric59 = New System.Windows.Forms.NumericUpDown()
        Me.GetLabel62 = New System.Windows.Forms.Label()
        Me.LoadUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LoadLabel = New System.Windows.Forms.Label()
        Me.GetNumeric61 = New System.Windows.Forms.NumericUpDown()
        Me.GetGroup58 = New System.Windows.Forms.GroupBox()
        Me.LengthLabel = New System.Windows.Forms.Label()
        Me.LengthUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SupportLabel = New System.Windows.Forms.Label()
        Me.SupportUpDown = New System.Windows.Forms.NumericUpDown()
        Me.WidthLabel = New System.Windows.Forms.Label()
        Me.WidthUpDown = New System.Windows.Forms.NumericUpDown()
        Me.GetButton47 = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.GetGroup54 = New System.Windows.Forms.GroupBox()
        Me.GetRadio56 = New System.Windows.Forms.RadioButton()
        Me.GetRadio57 = New System.Windows.Forms.RadioButton()
        Me.GetGroup51 = New System.Windows.Forms.GroupBox()
        Me.GetRadio52 = New System.Windows.Forms.RadioButton()
        Me.GetRadio53 = New System.Windows.Forms.RadioButton()
        Me.GetButton49 = New System.Windows.Forms.Button()
        Me.GetButton50 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.MenuItem01.Text = "&File"
        Me.MenuItem02.Text = "&New"
        Me.MenuItem03.Text = "&Open..."
        Me.MenuItem04.Text = "&Save"
        Me.MenuItem05.Text = "Save &as..."
        Me.MenuItem06.Text = "Save &image..."
        Me.GetMenuItem1.Text = "&Copy picture"
        Me.GetMenuItem2.Text = "&Print..."
        Me.MenuItem07.Text = "E&xit"
        Me.MenuItem08.Text = "&Model"
        Me.MenuItem09.Text = "&Materials and sections..."
        Me.MenuItem10.Text = "&Nodes..."
        Me.MenuItem12.Text = "&Elements..."
        Me.MenuItem13.Text = "Nodal &loads..."
        Me.MenuItem14.Text = "Element l&oads..."
        Me.MenuItem11.Text = "&Body loads..."
        Me.GetMenuItem3.Text = "Import &DXF..."
        Me.MenuItem15.Text = "&Run analysis"
        Me.MenuItem16.Text = "&Results"
        Me.MenuItem17.Text = "&Model"
        Me.MenuItem18.Text = "&Axial force"
        Me.MenuItem19.Text = "&Shear force"
        Me.MenuItem20.Text = "&Bending moment"
        Me.MenuItem21.Text = "&Deformed shape"
        Me.GetMenuItem12.Text = "Support &reactions"
        Me.GetMenuItem11.Text = "&View"
        Me.MenuItem22.Text = "&Options panel"
        Me.MenuItem23.Text = "&Zoom to extents"
        Me.MenuItem26.Text = "&Settings..."
        Me.OpenMenuItem.Text = "&Unit converter..."
        Me.MenuItem25.Text = "&Help"
        Me.FileMenuItem.Text = "&Help topics"
        Me.ContactMenuItem.Text = "&Website"
        Me.MenuItem24.Text = "&About..."
        Me.ToolButton01.Text = "New"
        Me.ToolButton02.Text = "Open"
        Me.ToolButton03.Text = "Save"
        Me.ToolButton04.Text = "Image"
        Me.ToolButton05.Text = "Copy"
        Me.ToolButton06.Text = "Print"
        Me.GetToolButton1.Text = "Undo"
        Me.GetToolButton2.Text = "Redo"
        Me.ToolButton07.Text = "Extents"
        Me.ToolButton08.Text = "Prev. view"
        Me.GetToolButton3.Text = "Draw"
        Me.ToolButton09.Text = "Materials"
        Me.ToolButton10.Text = "Nodes"
        Me.ToolButton12.Text = "Elements"
        Me.ToolButton13.Text = "Nodal loads"
        Me.ToolButton14.Text = "Elem. loads"
        Me.ToolButton11.Text = "Body loads"
        Me.ToolButton20.Text = "Analyse"
        Me.ToolButton15.Text = "Model"
        Me.ToolButton16.Text = "Axial"
        Me.ToolButton17.Text = "Shear"
        Me.ToolButton18.Text = "Moment"
        Me.ToolButton19.Text = "Deformed"
        Me.ToolButton21.Text = "Reactions"
        Me.GetToolButton4.Text = "Report"
        Me.GetStatusLabel1.Text = "Axes"
        Me.GetStatusLabel2.Text = "Grid"
        Me.GetStatusLabel3.Text = "Snap"
        Me.GetStatusLabel4.Text = "Snap to node"
        Me.StatusLabel01.Spring = True
        Me.StatusLabel01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GetMenuItem4.Text = "Zoom to extents"
        Me.GetMenuItem5.Text = "Previous view"
        Me.GetMenuItem6.Text = "Redraw"
        Me.GetMenuItem7.Text = "Select mode"
        Me.GetMenuItem8.Text = "Quick input mode"
        Me.GetMenuItem9.Text = "Model"
        Me.GetMenuItem10.Text = "Results report..."
        Me.ImageList01.ImageSize = New System.Drawing.Size(71, 71)
        For i As Integer = 1 To 11 : Me.ImageList01.Images.Add(New System.Drawing.Bitmap(71, 71)) : Next
        Me.IconImages.ImageSize = New System.Drawing.Size(32, 32)
        For i As Integer = 1 To 2 : Me.IconImages.Images.Add(New System.Drawing.Bitmap(32, 32)) : Next
        Me.ToolImages.ImageSize = New System.Drawing.Size(32, 32)
        For i As Integer = 1 To 6 : Me.ToolImages.Images.Add(New System.Drawing.Bitmap(32, 32)) : Next
        Me.MenuImages.ImageSize = New System.Drawing.Size(16, 16)
        For i As Integer = 1 To 2 : Me.MenuImages.Images.Add(New System.Drawing.Bitmap(16, 16)) : Next
        Me.GetSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetSplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.GetSplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.GetSplitContainer1.Size = New System.Drawing.Size(1000, 626)
        Me.GetSplitContainer1.SplitterDistance = 407
        Me.GetPictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetPictureBox1.Size = New System.Drawing.Size(1000, 626)
        Me.GetPictureBox1.Visible = False
        Me.GetLabel1.AutoSize = True
        Me.GetLabel1.BackColor = System.Drawing.SystemColors.Info
        Me.GetLabel1.Location = New System.Drawing.Point(8, 8)
        Me.GetLabel1.Visible = False
        Me.Button01.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.Button01.Location = New System.Drawing.Point(878, 379)
        Me.Button01.Size = New System.Drawing.Size(26, 24)
        Me.Button01.Text = "+"
        Me.Button01.Name = "btnZoomWindowIn"
        Me.Button02.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.Button02.Location = New System.Drawing.Point(906, 379)
        Me.Button02.Size = New System.Drawing.Size(26, 24)
        Me.Button02.Text = "-"
        Me.Button02.Name = "btnZoomWindowOut"
        Me.GetButton6.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.GetButton6.Location = New System.Drawing.Point(934, 379)
        Me.GetButton6.Size = New System.Drawing.Size(60, 24)
        Me.GetButton6.Text = "Options"
        Me.GetTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetTabPage1.Text = "General"
        Me.GetTabPage2.Text = "Model"
        Me.GetTabPage01.Text = "Diagrams"
        Me.GetTabPage02.Text = "Colours"
        Me.GetTab14.Text = "Decimals"
        Me.GetTab27.Text = "Fonts"
        Me.GetTab48.Text = "Results"
        Me.GetGroupBox1.Text = "Axes and grid"
        Me.GetCheckBox1.Location = New System.Drawing.Point(10, 20)
        Me.GetCheckBox1.AutoSize = True
        Me.GetCheckBox1.Text = "Show axes"
        Me.GetCheckBox1.Name = "ShowAxesCheckBox_tab1"
        Me.GetCheckBox2.Location = New System.Drawing.Point(10, 42)
        Me.GetCheckBox2.AutoSize = True
        Me.GetCheckBox2.Text = "Show grid"
        Me.GetCheckBox2.Name = "ShowGridCheckBox_Tab1"
        Me.GetLabel2.Location = New System.Drawing.Point(10, 64)
        Me.GetLabel2.AutoSize = True
        Me.GetLabel2.Text = "Grid size"
        Me.GetTextBox1.Location = New System.Drawing.Point(90, 64)
        Me.GetTextBox1.Size = New System.Drawing.Size(60, 20)
        Me.GetTextBox1.Name = "GridSizeTextBox_Tab1"
        Me.GetGroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GetGroupBox1.Size = New System.Drawing.Size(160, 92)
        Me.GetGroupBox2.Text = "Snap"
        Me.GetCheckBox3.Location = New System.Drawing.Point(10, 20)
        Me.GetCheckBox3.AutoSize = True
        Me.GetCheckBox3.Text = "Snap to grid"
        Me.GetCheckBox3.Name = "SnapOnOffRadioButton_Tab1"
        Me.GetCheckBox4.Location = New System.Drawing.Point(10, 42)
        Me.GetCheckBox4.AutoSize = True
        Me.GetCheckBox4.Text = "Snap to node"
        Me.GetCheckBox4.Name = "SnapToNodeCheckBox_Tab1"
        Me.GetLabel3.Location = New System.Drawing.Point(10, 64)
        Me.GetLabel3.AutoSize = True
        Me.GetLabel3.Text = "Snap size"
        Me.GetTextBox2.Location = New System.Drawing.Point(90, 64)
        Me.GetTextBox2.Size = New System.Drawing.Size(60, 20)
        Me.GetTextBox2.Name = "SnapSizeTextBox_Tab1"
        Me.GetGroupBox2.Location = New System.Drawing.Point(172, 6)
        Me.GetGroupBox2.Size = New System.Drawing.Size(160, 92)
        Me.AutoSaveCheckBox.Location = New System.Drawing.Point(338, 6)
        Me.AutoSaveCheckBox.AutoSize = True
        Me.AutoSaveCheckBox.Text = "Check for updates at start"
        Me.AutoSaveCheckBox.Name = "DoCheckForUpdatesAtStartupCheckBox"
        Me.GetButton8.Location = New System.Drawing.Point(578, 6)
        Me.GetButton8.Size = New System.Drawing.Size(110, 24)
        Me.GetButton8.Text = "Restore defaults"
        Me.GetButton9.Location = New System.Drawing.Point(578, 34)
        Me.GetButton9.Size = New System.Drawing.Size(110, 24)
        Me.GetButton9.Text = "Help"
        Me.GetGroupBox03.Text = "Nodes"
        Me.GetCheckBox18.Location = New System.Drawing.Point(10, 20)
        Me.GetCheckBox18.AutoSize = True
        Me.GetCheckBox18.Text = "Nodes"
        Me.GetCheckBox18.Name = "ShowNodesCheckBox_Tab2"
        Me.GetCheckBox17.Location = New System.Drawing.Point(10, 42)
        Me.GetCheckBox17.AutoSize = True
        Me.GetCheckBox17.Text = "Numbers"
        Me.GetCheckBox17.Name = "ShowNumbersCheckBox_Tab2"
        Me.GetCheckBox16.Location = New System.Drawing.Point(10, 64)
        Me.GetCheckBox16.AutoSize = True
        Me.GetCheckBox16.Text = "Constraints"
        Me.GetCheckBox16.Name = "ShowConstraintsCheckBox_Tab2"
        Me.GetCheckBox15.Location = New System.Drawing.Point(10, 86)
        Me.GetCheckBox15.AutoSize = True
        Me.GetCheckBox15.Text = "Coordinates"
        Me.GetCheckBox15.Name = "ShowCoordinatesCheckBox_Tab2"
        Me.GetCheckBox14.Location = New System.Drawing.Point(10, 108)
        Me.GetCheckBox14.AutoSize = True
        Me.GetCheckBox14.Text = "Springs"
        Me.GetCheckBox14.Name = "ShowSpringsCheckBox_Tab2"
        Me.GetCheckBox13.Location = New System.Drawing.Point(10, 130)
        Me.GetCheckBox13.AutoSize = True
        Me.GetCheckBox13.Text = "Spring values"
        Me.GetCheckBox13.Name = "ShowSpringValuesCheckBox_Tab2"
        Me.GetGroupBox03.Location = New System.Drawing.Point(6, 6)
        Me.GetGroupBox03.Size = New System.Drawing.Size(139, 158)
        Me.GetGroupBox02.Text = "Elements"
        Me.GetCheckBox12.Location = New System.Drawing.Point(10, 20)
        Me.GetCheckBox12.AutoSize = True
        Me.GetCheckBox12.Text = "Lines"
        Me.GetCheckBox12.Name = "ShowLinesCheckBox_Tab2"
        Me.GetCheckBox11.Location = New System.Drawing.Point(10, 42)
        Me.GetCheckBox11.AutoSize = True
        Me.GetCheckBox11.Text = "Numbers"
        Me.GetCheckBox11.Name = "ShowElementNumbersCheckBox_Tab2"
        Me.GetCheckBox10.Location = New System.Drawing.Point(10, 64)
        Me.GetCheckBox10.AutoSize = True
        Me.GetCheckBox10.Text = "Hinges"
        Me.GetCheckBox10.Name = "ShowHingesCheckBox_Tab2"
        Me.GetCheckBox09.Location = New System.Drawing.Point(10, 86)
        Me.GetCheckBox09.AutoSize = True
        Me.GetCheckBox09.Text = "Orientation"
        Me.GetCheckBox09.Name = "ShowOrientationCheckBox_Tab2"
        Me.GetCheckBox08.Location = New System.Drawing.Point(10, 108)
        Me.GetCheckBox08.AutoSize = True
        Me.GetCheckBox08.Text = "Materials"
        Me.GetCheckBox08.Name = "ShowMaterialsCheckBox_Tab2"
        Me.GetCheckBox07.Location = New System.Drawing.Point(10, 130)
        Me.GetCheckBox07.AutoSize = True
        Me.GetCheckBox07.Text = "Sections"
        Me.GetCheckBox07.Name = "ShowSectionsCheckBox_Tab2"
        Me.GetCheckBox06.Location = New System.Drawing.Point(10, 152)
        Me.GetCheckBox06.AutoSize = True
        Me.GetCheckBox06.Text = "Lengths"
        Me.GetCheckBox06.Name = "ShowElementLengthsCheckBox_Tab2"
        Me.GetGroupBox02.Location = New System.Drawing.Point(151, 6)
        Me.GetGroupBox02.Size = New System.Drawing.Size(125, 180)
        Me.GetGroupBox01.Text = "Loads"
        Me.GetCheckBox05.Location = New System.Drawing.Point(10, 20)
        Me.GetCheckBox05.AutoSize = True
        Me.GetCheckBox05.Text = "Nodal loads"
        Me.GetCheckBox05.Name = "ShowNodalCheckBox_Tab2"
        Me.GetCheckBox03.Location = New System.Drawing.Point(10, 42)
        Me.GetCheckBox03.AutoSize = True
        Me.GetCheckBox03.Text = "Nodal load values"
        Me.GetCheckBox03.Name = "ShowNodalValuesCheckBox_Tab2"
        Me.GetCheckBox04.Location = New System.Drawing.Point(10, 64)
        Me.GetCheckBox04.AutoSize = True
        Me.GetCheckBox04.Text = "Element loads"
        Me.GetCheckBox04.Name = "ShowElementalCheckBox_Tab2"
        Me.GetCheckBox02.Location = New System.Drawing.Point(10, 86)
        Me.GetCheckBox02.AutoSize = True
        Me.GetCheckBox02.Text = "Element load values"
        Me.GetCheckBox02.Name = "ShowElementalValuesCheckBox_Tab2"
        Me.GetRadioButton1.Location = New System.Drawing.Point(10, 108)
        Me.GetRadioButton1.AutoSize = True
        Me.GetRadioButton1.Text = "Resultant forces"
        Me.GetRadioButton2.Location = New System.Drawing.Point(10, 130)
        Me.GetRadioButton2.AutoSize = True
        Me.GetRadioButton2.Text = "Components"
        Me.GetGroupBox01.Location = New System.Drawing.Point(282, 6)
        Me.GetGroupBox01.Size = New System.Drawing.Size(181, 158)
        Me.GetGroupBox3.Text = "Accelerations"
        Me.GetCheckBox01.Location = New System.Drawing.Point(10, 20)
        Me.GetCheckBox01.AutoSize = True
        Me.GetCheckBox01.Text = "Vectors"
        Me.GetCheckBox01.Name = "ShowAccelerationsCheckBox_Tab2"
        Me.GetCheckBox5.Location = New System.Drawing.Point(10, 42)
        Me.GetCheckBox5.AutoSize = True
        Me.GetCheckBox5.Text = "Values"
        Me.GetCheckBox5.Name = "ShowAccelerationValuesCheckBox_Tab2"
        Me.GetGroupBox3.Location = New System.Drawing.Point(469, 6)
        Me.GetGroupBox3.Size = New System.Drawing.Size(97, 70)
        Me.GetButton10.Location = New System.Drawing.Point(572, 6)
        Me.GetButton10.Size = New System.Drawing.Size(110, 24)
        Me.GetButton10.Text = "Restore defaults"
        Me.GetButton11.Location = New System.Drawing.Point(572, 34)
        Me.GetButton11.Size = New System.Drawing.Size(110, 24)
        Me.GetButton11.Text = "Help"
        Me.GetGroupBox08.Text = "Values"
        Me.GetCheckBox22.Location = New System.Drawing.Point(10, 20)
        Me.GetCheckBox22.AutoSize = True
        Me.GetCheckBox22.Text = "Nodal values"
        Me.GetCheckBox22.Name = "NodalValuesCheckBox_Tab3"
        Me.ShowGridCheckBox.Location = New System.Drawing.Point(10, 42)
        Me.ShowGridCheckBox.AutoSize = True
        Me.ShowGridCheckBox.Text = "Minimum and maximum"
        Me.ShowGridCheckBox.Name = "ShowMinMaxCheckBox_Tab3"
        Me.ShowNodesCheckBox.Location = New System.Drawing.Point(10, 64)
        Me.ShowNodesCheckBox.AutoSize = True
        Me.ShowNodesCheckBox.Text = "Zero points"
        Me.ShowNodesCheckBox.Name = "ShowZeroValues_Tab3"
        Me.GetCheckBox21.Location = New System.Drawing.Point(10, 86)
        Me.GetCheckBox21.AutoSize = True
        Me.GetCheckBox21.Text = "Intermediate values"
        Me.GetCheckBox21.Name = "IntermediateValuesCheckBox_Tab3"
        Me.GetCheckBox20.Location = New System.Drawing.Point(10, 108)
        Me.GetCheckBox20.AutoSize = True
        Me.GetCheckBox20.Text = "Intermediate lines"
        Me.GetCheckBox20.Name = "IntermediateLinesCheckBox_Tab3"
        Me.GetCheckBox19.Location = New System.Drawing.Point(10, 130)
        Me.GetCheckBox19.AutoSize = True
        Me.GetCheckBox19.Text = "Fill"
        Me.GetCheckBox19.Name = "FillCheckBox_Tab3"
        Me.GetGroupBox08.Location = New System.Drawing.Point(6, 6)
        Me.GetGroupBox08.Size = New System.Drawing.Size(181, 158)
        Me.GetGroupBox04.Text = "Positive side"
        Me.GetRadioButton02.Location = New System.Drawing.Point(10, 20)
        Me.GetRadioButton02.AutoSize = True
        Me.GetRadioButton02.Text = "Bottom fibre"
        Me.GetRadioButton02.Name = "AxialPositiveDirectionRadioButton1_Tab3"
        Me.GetRadioButton01.Location = New System.Drawing.Point(10, 42)
        Me.GetRadioButton01.AutoSize = True
        Me.GetRadioButton01.Text = "Top fibre"
        Me.GetRadioButton01.Name = "AxialPositiveDirectionRadioButton2_Tab3"
        Me.GetPictureBox01.Location = New System.Drawing.Point(10, 64)
        Me.GetPictureBox01.Size = New System.Drawing.Size(32, 32)
        Me.GetGroupBox04.Location = New System.Drawing.Point(193, 6)
        Me.GetGroupBox04.Size = New System.Drawing.Size(132, 114)
        Me.GetGroupBox07.Text = "Axial force"
        Me.GetRadioButton08.Location = New System.Drawing.Point(10, 20)
        Me.GetRadioButton08.AutoSize = True
        Me.GetRadioButton08.Text = "Tension positive"
        Me.GetRadioButton08.Name = "AxialPositiveAsTensionRadioButton_Tab3"
        Me.GetRadioButton07.Location = New System.Drawing.Point(10, 42)
        Me.GetRadioButton07.AutoSize = True
        Me.GetRadioButton07.Text = "Compression positive"
        Me.GetRadioButton07.Name = "AxialPositiveAsCompressionRadioButton_Tab3"
        Me.GetPictureBox04.Location = New System.Drawing.Point(10, 64)
        Me.GetPictureBox04.Size = New System.Drawing.Size(32, 32)
        Me.GetGroupBox07.Location = New System.Drawing.Point(331, 6)
        Me.GetGroupBox07.Size = New System.Drawing.Size(188, 114)
        Me.GetGroupBox06.Text = "Shear force"
        Me.GetRadioButton06.Location = New System.Drawing.Point(10, 20)
        Me.GetRadioButton06.AutoSize = True
        Me.GetRadioButton06.Text = "Clockwise positive"
        Me.GetRadioButton06.Name = "ShearPositiveClockwiseRadioButton_Tab3"
        Me.GetRadioButton05.Location = New System.Drawing.Point(10, 42)
        Me.GetRadioButton05.AutoSize = True
        Me.GetRadioButton05.Text = "Counter-clockwise positive"
        Me.GetRadioButton05.Name = "ShearPositiveCounterClockwiseRadioButton_Tab3"
        Me.GetPictureBox03.Location = New System.Drawing.Point(10, 64)
        Me.GetPictureBox03.Size = New System.Drawing.Size(32, 32)
        Me.GetGroupBox06.Location = New System.Drawing.Point(525, 6)
        Me.GetGroupBox06.Size = New System.Drawing.Size(230, 114)
        Me.GetGroupBox05.Text = "Bending moment"
        Me.GetRadioButton04.Location = New System.Drawing.Point(10, 20)
        Me.GetRadioButton04.AutoSize = True
        Me.GetRadioButton04.Text = "Bottom tension positive"
        Me.GetRadioButton04.Name = "MomentPositiveBottomFiberTensionRadioButton_Tab3"
        Me.GetRadioButton03.Location = New System.Drawing.Point(10, 42)
        Me.GetRadioButton03.AutoSize = True
        Me.GetRadioButton03.Text = "Top tension positive"
        Me.GetRadioButton03.Name = "MomentPositiveTopFiberTensionRadioButton_Tab3"
        Me.GetPictureBox02.Location = New System.Drawing.Point(10, 64)
        Me.GetPictureBox02.Size = New System.Drawing.Size(32, 32)
        Me.GetGroupBox05.Location = New System.Drawing.Point(761, 6)
        Me.GetGroupBox05.Size = New System.Drawing.Size(209, 114)
        Me.GetButton01.Location = New System.Drawing.Point(976, 6)
        Me.GetButton01.Size = New System.Drawing.Size(110, 24)
        Me.GetButton01.Text = "Restore defaults"
        Me.GetButton02.Location = New System.Drawing.Point(976, 34)
        Me.GetButton02.Size = New System.Drawing.Size(110, 24)
        Me.GetButton02.Text = "Help"
        Me.GetGroup5.Text = "General"
        Me.GetLabel7.Location = New System.Drawing.Point(10, 20)
        Me.GetLabel7.AutoSize = True
        Me.GetLabel7.Text = "Background"
        Me.GetPicture6.Location = New System.Drawing.Point(100, 20)
        Me.GetPicture6.Size = New System.Drawing.Size(40, 18)
        Me.GetPicture6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPicture6.Name = "ColorBackgroundPictureBox_Tab4"
        Me.GetLabel8.Location = New System.Drawing.Point(10, 42)
        Me.GetLabel8.AutoSize = True
        Me.GetLabel8.Text = "Axes"
        Me.GetPicture10.Location = New System.Drawing.Point(100, 42)
        Me.GetPicture10.Size = New System.Drawing.Size(40, 18)
        Me.GetPicture10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPicture10.Name = "ColorAxesPictureBox_Tab4"
        Me.GetLabel9.Location = New System.Drawing.Point(10, 64)
        Me.GetLabel9.AutoSize = True
        Me.GetLabel9.Text = "Grid"
        Me.GetPicture11.Location = New System.Drawing.Point(100, 64)
        Me.GetPicture11.Size = New System.Drawing.Size(40, 18)
        Me.GetPicture11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPicture11.Name = "ColorGridPictureBox_Tab4"
        Me.GetGroup5.Location = New System.Drawing.Point(6, 6)
        Me.GetGroup5.Size = New System.Drawing.Size(150, 92)
        Me.GetGroupBox10.Text = "Model"
        Me.GetLabel07.Location = New System.Drawing.Point(10, 20)
        Me.GetLabel07.AutoSize = True
        Me.GetLabel07.Text = "Nodes"
        Me.GetPictureBox09.Location = New System.Drawing.Point(110, 20)
        Me.GetPictureBox09.Size = New System.Drawing.Size(40, 18)
        Me.GetPictureBox09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPictureBox09.Name = "ColorNodesPictureBox_Tab4"
        Me.GetLabel08.Location = New System.Drawing.Point(10, 42)
        Me.GetLabel08.AutoSize = True
        Me.GetLabel08.Text = "Elements"
        Me.GetPicture2.Location = New System.Drawing.Point(110, 42)
        Me.GetPicture2.Size = New System.Drawing.Size(40, 18)
        Me.GetPicture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPicture2.Name = "ColorElementsPictureBox_Tab4"
        Me.GetLabel09.Location = New System.Drawing.Point(10, 64)
        Me.GetLabel09.AutoSize = True
        Me.GetLabel09.Text = "Nodal loads"
        Me.GetPicture3.Location = New System.Drawing.Point(110, 64)
        Me.GetPicture3.Size = New System.Drawing.Size(40, 18)
        Me.GetPicture3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPicture3.Name = "ColorNodalLoadsPictureBox_Tab4"
        Me.GetLabel10.Location = New System.Drawing.Point(10, 86)
        Me.GetLabel10.AutoSize = True
        Me.GetLabel10.Text = "Element loads"
        Me.GetPicture4.Location = New System.Drawing.Point(110, 86)
        Me.GetPicture4.Size = New System.Drawing.Size(40, 18)
        Me.GetPicture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPicture4.Name = "ColorElementalLoadsPictureBox_Tab4"
        Me.GetLabel11.Location = New System.Drawing.Point(10, 108)
        Me.GetLabel11.AutoSize = True
        Me.GetLabel11.Text = "Accelerations"
        Me.GetPictureBox08.Location = New System.Drawing.Point(110, 108)
        Me.GetPictureBox08.Size = New System.Drawing.Size(40, 18)
        Me.GetPictureBox08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPictureBox08.Name = "ColorAccelerationPictureBox_Tab4"
        Me.GetGroupBox10.Location = New System.Drawing.Point(162, 6)
        Me.GetGroupBox10.Size = New System.Drawing.Size(160, 136)
        Me.GetGroupBox09.Text = "Diagrams"
        Me.GetLabel03.Location = New System.Drawing.Point(10, 20)
        Me.GetLabel03.AutoSize = True
        Me.GetLabel03.Text = "Axial force"
        Me.GetPictureBox05.Location = New System.Drawing.Point(170, 20)
        Me.GetPictureBox05.Size = New System.Drawing.Size(40, 18)
        Me.GetPictureBox05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPictureBox05.Name = "ColorAxialForcesPictureBox_Tab4"
        Me.GetLabel04.Location = New System.Drawing.Point(10, 42)
        Me.GetLabel04.AutoSize = True
        Me.GetLabel04.Text = "Shear force"
        Me.GetPictureBox06.Location = New System.Drawing.Point(170, 42)
        Me.GetPictureBox06.Size = New System.Drawing.Size(40, 18)
        Me.GetPictureBox06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPictureBox06.Name = "ColorShearForcesPictureBox_Tab4"
        Me.GetLabel05.Location = New System.Drawing.Point(10, 64)
        Me.GetLabel05.AutoSize = True
        Me.GetLabel05.Text = "Bending moment"
        Me.GetPictureBox07.Location = New System.Drawing.Point(170, 64)
        Me.GetPictureBox07.Size = New System.Drawing.Size(40, 18)
        Me.GetPictureBox07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GetPictureBox07.Name = "ColorBendingMomentPictureBox_Tab4"
        Me.GetLabel06.Location = New System.Drawing.Point(10, 86)
        Me.GetLabel06.AutoSize = True
        Me.GetLabel06.Text = "Axial fill transparency"
        Me.GetNumericUpDown03.Location = New System.Drawing.Point(170, 86)
        Me.GetNumericUpDown03.Size = New System.Drawing.Size(60, 20)
        Me.GetNumericUpDown03.Name = StringTable.hu(-1870184611)
        Me.GetLabel01.Location = New System.Drawing.Point(10, 108)
        Me.GetLabel01.AutoSize = True
        Me.GetLabel01.Text = "Shear fill transparency"
        Me.GetNumericUpDown02.Location = New System.Drawing.Point(170, 108)
        Me.GetNumericUpDown02.Size = New System.Drawing.Size(60, 20)
        Me.GetNumericUpDown02.Name = StringTable.hu(-1870184455)
        Me.GetLabel02.Location = New System.Drawing.Point(10, 130)
        Me.GetLabel02.AutoSize = True
        Me.GetLabel02.Text = "Moment fill transparency"
        Me.GetNumericUpDown01.Location = New System.Drawing.Point(170, 130)
        Me.GetNumericUpDown01.Size = New System.Drawing.Size(60, 20)
        Me.GetNumericUpDown01.Name = StringTable.hu(-1870184944)
        Me.GetGroupBox09.Location = New System.Drawing.Point(328, 6)
        Me.GetGroupBox09.Size = New System.Drawing.Size(240, 158)
        Me.OutputGroup.Text = "Forces"
        Me.CaptionLabel.Location = New System.Drawing.Point(10, 20)
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Text = "Deformed shape"
        Me.DiagramPictureBox.Location = New System.Drawing.Point(140, 20)
        Me.DiagramPictureBox.Size = New System.Drawing.Size(40, 18)
        Me.DiagramPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DiagramPictureBox.Name = "ColorDeformedModelPictureBox_Tab4"
        Me.TitleLabel.Location = New System.Drawing.Point(10, 42)
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Text = "Support reactions"
        Me.TitlePictureBox.Location = New System.Drawing.Point(140, 42)
        Me.TitlePictureBox.Size = New System.Drawing.Size(40, 18)
        Me.TitlePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TitlePictureBox.Name = "ColorSupportReactionsPictureBox_Tab4"
        Me.OutputLabel.Location = New System.Drawing.Point(10, 64)
        Me.OutputLabel.AutoSize = True
        Me.OutputLabel.Text = "Element end forces"
        Me.OutputChartBox.Location = New System.Drawing.Point(140, 64)
        Me.OutputChartBox.Size = New System.Drawing.Size(40, 18)
        Me.OutputChartBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OutputChartBox.Name = "ColorElementEndForcesPictureBox_Tab4"
        Me.GetLabel12.Location = New System.Drawing.Point(10, 86)
        Me.GetLabel12.AutoSize = True
        Me.GetLabel12.Text = "Equilibrium"
        Me.OutputPictureBox.Location = New System.Drawing.Point(140, 86)
        Me.OutputPictureBox.Size = New System.Drawing.Size(40, 18)
        Me.OutputPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OutputPictureBox.Name = "ColorEquilibriumCalculationsPictureBox_Tab4"
        Me.OutputGroup.Location = New System.Drawing.Point(574, 6)
        Me.OutputGroup.Size = New System.Drawing.Size(190, 114)
        Me.ResultGroup.Text = "Cursor"
        Me.UnitLabel.Location = New System.Drawing.Point(10, 20)
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Text = "Active node"
        Me.ExportPictureBox.Location = New System.Drawing.Point(110, 20)
        Me.ExportPictureBox.Size = New System.Drawing.Size(40, 18)
        Me.ExportPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExportPictureBox.Name = "ColorActiveNodePictureBox_Tab4"
        Me.ScaleLabel.Location = New System.Drawing.Point(10, 42)
        Me.ScaleLabel.AutoSize = True
        Me.ScaleLabel.Text = "Active element"
        Me.ScalePictureBox.Location = New System.Drawing.Point(110, 42)
        Me.ScalePictureBox.Size = New System.Drawing.Size(40, 18)
        Me.ScalePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ScalePictureBox.Name = "ColorActiveElementPictureBox_Tab4"
        Me.HintLabel.Location = New System.Drawing.Point(10, 64)
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Text = "Snap square"
        Me.ResultPictureBox.Location = New System.Drawing.Point(110, 64)
        Me.ResultPictureBox.Size = New System.Drawing.Size(40, 18)
        Me.ResultPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultPictureBox.Name = "ColorSnapRectanglePictureBox_Tab4"
        Me.AboutLabel.Location = New System.Drawing.Point(10, 86)
        Me.AboutLabel.AutoSize = True
        Me.AboutLabel.Text = "Zoom window"
        Me.AboutPictureBox.Location = New System.Drawing.Point(110, 86)
        Me.AboutPictureBox.Size = New System.Drawing.Size(40, 18)
        Me.AboutPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AboutPictureBox.Name = "ColorZoomWindowPictureBox_Tab4"
        Me.NoteLabel.Location = New System.Drawing.Point(10, 108)
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Text = "Cursor values"
        Me.NotePictureBox.Location = New System.Drawing.Point(110, 108)
        Me.NotePictureBox.Size = New System.Drawing.Size(40, 18)
        Me.NotePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NotePictureBox.Name = "ColorCursorValuesPictureBox_Tab4"
        Me.ResultGroup.Location = New System.Drawing.Point(770, 6)
        Me.ResultGroup.Size = New System.Drawing.Size(160, 136)
        Me.GetButton03.Location = New System.Drawing.Point(936, 6)
        Me.GetButton03.Size = New System.Drawing.Size(110, 24)
        Me.GetButton03.Text = "Restore defaults"
        Me.GetButton12.Location = New System.Drawing.Point(936, 34)
        Me.GetButton12.Size = New System.Drawing.Size(110, 24)
        Me.GetButton12.Text = "Dark colours"
        Me.GetButton13.Location = New System.Drawing.Point(936, 62)
        Me.GetButton13.Size = New System.Drawing.Size(110, 24)
        Me.GetButton13.Text = "Help"
        Me.InputGroup.Text = "Decimal places"
        Me.GetLabel17.Location = New System.Drawing.Point(10, 20)
        Me.GetLabel17.AutoSize = True
        Me.GetLabel17.Text = "Coordinates"
        Me.GetNumeric22.Location = New System.Drawing.Point(110, 20)
        Me.GetNumeric22.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric22.Name = StringTable.hu(-1870185219)
        Me.GetLabel18.Location = New System.Drawing.Point(10, 42)
        Me.GetLabel18.AutoSize = True
        Me.GetLabel18.Text = "Lengths"
        Me.GetNumeric21.Location = New System.Drawing.Point(110, 42)
        Me.GetNumeric21.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric21.Name = StringTable.hu(-1870184655)
        Me.GetLabel19.Location = New System.Drawing.Point(10, 64)
        Me.GetLabel19.AutoSize = True
        Me.GetLabel19.Text = "Displacements"
        Me.GetNumeric24.Location = New System.Drawing.Point(110, 64)
        Me.GetNumeric24.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric24.Name = StringTable.hu(-1870185426)
        Me.GetLabel20.Location = New System.Drawing.Point(10, 86)
        Me.GetLabel20.AutoSize = True
        Me.GetLabel20.Text = "Rotations"
        Me.GetNumeric25.Location = New System.Drawing.Point(110, 86)
        Me.GetNumeric25.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric25.Name = StringTable.hu(-1870184965)
        Me.InfoLabel.Location = New System.Drawing.Point(10, 108)
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Text = "Forces"
        Me.GetNumeric23.Location = New System.Drawing.Point(110, 108)
        Me.GetNumeric23.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric23.Name = StringTable.hu(-1870185396)
        Me.ModeLabel.Location = New System.Drawing.Point(10, 130)
        Me.ModeLabel.AutoSize = True
        Me.ModeLabel.Text = "Moments"
        Me.GetNumeric26.Location = New System.Drawing.Point(110, 130)
        Me.GetNumeric26.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric26.Name = StringTable.hu(-1870185148)
        Me.InputGroup.Location = New System.Drawing.Point(6, 6)
        Me.InputGroup.Size = New System.Drawing.Size(180, 158)
        Me.GetButton15.Location = New System.Drawing.Point(192, 6)
        Me.GetButton15.Size = New System.Drawing.Size(110, 24)
        Me.GetButton15.Text = "Restore defaults"
        Me.GetButton16.Location = New System.Drawing.Point(192, 34)
        Me.GetButton16.Size = New System.Drawing.Size(110, 24)
        Me.GetButton16.Text = "Help"
        Me.GetGroup28.Text = "General"
        Me.GetLabel29.Location = New System.Drawing.Point(10, 20)
        Me.GetLabel29.AutoSize = True
        Me.GetLabel29.Text = "Picture title"
        Me.GetNumeric32.Location = New System.Drawing.Point(100, 20)
        Me.GetNumeric32.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric32.Name = StringTable.hu(-1870186371)
        Me.GetLabel30.Location = New System.Drawing.Point(10, 42)
        Me.GetLabel30.AutoSize = True
        Me.GetLabel30.Text = "Axes"
        Me.GetNumeric31.Location = New System.Drawing.Point(100, 42)
        Me.GetNumeric31.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric31.Name = StringTable.hu(-1870186396)
        Me.GetGroup28.Location = New System.Drawing.Point(6, 6)
        Me.GetGroup28.Size = New System.Drawing.Size(170, 70)
        Me.GetGroup36.Text = "Model"
        Me.GetLabel38.Location = New System.Drawing.Point(10, 20)
        Me.GetLabel38.AutoSize = True
        Me.GetLabel38.Text = "Nodes"
        Me.GetNumeric37.Location = New System.Drawing.Point(110, 20)
        Me.GetNumeric37.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric37.Name = StringTable.hu(-1870186454)
        Me.GetLabel39.Location = New System.Drawing.Point(10, 42)
        Me.GetLabel39.AutoSize = True
        Me.GetLabel39.Text = "Elements"
        Me.GetNumeric40.Location = New System.Drawing.Point(110, 42)
        Me.GetNumeric40.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric40.Name = StringTable.hu(-1870186046)
        Me.GetLabel42.Location = New System.Drawing.Point(10, 64)
        Me.GetLabel42.AutoSize = True
        Me.GetLabel42.Text = "Nodal loads"
        Me.GetNumeric46.Location = New System.Drawing.Point(110, 64)
        Me.GetNumeric46.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric46.Name = StringTable.hu(-1870186073)
        Me.GetLabel44.Location = New System.Drawing.Point(10, 86)
        Me.GetLabel44.AutoSize = True
        Me.GetLabel44.Text = "Element loads"
        Me.GetNumeric43.Location = New System.Drawing.Point(110, 86)
        Me.GetNumeric43.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric43.Name = StringTable.hu(-1870185992)
        Me.GetLabel45.Location = New System.Drawing.Point(10, 108)
        Me.GetLabel45.AutoSize = True
        Me.GetLabel45.Text = "Accelerations"
        Me.GetNumeric41.Location = New System.Drawing.Point(110, 108)
        Me.GetNumeric41.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric41.Name = StringTable.hu(-1870186009)
        Me.GetGroup36.Location = New System.Drawing.Point(182, 6)
        Me.GetGroup36.Size = New System.Drawing.Size(180, 136)
        Me.GetGroup33.Text = "Diagrams"
        Me.GetLabel35.Location = New System.Drawing.Point(10, 20)
        Me.GetLabel35.AutoSize = True
        Me.GetLabel35.Text = "Nodal values"
        Me.GetNumeric34.Location = New System.Drawing.Point(140, 20)
        Me.GetNumeric34.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric34.Name = StringTable.hu(-1870186475)
        Me.GetLabel60.Location = New System.Drawing.Point(10, 42)
        Me.GetLabel60.AutoSize = True
        Me.GetLabel60.Text = "Intermediate values"
        Me.GetNumeric59.Location = New System.Drawing.Point(140, 42)
        Me.GetNumeric59.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric59.Name = StringTable.hu(-1870186054)
        Me.GetLabel62.Location = New System.Drawing.Point(10, 64)
        Me.GetLabel62.AutoSize = True
        Me.GetLabel62.Text = "Cursor positions"
        Me.LoadUpDown.Location = New System.Drawing.Point(140, 64)
        Me.LoadUpDown.Size = New System.Drawing.Size(60, 20)
        Me.LoadUpDown.Name = StringTable.hu(-1870186795)
        Me.LoadLabel.Location = New System.Drawing.Point(10, 86)
        Me.LoadLabel.AutoSize = True
        Me.LoadLabel.Text = "Cursor values"
        Me.GetNumeric61.Location = New System.Drawing.Point(140, 86)
        Me.GetNumeric61.Size = New System.Drawing.Size(60, 20)
        Me.GetNumeric61.Name = StringTable.hu(-1870186236)
        Me.GetGroup33.Location = New System.Drawing.Point(368, 6)
        Me.GetGroup33.Size = New System.Drawing.Size(210, 114)
        Me.GetGroup58.Text = "Forces"
        Me.LengthLabel.Location = New System.Drawing.Point(10, 20)
        Me.LengthLabel.AutoSize = True
        Me.LengthLabel.Text = "Support reactions"
        Me.LengthUpDown.Location = New System.Drawing.Point(140, 20)
        Me.LengthUpDown.Size = New System.Drawing.Size(60, 20)
        Me.LengthUpDown.Name = StringTable.hu(-1870186152)
        Me.SupportLabel.Location = New System.Drawing.Point(10, 42)
        Me.SupportLabel.AutoSize = True
        Me.SupportLabel.Text = "Element end forces"
        Me.SupportUpDown.Location = New System.Drawing.Point(140, 42)
        Me.SupportUpDown.Size = New System.Drawing.Size(60, 20)
        Me.SupportUpDown.Name = StringTable.hu(-1870186754)
        Me.WidthLabel.Location = New System.Drawing.Point(10, 64)
        Me.WidthLabel.AutoSize = True
        Me.WidthLabel.Text = "Equilibrium"
        Me.WidthUpDown.Location = New System.Drawing.Point(140, 64)
        Me.WidthUpDown.Size = New System.Drawing.Size(60, 20)
        Me.WidthUpDown.Name = StringTable.hu(-1870186208)
        Me.GetGroup58.Location = New System.Drawing.Point(584, 6)
        Me.GetGroup58.Size = New System.Drawing.Size(210, 92)
        Me.GetButton47.Location = New System.Drawing.Point(800, 6)
        Me.GetButton47.Size = New System.Drawing.Size(110, 24)
        Me.GetButton47.Text = "Restore defaults"
        Me.ApplyButton.Location = New System.Drawing.Point(800, 34)
        Me.ApplyButton.Size = New System.Drawing.Size(110, 24)
        Me.ApplyButton.Text = "Help"
        Me.GetGroup54.Text = "Element end forces"
        Me.GetRadio56.Location = New System.Drawing.Point(10, 20)
        Me.GetRadio56.AutoSize = True
        Me.GetRadio56.Text = "As diagrams"
        Me.GetRadio57.Location = New System.Drawing.Point(10, 42)
        Me.GetRadio57.AutoSize = True
        Me.GetRadio57.Text = "As arrows"
        Me.GetGroup54.Location = New System.Drawing.Point(6, 6)
        Me.GetGroup54.Size = New System.Drawing.Size(125, 70)
        Me.GetGroup51.Text = "Analysis report"
        Me.GetRadio52.Location = New System.Drawing.Point(10, 20)
        Me.GetRadio52.AutoSize = True
        Me.GetRadio52.Text = "In colour"
        Me.GetRadio53.Location = New System.Drawing.Point(10, 42)
        Me.GetRadio53.AutoSize = True
        Me.GetRadio53.Text = "In black and white"
        Me.GetGroup51.Location = New System.Drawing.Point(137, 6)
        Me.GetGroup51.Size = New System.Drawing.Size(174, 70)
        Me.GetButton49.Location = New System.Drawing.Point(317, 6)
        Me.GetButton49.Size = New System.Drawing.Size(110, 24)
        Me.GetButton49.Text = "Restore defaults"
        Me.GetButton50.Location = New System.Drawing.Point(317, 34)
        Me.GetButton50.Size = New System.Drawing.Size(110, 24)
        Me.GetButton50.Text = "Help"
        Me.GetNumeric22.Maximum = 10
        Me.GetNumeric21.Maximum = 10
        Me.GetNumeric24.Maximum = 10
        Me.GetNumeric25.Maximum = 10
        Me.GetNumeric23.Maximum = 10
        Me.GetNumeric26.Maximum = 10
        Me.GetNumeric32.Minimum = 1
        Me.GetNumeric31.Minimum = 1
        Me.GetNumeric37.Minimum = 1
        Me.GetNumeric40.Minimum = 1
        Me.GetNumeric46.Minimum = 1
        Me.GetNumeric43.Minimum = 1
        Me.GetNumeric41.Minimum = 1
        Me.GetNumeric34.Minimum = 1
        Me.GetNumeric59.Minimum = 1
        Me.LoadUpDown.Minimum = 1
        Me.GetNumeric61.Minimum = 1
        Me.LengthUpDown.Minimum = 1
        Me.SupportUpDown.Minimum = 1
        Me.WidthUpDown.Minimum = 1
        Me.MenuItem01.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem02, Me.MenuItem03, Me.MenuItem04, Me.MenuItem05, Me.Separator01, Me.MenuItem06, Me.GetMenuItem1, Me.GetMenuItem2, Me.Separator02, Me.MenuItem07})
        Me.MenuItem08.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem09, Me.MenuItem10, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem11, Me.GetSeparator2, Me.GetMenuItem3, Me.GetSeparator3, Me.MenuItem15})
        Me.MenuItem16.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem17, Me.Separator03, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21, Me.GetMenuItem12})
        Me.GetMenuItem11.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem22, Me.Separator04, Me.MenuItem23, Me.Separator05, Me.MenuItem26, Me.OpenMenuItem})
        Me.MenuItem25.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.ContactMenuItem, Me.GetSeparator4, Me.MenuItem24})
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem01, Me.MenuItem08, Me.MenuItem16, Me.GetMenuItem11, Me.MenuItem25})
        Me.ToolStrip01.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton01, Me.ToolButton02, Me.ToolButton03, Me.Separator06, Me.ToolButton04, Me.ToolButton05, Me.ToolButton06, Me.GetSeparator5, Me.GetToolButton1, Me.GetToolButton2, Me.GetSeparator1, Me.ToolButton07, Me.ToolButton08, Me.GetToolButton3, Me.Separator07, Me.ToolButton09, Me.ToolButton10, Me.ToolButton12, Me.ToolButton13, Me.ToolButton14, Me.ToolButton11, Me.Separator08, Me.ToolButton20, Me.Separator09, Me.ToolButton15, Me.ToolButton16, Me.ToolButton17, Me.ToolButton18, Me.ToolButton19, Me.ToolButton21, Me.Separator10, Me.GetToolButton4})
        Me.StatusStrip01.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetStatusLabel1, Me.GetStatusLabel2, Me.GetStatusLabel3, Me.GetStatusLabel4, Me.StatusLabel01, Me.StatusLabel02})
        Me.GetContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveMenuItem, Me.SaveAsMenuItem, Me.ExitMenuItem, Me.EditMenuItem, Me.UndoMenuItem, Me.RedoMenuItem, Me.MenuSeparator, Me.ViewMenuItem, Me.ZoomMenuItem, Me.FitMenuItem, Me.GridMenuItem, Me.HelpMenuItem, Me.AboutMenuItem, Me.UpdateMenuItem})
        Me.GetContextMenu2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem4, Me.GetMenuItem5, Me.GetMenuItem6, Me.GetSeparator7, Me.GetMenuItem7, Me.GetMenuItem8, Me.GetSeparator8, Me.GetMenuItem9, Me.GetSeparator9, Me.GetMenuItem10})
        Me.GetSplitContainer1.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetLabel1, Me.Button01, Me.Button02, Me.GetButton6, Me.GetPictureBox1})
        Me.GetSplitContainer1.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetTabControl1})
        Me.GetTabControl1.TabPages.AddRange(New System.Windows.Forms.TabPage() {Me.GetTabPage1, Me.GetTabPage2, Me.GetTabPage01, Me.GetTabPage02, Me.GetTab14, Me.GetTab27, Me.GetTab48})
        Me.GetGroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetCheckBox1, Me.GetCheckBox2, Me.GetLabel2, Me.GetTextBox1})
        Me.GetGroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetCheckBox3, Me.GetCheckBox4, Me.GetLabel3, Me.GetTextBox2})
        Me.GetTabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetGroupBox1, Me.GetGroupBox2, Me.AutoSaveCheckBox, Me.GetButton8, Me.GetButton9})
        Me.GetGroupBox03.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetCheckBox18, Me.GetCheckBox17, Me.GetCheckBox16, Me.GetCheckBox15, Me.GetCheckBox14, Me.GetCheckBox13})
        Me.GetGroupBox02.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetCheckBox12, Me.GetCheckBox11, Me.GetCheckBox10, Me.GetCheckBox09, Me.GetCheckBox08, Me.GetCheckBox07, Me.GetCheckBox06})
        Me.GetGroupBox01.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetCheckBox05, Me.GetCheckBox03, Me.GetCheckBox04, Me.GetCheckBox02, Me.GetRadioButton1, Me.GetRadioButton2})
        Me.GetGroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetCheckBox01, Me.GetCheckBox5})
        Me.GetTabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetGroupBox03, Me.GetGroupBox02, Me.GetGroupBox01, Me.GetGroupBox3, Me.GetButton10, Me.GetButton11})
        Me.GetGroupBox08.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetCheckBox22, Me.ShowGridCheckBox, Me.ShowNodesCheckBox, Me.GetCheckBox21, Me.GetCheckBox20, Me.GetCheckBox19})
        Me.GetGroupBox04.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetRadioButton02, Me.GetRadioButton01, Me.GetPictureBox01})
        Me.GetGroupBox07.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetRadioButton08, Me.GetRadioButton07, Me.GetPictureBox04})
        Me.GetGroupBox06.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetRadioButton06, Me.GetRadioButton05, Me.GetPictureBox03})
        Me.GetGroupBox05.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetRadioButton04, Me.GetRadioButton03, Me.GetPictureBox02})
        Me.GetTabPage01.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetGroupBox08, Me.GetGroupBox04, Me.GetGroupBox07, Me.GetGroupBox06, Me.GetGroupBox05, Me.GetButton01, Me.GetButton02})
        Me.GetGroup5.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetLabel7, Me.GetPicture6, Me.GetLabel8, Me.GetPicture10, Me.GetLabel9, Me.GetPicture11})
        Me.GetGroupBox10.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetLabel07, Me.GetPictureBox09, Me.GetLabel08, Me.GetPicture2, Me.GetLabel09, Me.GetPicture3, Me.GetLabel10, Me.GetPicture4, Me.GetLabel11, Me.GetPictureBox08})
        Me.GetGroupBox09.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetLabel03, Me.GetPictureBox05, Me.GetLabel04, Me.GetPictureBox06, Me.GetLabel05, Me.GetPictureBox07, Me.GetLabel06, Me.GetNumericUpDown03, Me.GetLabel01, Me.GetNumericUpDown02, Me.GetLabel02, Me.GetNumericUpDown01})
        Me.OutputGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.CaptionLabel, Me.DiagramPictureBox, Me.TitleLabel, Me.TitlePictureBox, Me.OutputLabel, Me.OutputChartBox, Me.GetLabel12, Me.OutputPictureBox})
        Me.ResultGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.UnitLabel, Me.ExportPictureBox, Me.ScaleLabel, Me.ScalePictureBox, Me.HintLabel, Me.ResultPictureBox, Me.AboutLabel, Me.AboutPictureBox, Me.NoteLabel, Me.NotePictureBox})
        Me.GetTabPage02.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetGroup5, Me.GetGroupBox10, Me.GetGroupBox09, Me.OutputGroup, Me.ResultGroup, Me.GetButton03, Me.GetButton12, Me.GetButton13})
        Me.InputGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetLabel17, Me.GetNumeric22, Me.GetLabel18, Me.GetNumeric21, Me.GetLabel19, Me.GetNumeric24, Me.GetLabel20, Me.GetNumeric25, Me.InfoLabel, Me.GetNumeric23, Me.ModeLabel, Me.GetNumeric26})
        Me.GetTab14.Controls.AddRange(New System.Windows.Forms.Control() {Me.InputGroup, Me.GetButton15, Me.GetButton16})
        Me.GetGroup28.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetLabel29, Me.GetNumeric32, Me.GetLabel30, Me.GetNumeric31})
        Me.GetGroup36.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetLabel38, Me.GetNumeric37, Me.GetLabel39, Me.GetNumeric40, Me.GetLabel42, Me.GetNumeric46, Me.GetLabel44, Me.GetNumeric43, Me.GetLabel45, Me.GetNumeric41})
        Me.GetGroup33.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetLabel35, Me.GetNumeric34, Me.GetLabel60, Me.GetNumeric59, Me.GetLabel62, Me.LoadUpDown, Me.LoadLabel, Me.GetNumeric61})
        Me.GetGroup58.Controls.AddRange(New System.Windows.Forms.Control() {Me.LengthLabel, Me.LengthUpDown, Me.SupportLabel, Me.SupportUpDown, Me.WidthLabel, Me.WidthUpDown})
        Me.GetTab27.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetGroup28, Me.GetGroup36, Me.GetGroup33, Me.GetGroup58, Me.GetButton47, Me.ApplyButton})
        Me.GetGroup54.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetRadio56, Me.GetRadio57})
        Me.GetGroup51.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetRadio52, Me.GetRadio53})
        Me.GetTab48.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetGroup54, Me.GetGroup51, Me.GetButton49, Me.GetButton50})
        Me.GetSplitContainer1.Panel2Collapsed = True
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.GetSplitContainer1)
        Me.Controls.Add(Me.ToolStrip01)
        Me.Controls.Add(Me.StatusStrip01)
        Me.Controls.Add(Me.MainMenu)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MainMenu
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
