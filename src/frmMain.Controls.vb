' Declares the form's controls and components as Friend WithEvents fields. These include buttons,
' check boxes, text boxes, labels, group boxes, tab pages, radio buttons, a split container, a
' picture box, tool strip and menu items, context menus and provider components. Nothing here
' creates or lays them out, so each field stays Nothing until assigned, and reading one earlier
' throws a NullReferenceException. Because each is WithEvents, methods whose Handles clauses name
' a field are detached from the old object and attached to the new one whenever that field is
' assigned.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Globalization.CultureInfo

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Status labels display only after being added to the Items of a ToolStrip such as a
    ''' StatusStrip.
    ''' </summary>
    Friend WithEvents GetStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GetStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Tool strip buttons and separators likewise render only inside a ToolStrip's Items
    ''' collection, where their order sets the left-to-right order.
    ''' </summary>
    Friend WithEvents GetToolButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GetToolButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GetSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetButton1 As System.Windows.Forms.Button
    Friend WithEvents GetButton2 As System.Windows.Forms.Button
    Friend WithEvents GetButton3 As System.Windows.Forms.Button
    Friend WithEvents GetStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GetPictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GetStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GetMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' An ErrorProvider shows an icon beside a control after SetError is given non-empty text, and
    ''' passing an empty string clears it.
    ''' </summary>
    Friend WithEvents GetErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GetLabel1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ContextMenuStrip opens on right-click only for controls whose ContextMenuStrip property
    ''' points to it.
    ''' </summary>
    Friend WithEvents GetContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GetButton4 As System.Windows.Forms.Button
    Friend WithEvents GetToolButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GetSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A HelpProvider adds help strings and keywords to other controls, which it uses when F1 is
    ''' pressed on them.
    ''' </summary>
    Friend WithEvents GetHelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents GetContextMenu2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GetMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSeparator9 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' One ToolTip component can hold text for many controls through SetToolTip, one entry per
    ''' control.
    ''' </summary>
    Friend WithEvents GetToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GetMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetButton5 As System.Windows.Forms.Button
    Friend WithEvents GetToolButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GetMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A SplitContainer holds its children in Panel1 and Panel2 rather than directly, with the
    ''' splitter between them.
    ''' </summary>
    Friend WithEvents GetSplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GetButton6 As System.Windows.Forms.Button
    Friend WithEvents GetButton7 As System.Windows.Forms.Button
    Friend WithEvents GetGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GetCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GetCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents GetTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GetLabel2 As System.Windows.Forms.Label
    Friend WithEvents GetGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GetCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents GetCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents GetTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GetLabel3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Tab pages appear only once added to the TabControl's TabPages, in that collection's order.
    ''' </summary>
    Friend WithEvents GetTabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents GetTabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GetButton8 As System.Windows.Forms.Button
    Friend WithEvents GetButton9 As System.Windows.Forms.Button
    Friend WithEvents GetTabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Radio buttons with the same parent container are mutually exclusive, so checking one clears
    ''' the other.
    ''' </summary>
    Friend WithEvents GetRadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GetRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents GetButton10 As System.Windows.Forms.Button
    Friend WithEvents GetButton11 As System.Windows.Forms.Button
    Friend WithEvents GetGroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GetCheckBox5 As System.Windows.Forms.CheckBox
End Class
