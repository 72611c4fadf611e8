' Main application window, declared as a designer-generated partial form whose fields hold every
' child control plus the canvas drawing and mouse-interaction state. Construction runs in a fixed
' order. The public DoNotUpdateSettingsFromControls flag is raised, InitializeComponent builds the
' controls, ApplySettingsToControls(0) copies stored settings into them, and only then is the flag
' lowered. The constructor then posts an information notification through StatusNotifier and sets
' AppState.Title from the application title. Dispose releases the designer component container
' before handing off to the base Form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-owned components. It can be Nothing, which is why Dispose tests it
    ''' before releasing it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The designer-created controls from here down to _toolStripMenuItem54 are plain Private
    ''' fields, not WithEvents, so no Handles clause can bind to them and any event wiring has to go
    ''' through AddHandler. Each field is Nothing until InitializeComponent assigns it, so
    ''' constructor code that touches a control must stay below that call.
    ''' </summary>
    Private _toolStripMenuItem1 As ToolStripMenuItem
    Private _toolStripMenuItem2 As ToolStripMenuItem
    Private _toolStripMenuItem3 As ToolStripMenuItem
    Private _toolStripMenuItem4 As ToolStripMenuItem
    Private _toolStripMenuItem5 As ToolStripMenuItem
    Private _toolStripSeparator1 As ToolStripSeparator
    Private _toolStripMenuItem6 As ToolStripMenuItem
    Private _toolStripSeparator2 As ToolStripSeparator
    Private _toolStripMenuItem7 As ToolStripMenuItem
    Private _toolStripMenuItem8 As ToolStripMenuItem
    Private _toolStripMenuItem9 As ToolStripMenuItem
    Private _toolStripMenuItem10 As ToolStripMenuItem
    Private _toolStripMenuItem11 As ToolStripMenuItem
    Private _toolStripMenuItem12 As ToolStripMenuItem
    Private _toolStripMenuItem13 As ToolStripMenuItem
    Private _toolStripMenuItem14 As ToolStripMenuItem
    Private _toolStripMenuItem15 As ToolStripMenuItem
    Private _toolStripMenuItem16 As ToolStripMenuItem
    Private _toolStripMenuItem17 As ToolStripMenuItem
    Private _toolStripSeparator3 As ToolStripSeparator
    Private _toolStripMenuItem18 As ToolStripMenuItem
    Private _toolStripMenuItem19 As ToolStripMenuItem
    Private _toolStripMenuItem20 As ToolStripMenuItem
    Private _toolStripMenuItem21 As ToolStripMenuItem
    Private _toolStripSeparator4 As ToolStripSeparator
    Private _toolStripMenuItem22 As ToolStripMenuItem
    Private _toolStripMenuItem23 As ToolStripMenuItem
    Private _toolStripMenuItem24 As ToolStripMenuItem
    Private _toolStripMenuItem25 As ToolStripMenuItem
    Private _toolStripSeparator5 As ToolStripSeparator
    Private _toolStripMenuItem26 As ToolStripMenuItem
    Private _mainToolStrip As ToolStrip
    Private _toolStripButton1 As ToolStripButton
    Private _toolStripButton2 As ToolStripButton
    Private _toolStripButton3 As ToolStripButton
    Private _toolStripSeparator6 As ToolStripSeparator
    Private _toolStripButton4 As ToolStripButton
    Private _toolStripButton5 As ToolStripButton
    Private _toolStripButton6 As ToolStripButton
    Private _toolStripButton7 As ToolStripButton
    Private _toolStripButton8 As ToolStripButton
    Private _toolStripSeparator7 As ToolStripSeparator
    Private _toolStripButton9 As ToolStripButton
    Private _toolStripButton10 As ToolStripButton
    Private _toolStripButton11 As ToolStripButton
    Private _toolStripButton12 As ToolStripButton
    Private _toolStripSeparator8 As ToolStripSeparator
    Private _toolStripButton13 As ToolStripButton
    Private _toolStripButton14 As ToolStripButton
    Private _toolStripSeparator9 As ToolStripSeparator
    Private _toolStripButton15 As ToolStripButton
    Private _toolStripButton16 As ToolStripButton
    Private _toolStripButton17 As ToolStripButton
    Private _toolStripButton18 As ToolStripButton
    Private _toolStripButton19 As ToolStripButton
    Private _toolStripSeparator10 As ToolStripSeparator
    Private _toolStripButton20 As ToolStripButton
    Private _toolStripSeparator11 As ToolStripSeparator
    Private _toolStripButton21 As ToolStripButton
    Private _statusBar As StatusStrip
    Private _openFileDialog As OpenFileDialog
    Private _button1 As Button
    Private _button2 As Button
    Private _toolStripSeparator12 As ToolStripSeparator
    Private _imageList As ImageList
    Private _toolStripStatusLabel1 As ToolStripStatusLabel
    Private _toolStripStatusLabel2 As ToolStripStatusLabel
    Private _label1 As Label
    Private _toolStripStatusLabel3 As ToolStripStatusLabel
    Private _toolStripStatusLabel4 As ToolStripStatusLabel
    Private _toolStripButton22 As ToolStripButton
    Private _toolStripButton23 As ToolStripButton
    Private _toolStripSeparator13 As ToolStripSeparator
    Private _toolStripMenuItem27 As ToolStripMenuItem
    Private _button3 As Button
    Private _button4 As Button
    Private _button5 As Button
    Private _toolStripStatusLabel5 As ToolStripStatusLabel
    Private _pictureBox1 As PictureBox
    Private _toolStripStatusLabel6 As ToolStripStatusLabel
    Private _toolStripMenuItem28 As ToolStripMenuItem
    Private _toolStripSeparator14 As ToolStripSeparator
    Private _errorProvider As ErrorProvider
    Private _label2 As Label
    Private _contextMenuStrip1 As ContextMenuStrip
    Private _button6 As Button
    Private _toolStripButton24 As ToolStripButton
    Private _toolStripSeparator15 As ToolStripSeparator
    Private _toolStripSeparator16 As ToolStripSeparator
    Private _toolStripSeparator17 As ToolStripSeparator
    Private _toolStripMenuItem29 As ToolStripMenuItem
    Private _toolStripSeparator18 As ToolStripSeparator
    Private _helpProvider As HelpProvider
    Private _contextMenuStrip2 As ContextMenuStrip
    Private _toolStripMenuItem30 As ToolStripMenuItem
    Private _toolStripMenuItem31 As ToolStripMenuItem
    Private _toolStripMenuItem32 As ToolStripMenuItem
    Private _toolStripMenuItem33 As ToolStripMenuItem
    Private _toolStripMenuItem34 As ToolStripMenuItem
    Private _toolStripSeparator19 As ToolStripSeparator
    Private _toolStripSeparator20 As ToolStripSeparator
    Private _toolStripMenuItem35 As ToolStripMenuItem
    Private _toolStripMenuItem36 As ToolStripMenuItem
    Private _toolStripSeparator21 As ToolStripSeparator
    Private _toolTip As ToolTip
    Private _toolStripMenuItem37 As ToolStripMenuItem
    Private _button7 As Button
    Private _toolStripButton25 As ToolStripButton
    Private _toolStripMenuItem38 As ToolStripMenuItem
    Private _splitContainer As SplitContainer
    Private _button8 As Button
    Private _button9 As Button
    Private _groupBox1 As GroupBox
    Private _checkBox1 As CheckBox
    Private _checkBox2 As CheckBox
    Private _textBox1 As TextBox
    Private _label3 As Label
    Private _groupBox2 As GroupBox
    Private _checkBox3 As CheckBox
    Private _checkBox4 As CheckBox
    Private _textBox2 As TextBox
    Private _label4 As Label
    Private _tabControl1 As TabControl
    Private _tabPage1 As TabPage
    Private _button10 As Button
    Private _button11 As Button
    Private _tabPage2 As TabPage
    Private _radioButton1 As RadioButton
    Private _radioButton2 As RadioButton
    Private _button12 As Button
    Private _button13 As Button
    Private _groupBox3 As GroupBox
    Private _checkBox5 As CheckBox
    Private _checkBox6 As CheckBox
    Private _groupBox4 As GroupBox
    Private _checkBox7 As CheckBox
    Private _checkBox8 As CheckBox
    Private _checkBox9 As CheckBox
    Private _checkBox10 As CheckBox
    Private _groupBox5 As GroupBox
    Private _checkBox11 As CheckBox
    Private _checkBox12 As CheckBox
    Private _checkBox13 As CheckBox
    Private _checkBox14 As CheckBox
    Private _checkBox15 As CheckBox
    Private _checkBox16 As CheckBox
    Private _checkBox17 As CheckBox
    Private _groupBox6 As GroupBox
    Private _checkBox18 As CheckBox
    Private _checkBox19 As CheckBox
    Private _checkBox20 As CheckBox
    Private _checkBox21 As CheckBox
    Private _checkBox22 As CheckBox
    Private _checkBox23 As CheckBox
    Private _tabPage3 As TabPage
    Private _button14 As Button
    Private _button15 As Button
    Private _groupBox7 As GroupBox
    Private _pictureBox2 As PictureBox
    Private _radioButton3 As RadioButton
    Private _radioButton4 As RadioButton
    Private _groupBox8 As GroupBox
    Private _pictureBox3 As PictureBox
    Private _radioButton5 As RadioButton
    Private _radioButton6 As RadioButton
    Private _groupBox9 As GroupBox
    Private _pictureBox4 As PictureBox
    Private _radioButton7 As RadioButton
    Private _radioButton8 As RadioButton
    Private _groupBox10 As GroupBox
    Private _pictureBox5 As PictureBox
    Private _radioButton9 As RadioButton
    Private _radioButton10 As RadioButton
    Private _groupBox11 As GroupBox
    Private _checkBox24 As CheckBox
    Private _checkBox25 As CheckBox
    Private _checkBox26 As CheckBox
    Private _checkBox27 As CheckBox
    Private _tabPage4 As TabPage
    Private _button16 As Button
    Private _groupBox12 As GroupBox
    Private _numericUpDown1 As NumericUpDown
    Private _label5 As Label
    Private _numericUpDown2 As NumericUpDown
    Private _label6 As Label
    Private _numericUpDown3 As NumericUpDown
    Private _pictureBox6 As PictureBox
    Private _label7 As Label
    Private _label8 As Label
    Private _label9 As Label
    Private _label10 As Label
    Private _pictureBox7 As PictureBox
    Private _pictureBox8 As PictureBox
    Private _groupBox13 As GroupBox
    Private _label11 As Label
    Private _pictureBox9 As PictureBox
    Private _pictureBox10 As PictureBox
    Private _label12 As Label
    Private _label13 As Label
    Private _label14 As Label
    Private _label15 As Label
    Private _pictureBox11 As PictureBox
    Private _pictureBox12 As PictureBox
    Private _pictureBox13 As PictureBox
    Private _groupBox14 As GroupBox
    Private _pictureBox14 As PictureBox
    Private _label16 As Label
    Private _label17 As Label
    Private _label18 As Label
    Private _pictureBox15 As PictureBox
    Private _pictureBox16 As PictureBox
    Private _button17 As Button
    Private _button18 As Button
    Private _tabPage5 As TabPage
    Private _button19 As Button
    Private _button20 As Button
    Private _label19 As Label
    Private _label20 As Label
    Private _label21 As Label
    Private _label22 As Label
    Private _numericUpDown4 As NumericUpDown
    Private _numericUpDown5 As NumericUpDown
    Private _numericUpDown6 As NumericUpDown
    Private _numericUpDown7 As NumericUpDown
    Private _numericUpDown8 As NumericUpDown
    Private _numericUpDown9 As NumericUpDown
    Private _tabPage6 As TabPage
    Private _groupBox15 As GroupBox
    Private _label23 As Label
    Private _label24 As Label
    Private _numericUpDown10 As NumericUpDown
    Private _numericUpDown11 As NumericUpDown
    Private _groupBox16 As GroupBox
    Private _numericUpDown12 As NumericUpDown
    Private _label25 As Label
    Private _groupBox17 As GroupBox
    Private _numericUpDown13 As NumericUpDown
    Private _label26 As Label
    Private _label27 As Label
    Private _numericUpDown14 As NumericUpDown
    Private _numericUpDown15 As NumericUpDown
    Private _label28 As Label
    Private _numericUpDown16 As NumericUpDown
    Private _label29 As Label
    Private _label30 As Label
    Private _numericUpDown17 As NumericUpDown
    Private _button21 As Button
    Private _tabPage7 As TabPage
    Private _button22 As Button
    Private _button23 As Button
    Private _groupBox18 As GroupBox
    Private _radioButton11 As RadioButton
    Private _radioButton12 As RadioButton
    Private _groupBox19 As GroupBox
    Private _label31 As Label
    Private _radioButton13 As RadioButton
    Private _radioButton14 As RadioButton
    Private _groupBox20 As GroupBox
    Private _numericUpDown18 As NumericUpDown
    Private _label32 As Label
    Private _numericUpDown19 As NumericUpDown
    Private _label33 As Label
    Private _numericUpDown20 As NumericUpDown
    Private _label34 As Label
    Private _numericUpDown21 As NumericUpDown
    Private _label35 As Label
    Private _numericUpDown22 As NumericUpDown
    Private _label36 As Label
    Private _numericUpDown23 As NumericUpDown
    Private _label37 As Label
    Private _button24 As Button
    Private _checkBox28 As CheckBox
    Private _checkBox29 As CheckBox
    Private _imageList2 As ImageList
    Private _imageList3 As ImageList
    Private _groupBox21 As GroupBox
    Private _pictureBox17 As PictureBox
    Private _label38 As Label
    Private _groupBox22 As GroupBox
    Private _pictureBox18 As PictureBox
    Private _label39 As Label
    Private _pictureBox19 As PictureBox
    Private _label40 As Label
    Private _pictureBox20 As PictureBox
    Private _label41 As Label
    Private _groupBox23 As GroupBox
    Private _pictureBox21 As PictureBox
    Private _label42 As Label
    Private _pictureBox22 As PictureBox
    Private _label43 As Label
    Private _pictureBox23 As PictureBox
    Private _label44 As Label
    Private _pictureBox24 As PictureBox
    Private _label45 As Label
    Private _pictureBox25 As PictureBox
    Private _label46 As Label
    Private _toolStripSeparator22 As ToolStripSeparator
    Private _toolStripMenuItem39 As ToolStripMenuItem
    Private _toolStripMenuItem40 As ToolStripMenuItem
    Private _toolStripMenuItem41 As ToolStripMenuItem
    Private _toolStripMenuItem42 As ToolStripMenuItem
    Private _toolStripMenuItem43 As ToolStripMenuItem
    Private _toolStripMenuItem44 As ToolStripMenuItem
    Private _toolStripMenuItem45 As ToolStripMenuItem
    Private _toolStripMenuItem46 As ToolStripMenuItem
    Private _toolStripMenuItem47 As ToolStripMenuItem
    Private _toolStripMenuItem48 As ToolStripMenuItem
    Private _toolStripMenuItem49 As ToolStripMenuItem
    Private _toolStripMenuItem50 As ToolStripMenuItem
    Private _toolStripMenuItem51 As ToolStripMenuItem
    Private _toolStripMenuItem52 As ToolStripMenuItem
    Private _toolStripMenuItem53 As ToolStripMenuItem
    Private _imageList4 As ImageList
    Private _checkBox30 As CheckBox
    Private _label47 As Label
    Private _label48 As Label
    Private _toolStripMenuItem54 As ToolStripMenuItem

    ''' <summary>
    ''' Public, so code outside the constructor can read it. During construction it reads True for
    ''' the whole of InitializeComponent and ApplySettingsToControls, and False from then on unless
    ''' other code changes it. As a Boolean field it would otherwise start False, so the constructor
    ''' sets it explicitly before building any control.
    ''' </summary>
    Public DoNotUpdateSettingsFromControls As Boolean
    ''' <summary>
    ''' _scaleFactor starts at 0.0 and the two origin fields start at 0, because neither the
    ''' declarations nor the constructor assign them. With the / operator, a Double division by an
    ''' unset _scaleFactor gives Infinity or NaN rather than an exception.
    ''' </summary>
    Private _scaleFactor As Double
    Private _originX As Integer
    Private _originY As Integer
    ''' <summary>
    ''' _isBusy is initialised to False explicitly, while _isLoaded relies on the Boolean default,
    ''' so both start False for a new form.
    ''' </summary>
    Private _isBusy As Boolean = False
    Private _isLoaded As Boolean
    Private _canvasHovered As Boolean = False
    Private _normalLocation As Point
    Private _normalSize As Size
    ''' <summary>
    ''' Built once per form instance from My.Settings when the field initialisers run, which is
    ''' before the constructor body. A Pen keeps the Color value it was given, so a later change to
    ''' ColorsGUI_ZoomWindow does not reach this pen unless the pen is replaced.
    ''' </summary>
    Private _zoomWindowPen As Pen = New Pen(My.Settings().ColorsGUI_ZoomWindow, 2)
    Private _stringFormat As StringFormat = New StringFormat
    ''' <summary>
    ''' Follows the same capture rule as the zoom pen, and has Pen's default width of 1 because no
    ''' width is passed.
    ''' </summary>
    Private _snapPen As Pen = New Pen(My.Settings().ColorsGUI_SnapRectangle)
    ''' <summary>
    ''' Fixed red pens and brush that do not follow the settings. _forcePen is 2 wide, and the arrow
    ''' and marker pens are 3 wide.
    ''' </summary>
    Private _forcePen As Pen = New Pen(Color.Red, 2)
    Private _forceArrowPen As Pen = New Pen(Color.Red, 3)
    Private _markerPen As Pen = New Pen(Color.Red, 3)
    Private _cursorValueBrush As SolidBrush = New SolidBrush(Color.Red)
    ''' <summary>
    ''' _stringFormat and _centeredStringFormat both start as default StringFormat objects. The
    ''' constructor shown does not configure either one, so they keep default alignment until other
    ''' code changes them.
    ''' </summary>
    Private _centeredStringFormat As StringFormat = New StringFormat
    ''' <summary>
    ''' The pan and drag anchor coordinates are Integers, whereas _dragStartModelX/Y and _dragEndX/Y
    ''' further down are Doubles. All of them start at zero.
    ''' </summary>
    Private _panStartX As Integer
    Private _panStartY As Integer
    Private _dragStartX As Integer
    Private _dragStartY As Integer
    Private _nodeHovered As Boolean
    ''' <summary>
    ''' _hoveredNodeIndex and _pressedNodeIndex start at 0, while _nodeHovered, _dragActive and
    ''' _dragging all start False. A zero index on its own therefore does not show that a node is
    ''' hovered or pressed.
    ''' </summary>
    Private _hoveredNodeIndex As Integer
    Private _dragActive As Boolean = False
    Private _dragging As Boolean = False
    Private _pressedNodeIndex As Integer
    Private _gridSnapX As Integer
    Private _gridSnapY As Integer
    Private _createdNewNode As Boolean
    Private _canvasFocused As Boolean
    Private _dragStartX2 As Integer
    Private _dragStartY2 As Integer
    Private _lineEndX As Integer
    Private _lineEndY As Integer
    Private _dragStartModelX As Double
    Private _dragStartModelY As Double
    Private _dragEndX As Double
    Private _dragEndY As Double
    ''' <summary>
    ''' _nearestElementIndex also starts at 0, with _elementSelected False. The String fields
    ''' _cursorValueText, _detailText and _cursorPositionText start as Nothing, not as empty
    ''' strings.
    ''' </summary>
    Private _nearestElementIndex As Integer
    Private _elementSelected As Boolean
    Private _cursorValueText As String
    Private _detailText As String
    Private _nearestPoint As MathGeometry.TwoDPoint
    Private _labelAnchor As Point
    Private _endPoint As MathGeometry.TwoDPoint
    Private _anchorPoint As MathGeometry.TwoDPoint
    Private _mousePosition As Point
    Private _labelPoint As MathGeometry.TwoDPoint
    ''' <summary>
    ''' Unlike the two StringFormat fields above, this one has no initialiser and stays Nothing
    ''' until assigned.
    ''' </summary>
    Private _labelFormat As StringFormat
    Private _resultSign As Double
    Private _cursorPositionText As String

