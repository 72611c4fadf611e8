' Settings dialog form whose designer half declares the controls for the General, Model, Colors,
' NVM Diagrams, Decimals and Results tabs. The constructor builds the controls through
' InitializeComponent and only then hooks one shared Setting_ValueChanged handler to nine
' NumericUpDown boxes, so that handler sees only changes made after the bindings are set up.
' GetMessageHost gives other members one fixed label for notices, and Dispose releases the
' designer's component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters: the base Form is built first, then InitializeComponent creates every
    ''' control, and only then can the loop reference them. Moving the loop above
    ''' InitializeComponent would make AddHandler act on Nothing and throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        ' Runs the Form constructor, so the window and its handle machinery exist before any child
        ' control is added.
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Added here rather than with Handles, so that it runs after the bindings InitializeComponent
        ' made have written a box's new value into My.Settings.
        For Each numberBox As NumericUpDown In {TransparencyAxialForce, TransparencyShearForce, TransparencyBendingMoment,
                diagramsCut, diagramsNormal, numDecimalsDisplacement, numDecimalsRotation, btnLengthDec, numDecimalsMoment}
            ' All nine boxes share one handler, which receives the changed box as sender. That is
            ' the only way it can tell them apart. Each box is subscribed once per form instance,
            ' so one user change to, say, diagramsCut raises exactly one call. Value changes made
            ' inside InitializeComponent happen before this line and never reach the handler.
            AddHandler numberBox.ValueChanged, AddressOf Setting_ValueChanged
        Next
    End Sub

    ''' <summary>The label that the form's notices are shown on.</summary>
    Private Function GetMessageHost() As Label
        ' Returns the label itself rather than its text, so every notice lands on the same
        ' control; moving notices elsewhere needs only this line changed.
        Return labelStatusBar
    End Function

    'Overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False (the finalizer path), managed components must not be
            ' touched, so only the base call runs. The container is Nothing when the designer
            ' created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Lets the Form release its window handle and child controls after the container has
            ' been cleaned up.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The TabControl holds the tab pages declared below. WithEvents on each control lets handlers
    ''' attach with Handles clauses.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbpModel As System.Windows.Forms.TabPage
    Friend WithEvents tbpColors As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The check boxes grouped under nodes, elements and loads each switch one kind of model
    ''' annotation on or off.
    ''' </summary>
    Friend WithEvents grpNodes As System.Windows.Forms.GroupBox
    Friend WithEvents chkNodesNUM As System.Windows.Forms.CheckBox
    Friend WithEvents chkNodes As System.Windows.Forms.CheckBox
    Friend WithEvents chkCoordinates As System.Windows.Forms.CheckBox
    Friend WithEvents chkConstraints As System.Windows.Forms.CheckBox
    Friend WithEvents grpElements As System.Windows.Forms.GroupBox
    Friend WithEvents chkOrientation As System.Windows.Forms.CheckBox
    Friend WithEvents chkHinges As System.Windows.Forms.CheckBox
    Friend WithEvents chkElementsNUM As System.Windows.Forms.CheckBox
    Friend WithEvents chkElements As System.Windows.Forms.CheckBox
    Friend WithEvents chkLength As System.Windows.Forms.CheckBox
    Friend WithEvents chkSection As System.Windows.Forms.CheckBox
    Friend WithEvents chkMaterial As System.Windows.Forms.CheckBox
    Friend WithEvents chkSprings As System.Windows.Forms.CheckBox
    Friend WithEvents grpLoads As System.Windows.Forms.GroupBox
    Friend WithEvents chkElementalLoadValues As System.Windows.Forms.CheckBox
    Friend WithEvents chkNodalLoadValues As System.Windows.Forms.CheckBox
    Friend WithEvents chkElementalLoads As System.Windows.Forms.CheckBox
    Friend WithEvents chkNodalLoads As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Colors are shown as label and picture box pairs, one pair per drawn item, from background
    ''' and axes through to the force and moment diagrams.
    ''' </summary>
    Friend WithEvents lblBackgroundColor As System.Windows.Forms.Label
    Friend WithEvents picBackgroundColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblAxesColor As System.Windows.Forms.Label
    Friend WithEvents picAxesColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblElementsColor As System.Windows.Forms.Label
    Friend WithEvents picElementsColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblGridColor As System.Windows.Forms.Label
    Friend WithEvents picGridColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblDeformationColor As System.Windows.Forms.Label
    Friend WithEvents picDeformationColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblElementalLoadsColor As System.Windows.Forms.Label
    Friend WithEvents picElementalLoadsColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblNodalLoadsColor As System.Windows.Forms.Label
    Friend WithEvents picNodalLoadsColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblNodesColor As System.Windows.Forms.Label
    Friend WithEvents picNodesColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblAxialForceColor As System.Windows.Forms.Label
    Friend WithEvents picAxialForceColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblShearForceColor As System.Windows.Forms.Label
    Friend WithEvents picShearForceColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblBendingMomentColor As System.Windows.Forms.Label
    Friend WithEvents picBendingMomentColor As System.Windows.Forms.PictureBox
    Friend WithEvents chkSpringValues As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Tab page holding the decimal-place boxes that follow.
    ''' </summary>
    Friend WithEvents tbpDecimals As System.Windows.Forms.TabPage
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblDecimalsLength As System.Windows.Forms.Label
    ''' <summary>
    ''' Each NumericUpDown here sets a decimal-place count for one kind of quantity, with the label
    ''' beside it naming the quantity.
    ''' </summary>
    Friend WithEvents nudDecimalsLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDecimalsForce As System.Windows.Forms.Label
    Friend WithEvents nudDecimalsForce As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDecimalsMoment As System.Windows.Forms.Label
    Friend WithEvents nudDecimalsMoment As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDecimalsRotation As System.Windows.Forms.Label
    Friend WithEvents nudDecimalsRotation As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDecimalsDisplacement As System.Windows.Forms.Label
    Friend WithEvents nudDecimalsDisplacement As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDecimalsCoordinate As System.Windows.Forms.Label
    Friend WithEvents nudDecimalsCoordinate As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Generically named labels and group boxes carry only layout text and frames.
    ''' </summary>
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Label declared for messages to the user on this form.
    ''' </summary>
    Friend WithEvents lblUserMessage As System.Windows.Forms.Label
    ''' <summary>
    ''' Restore and theme buttons; the per-tab restore buttons appear further down.
    ''' </summary>
    Friend WithEvents cmdRestoreDefaultsColors As System.Windows.Forms.Button
    Friend WithEvents cmdDarkTheme As System.Windows.Forms.Button
    Friend WithEvents cmdRestoreAllDefaults As System.Windows.Forms.Button
    Friend WithEvents tbpGeneral As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Snap and grid controls for the General tab. The snap size and grid size are typed as free
    ''' text into text boxes, not picked from NumericUpDown boxes.
    ''' </summary>
    Friend WithEvents chkSnapToNode As System.Windows.Forms.CheckBox
    Friend WithEvents chkSnapMode As System.Windows.Forms.CheckBox
    Friend WithEvents txtSnapSize As System.Windows.Forms.TextBox
    Friend WithEvents chkGrid As System.Windows.Forms.CheckBox
    Friend WithEvents chkAxes As System.Windows.Forms.CheckBox
    Friend WithEvents txtGridSize As System.Windows.Forms.TextBox
    ''' <summary>
    ''' An ErrorProvider shows an error icon with a tooltip next to whichever control it is set on,
    ''' so it is the place to flag invalid text such as a bad grid or snap size.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' Button that closes the settings form.
    ''' </summary>
    Friend WithEvents cmdExitSettings As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbpNVMDiagrams As System.Windows.Forms.TabPage
    Friend WithEvents grpDiagrams As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Check boxes that choose how diagrams are drawn: fill, lines, intermediate values and nodal
    ''' values.
    ''' </summary>
    Friend WithEvents chkDiagramsFill As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiagramsLines As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiagramsIntermediateValues As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiagramsNodalValues As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A HelpProvider attaches help strings or help topics to controls, which are shown when F1 is
    ''' pressed on them.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    ''' <summary>
    ''' Fill transparency for the axial, bending moment and shear diagrams, each with its own label.
    ''' </summary>
    Friend WithEvents nudAxialFillTransparency As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudBendingMomentFillTransparency As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudShearFillTransparency As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Acceleration vector display switches and its color pair.
    ''' </summary>
    Friend WithEvents chkAccelerationValues As System.Windows.Forms.CheckBox
    Friend WithEvents chkAccelerationVector As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAccelerationColor As System.Windows.Forms.Label
    Friend WithEvents picAccelerationColor As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The radio buttons come in pairs, one pair per sign convention: axial, shear, moment,
    ''' positive direction and RTF colors. Within a container, WinForms keeps only one radio button
    ''' checked.
    ''' </summary>
    Friend WithEvents rbAxialPositiveInCompression As System.Windows.Forms.RadioButton
    Friend WithEvents rbAxialPositiveInTension As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents rbShearPositiveCounterClockwise As System.Windows.Forms.RadioButton
    Friend WithEvents rbShearPositiveClockwise As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents rbMomentPositiveTopFiberTension As System.Windows.Forms.RadioButton
    Friend WithEvents rbMomentPositiveBottomFiberTension As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Picture boxes that can show an image for the chosen sign convention.
    ''' </summary>
    Friend WithEvents picAxialPositive As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents rbPositiveDirectionTopFiber As System.Windows.Forms.RadioButton
    Friend WithEvents rbPositiveDirectionBottomFiber As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' An ImageList holds images by index or key. This one sits beside the positive-diagram picture
    ''' boxes, and a second one follows for positive direction.
    ''' </summary>
    Friend WithEvents iltPositiveDiagrams As System.Windows.Forms.ImageList
    Friend WithEvents picShearPositive As System.Windows.Forms.PictureBox
    Friend WithEvents PicBendingMomentPositive As System.Windows.Forms.PictureBox
    Friend WithEvents iltPositiveDirection As System.Windows.Forms.ImageList
    Friend WithEvents picPositiveDirection As System.Windows.Forms.PictureBox
    Friend WithEvents tbpResults As System.Windows.Forms.TabPage
    ''' <summary>
    ''' These two radio buttons choose whether positive results are shown as diagrams or as local
    ''' axes.
    ''' </summary>
    Friend WithEvents rbPositiveAsDiagrams As System.Windows.Forms.RadioButton
    Friend WithEvents rbPositiveAsLocalAxes As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Check box that controls whether the program may check for updates.
    ''' </summary>
    Friend WithEvents chkAllowToCheckForUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents rbRTFUseColors As System.Windows.Forms.RadioButton
    Friend WithEvents rbRTFUseBlackAndWhite As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' One restore-defaults button per tab, in addition to the colors-only and all-defaults buttons
    ''' above.
    ''' </summary>
    Friend WithEvents cmdRestoreDefaultsGeneral As System.Windows.Forms.Button
    Friend WithEvents cmdRestoreDefaultsModel As System.Windows.Forms.Button
    Friend WithEvents cmdRestoreDefaultsNVMDiagrams As System.Windows.Forms.Button
    Friend WithEvents cmdRestoreDefaultsDecimals As System.Windows.Forms.Button
    Friend WithEvents cmdRestoreDefaultsResults As System.Windows.Forms.Button
    ''' <summary>
    ''' Six help buttons, numbered rather than named by tab.
    ''' </summary>
    Friend WithEvents cmdHelp1 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp2 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp3 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp4 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp5 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp6 As System.Windows.Forms.Button

    ''' <summary>
    ''' Starts True for every new form instance. It is Public and writable, so code outside the form
    ''' can read or reset it.
    ''' </summary>
    Public JustLoadedForm As Boolean = True
End Class
