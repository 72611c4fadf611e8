' Declares the results window as a Windows Forms form whose fields hold its controls: tab pages
' with data grids for nodes, members, reactions, deflections, loads and supports, a notes editor,
' start and end coordinate inputs, display options and picture boxes for diagrams. The constructor
' calls InitializeComponent before doing anything else, so code that touches these fields should
' run only after construction. Dispose frees the shared component container and then always hands
' off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmResults
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each tab page is paired with the grid shown on it, and _tabMain holds those pages.
    ''' </summary>
    Private _tabPageNodes As System.Windows.Forms.TabPage
    Private _gridNodes As System.Windows.Forms.DataGridView
    Private _tabPageMembers As System.Windows.Forms.TabPage
    Private _gridMembers As System.Windows.Forms.DataGridView
    Private _tabMain As System.Windows.Forms.TabControl
    ''' <summary>
    ''' The start and end X and Y values each pair a caption label with a NumericUpDown, so the
    ''' values are read from the numeric controls, not from the labels.
    ''' </summary>
    Private _labelStartX As System.Windows.Forms.Label
    Private _numericStartX As System.Windows.Forms.NumericUpDown
    Private _labelStartY As System.Windows.Forms.Label
    Private _numericStartY As System.Windows.Forms.NumericUpDown
    Private _labelEndX As System.Windows.Forms.Label
    Private _numericEndX As System.Windows.Forms.NumericUpDown
    Private _labelEndY As System.Windows.Forms.Label
    Private _numericEndY As System.Windows.Forms.NumericUpDown
    Private _tabPageReactions As System.Windows.Forms.TabPage
    Private _gridReactions As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The context menu for the grids offers a single Copy item.
    ''' </summary>
    Private _contextMenuGrid As System.Windows.Forms.ContextMenuStrip
    Private _menuItemCopy As System.Windows.Forms.ToolStripMenuItem
    Private _labelReactionsHeader As System.Windows.Forms.Label
    Private _tabPageNotes As System.Windows.Forms.TabPage
    Private _richNotes As System.Windows.Forms.RichTextBox
    Private _buttonSaveNotes As System.Windows.Forms.Button
    Private _labelNotes As System.Windows.Forms.Label
    Private _buttonClearNotes As System.Windows.Forms.Button
    Private _toolTipHints As System.Windows.Forms.ToolTip
    Private _tabPageDeflections As System.Windows.Forms.TabPage
    Private _gridDeflections As System.Windows.Forms.DataGridView
    Private _labelDeflectionsHeader As System.Windows.Forms.Label
    ''' <summary>
    ''' The loads and supports details sit on their own tab control, _tabDetails, apart from
    ''' _tabMain.
    ''' </summary>
    Private _gridLoads As System.Windows.Forms.DataGridView
    Private _tabDetails As System.Windows.Forms.TabControl
    Private _tabPageLoads As System.Windows.Forms.TabPage
    Private _tabPageSupports As System.Windows.Forms.TabPage
    Private _helpProvider As System.Windows.Forms.HelpProvider
    Private _labelSupportX As System.Windows.Forms.Label
    Private _labelSupportY As System.Windows.Forms.Label
    Private _labelLoadX As System.Windows.Forms.Label
    Private _labelLoadY As System.Windows.Forms.Label
    Private _labelLoadMagnitude As System.Windows.Forms.Label
    Private _labelLoadUnits As System.Windows.Forms.Label
    Private _labelSpanLength As System.Windows.Forms.Label
    Private _labelSectionHeight As System.Windows.Forms.Label
    Private _labelSectionWidth As System.Windows.Forms.Label
    Private _labelElasticModulus As System.Windows.Forms.Label
    Private _labelInertia As System.Windows.Forms.Label
    Private _buttonExportCsv As System.Windows.Forms.Button
    ''' <summary>
    ''' These typed column fields give direct access to the node and member grid columns without
    ''' looking them up by name or index.
    ''' </summary>
    Private _columnNodeId As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _columnNodeX As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _columnNodeY As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _columnMemberId As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _columnMemberStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _columnMemberEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _columnMemberLength As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _columnMemberStress As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _columnMemberForce As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _buttonRecalculate As System.Windows.Forms.Button
    ''' <summary>
    ''' The metric and imperial radio buttons, together with the three show check boxes, are display
    ''' options for the results.
    ''' </summary>
    Private _radioMetric As System.Windows.Forms.RadioButton
    Private _radioImperial As System.Windows.Forms.RadioButton
    Private _checkShowLabels As System.Windows.Forms.CheckBox
    Private _checkShowGrid As System.Windows.Forms.CheckBox
    Private _checkShowLoads As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each diagram picture box has its own caption label, and _pictureLegend has none.
    ''' </summary>
    Private _pictureDiagram As System.Windows.Forms.PictureBox
    Private _labelDiagramCaption As System.Windows.Forms.Label
    Private _pictureMoment As System.Windows.Forms.PictureBox
    Private _labelMomentCaption As System.Windows.Forms.Label
    Private _labelShearCaption As System.Windows.Forms.Label
    Private _pictureShear As System.Windows.Forms.PictureBox
    Private _pictureDeflection As System.Windows.Forms.PictureBox
    Private _pictureReaction As System.Windows.Forms.PictureBox
    Private _labelReactionCaption As System.Windows.Forms.Label
    Private _labelDeflectionCaption As System.Windows.Forms.Label
    Private _pictureLegend As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' The field is public and starts as True. Nothing in this class resets it, so any change must
    ''' come from code that uses the form.
    ''' </summary>
    Public JustLoadedForm As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run first, because the control fields are Nothing until it creates
    ''' them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger treat this method as non-user code, so it is normally
    ''' skipped when stepping.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the container
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' left alone. _components can also be Nothing if no container was ever created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