#Region "Constructor and destructor"

    ''' <summary>
    ''' The field initialisers (pens, brush, string formats) run before this body. The body then
    ''' builds and fills the controls under the suppression flag, and only afterwards posts the
    ''' start-up notification and sets the title.
    ''' </summary>
    Public Sub New()
        ' Raised before InitializeComponent so that the flag already reads True while the designer
        ' code assigns initial control values. In Windows Forms, assigning those values can raise
        ' change events such as CheckedChanged or ValueChanged.
        DoNotUpdateSettingsFromControls = True
        InitializeComponent()
        ' Set all the settings to the controls
        ApplySettingsToControls(0)
        ' Lowered only after both InitializeComponent and ApplySettingsToControls have returned.
        ' Moving this line up would let any reader of the flag see False while settings are still
        ' being copied into the controls.
        DoNotUpdateSettingsFromControls = False
        ' Passes Application.StartupPath as the first argument and the Information kind. The
        ' message is built by concatenation around My.Application.Info.Title, so it follows the
        ' assembly title.
        StatusNotifier.ShowNotification(Application.StartupPath, StringTable.hu(-1870174214) & My.Application.Info.Title & StringTable.hu(-1870174297), StatusNotifier.NotificationKind.Information, 10)
        ' Set last, once the controls exist. It also derives from My.Application.Info.Title, so
        ' changing the assembly title changes both the notification text and this value.
        AppState.Title = My.Application.Info.Title & StringTable.hu(-1870174372)
    End Sub

    ''' <summary>
    ''' Designer-style Dispose override. DebuggerNonUserCode makes the debugger step over it by
    ''' default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees that MyBase.Dispose runs even if releasing _components throws, so
        ' the form's window handle and base resources are still freed.
        Try
            ' On the finaliser path, disposing is False and the managed components are left alone.
            ' AndAlso short-circuits, so a Nothing container is never dereferenced.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Passes the same disposing value on, so the base Form makes the same managed versus
            ' unmanaged choice.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region
End Class
