' Fills the result grids of a results form from the solved matrices of ModelAndAnalysis.Model:
' node displacements, element end forces, and support and spring reactions. Each report method
' clears its grid and rebuilds it row by row. Numbers are formatted through NumberFormatter using
' decimal counts from Settings, and cells are colored by whether a degree of freedom is sprung,
' constrained or hinged. On load, Settings drive the radio buttons, sign-convention images and
' panel visibility before PopulateAllFormElementsAndDraw runs. On close, the main form reapplies
' its settings and this form is disposed, and selected grid cells can be copied to the clipboard.
Partial Public Class FrmResults
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

#Region "Controls"
    Friend WithEvents _radioSiUnits As System.Windows.Forms.RadioButton
    Friend WithEvents _radioFootPound As System.Windows.Forms.RadioButton
    Friend WithEvents _columnReactionNode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnReactionVertical As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnReactionHorizontal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnReactionMoment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _panelDiagram As System.Windows.Forms.Panel
    Friend WithEvents _panelResults As System.Windows.Forms.Panel
    Friend WithEvents _imageListIcons As System.Windows.Forms.ImageList
    Friend WithEvents _columnLoadId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnLoadType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnLoadPosition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnLoadValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnDeflectionNode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnDeflectionX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnDeflectionY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnDeflectionRotation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnShearPosition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnShearValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnMomentPosition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnMomentValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _labelSummaryTitle As System.Windows.Forms.Label
    Friend WithEvents _labelSummaryValues As System.Windows.Forms.Label
    Friend WithEvents _pictureBeamSketch As System.Windows.Forms.PictureBox
    Friend WithEvents _buttonPrint As System.Windows.Forms.Button
    Friend WithEvents _buttonSavePng As System.Windows.Forms.Button
    Friend WithEvents _buttonZoomIn As System.Windows.Forms.Button
    Friend WithEvents _buttonZoomOut As System.Windows.Forms.Button
    Friend WithEvents _buttonClose As System.Windows.Forms.Button
#End Region

#Region "Global Declarations"
#End Region

#Region "Control Events"

    '''---------------------------------------------------------------------------------------
    ''' <summary>
    ''' Copy Selected Cells to Clipboard
    ''' </summary>
    ''' <param name="MyDgv">DataGridView from which data will be copied</param> 
    '''---------------------------------------------------------------------------------------
    Public Sub CopyDgvSelectionToClipboard(ByVal MyDgv As DataGridView)
        ' Copying happens only when at least one cell is selected; with an empty selection the
        ' method does nothing and shows no notification.
        If MyDgv.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' GetClipboardContent builds a data object from the selected cells only.
                ' SetDataObject can raise ExternalException when the clipboard cannot be opened,
                ' and that case is reported in LblOutput instead of propagating.
                Clipboard.SetDataObject(MyDgv.GetClipboardContent())
                StatusNotifier.ShowNotification(Me.LblOutput, "Selected Data Copied to Clipboard !", StatusNotifier.NotificationKind.Information, 4)
            Catch ex As System.Runtime.InteropServices.ExternalException
                StatusNotifier.ShowNotification(Me.LblOutput, "The Clipboard could not be accessed. " + ex.Message, StatusNotifier.NotificationKind.Error, 4)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs after the form has closed, so the main form's controls are updated with the settings
    ''' groups 5 and 7 before this form's resources are released.
    ''' </summary>
    Private Sub FrmResults_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'APPLY ALL SESSION SETTINGS TO EXISTING CONTROLS ON FORM: MainForm
        My.Forms.FrmMain.ApplySettingsToControls(5)
        My.Forms.FrmMain.ApplySettingsToControls(7)
        ' Releases this form and its controls once the main form has been updated; nothing on this
        ' instance should be used after this line.
        Dispose()
    End Sub
#End Region

#Region "Methods & Functions"
    ''' <summary>
    ''' Handles the Load event of the FrmResults form.
    ''' The properties of the form and its controls are set.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub FrmResults_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
#Region "Set control properties"
        Me.Text = AppState.Title & ":  RESULTS & ANALYSIS REPORT = Model = "

        ' Places the picture panel exactly over the section panel, so the visibility switch below
        ' swaps one for the other in the same spot.
        PnlCrossSectionPic.Top = PnlSection.Top
        PnlCrossSectionPic.Left = PnlSection.Left

        ' Each radio pair mirrors one boolean setting, with one button checked and the other
        ' cleared, so exactly one of each pair is on.
        RadSectionPropsActive.Checked = Settings.Results_ElementLocalForcesAsDiagrams
        RadSectionPropsCold.Checked = Not Settings.Results_ElementLocalForcesAsDiagrams
        RadResultLoadCombinationInternalForces.Checked = Settings.Results_AnalysisReportUseColors
        RadResultLoadCasesInternalForces.Checked = Not Settings.Results_AnalysisReportUseColors

        ' The same setting that checks RadSectionPropsActive also picks which of the two stacked
        ' panels is shown.
        If Settings.Results_ElementLocalForcesAsDiagrams Then
            PnlCrossSectionPic.Visible = False
            PnlSection.Visible = True
        Else
            PnlCrossSectionPic.Visible = True
            PnlSection.Visible = False
        End If

        ' Each sign-convention setting picks one of two picture numbers (1/2, 3/4, 5/6), and
        ' subtracting 1 gives the zero-based ImageList index. For example, shear positive
        ' clockwise gives 3, which is image index 2. ImageList1 must therefore hold at least six
        ' images.
        Dim intPic As Integer
        If Settings.DrawNVM_AxialPositiveInTension Then intPic = 1 Else intPic = 2
        PicSectionPropsActive.Image = ImageList1.Images(intPic - 1)
        If Settings.DrawNVM_ShearPositiveClockwise Then intPic = 3 Else intPic = 4
        PicSectionPropsCold.Image = ImageList1.Images(intPic - 1)
        If Settings.DrawNVM_MomentPositiveBottomFiberTension Then intPic = 5 Else intPic = 6
        PicSectionPropsFire.Image = ImageList1.Images(intPic - 1)

        ' The flag is cleared before PopulateAllFormElementsAndDraw is called.
        JustLoadedForm = False
        PopulateAllFormElementsAndDraw()
#End Region

        If ModelAndAnalysis.Model.GetNodeCount() > 10 Then
            My.Forms.FrmMain.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Reports the node displacements.
    ''' </summary>
    Private Sub ReportNodeDisplacements()
        Dim DX As String, DY As String, RZ As String

        ' The grid is rebuilt from scratch, so row N-1 always belongs to node N.
        DgvMaterial.Rows.Clear()

        ' Node numbers are 1-based while matrix rows are 0-based. Columns 0, 1 and 2 hold the X
        ' and Y displacement and the rotation, and the rotation uses its own decimal count.
        For N = 1 To CInt(ModelAndAnalysis.Model.GetNodeCount())
            DX = NumberFormatter.FormatValue(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(N - 1, 0), Settings.Decimals_Displacement)
            DY = NumberFormatter.FormatValue(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(N - 1, 1), Settings.Decimals_Displacement)
            RZ = NumberFormatter.FormatValue(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(N - 1, 2), Settings.Decimals_Rotation)
            DgvMaterial.Rows.Add(DX, DY, RZ)
            ' The row header shows the 1-based node number, so row 0 is labelled "1".
            DgvMaterial.Rows(N - 1).HeaderCell.Value = CStr(N)

            ' Spring colors are applied first and constraint colors afterwards, so a degree of
            ' freedom that is both sprung and constrained shows the constraint color.
            If ModelAndAnalysis.Model.Spring(N - 1).DXStif <> 0 Then DgvMaterial.Item(0, N - 1).Style.BackColor = Settings.App_ColorSpringDOF
            If ModelAndAnalysis.Model.Spring(N - 1).DYStif <> 0 Then DgvMaterial.Item(1, N - 1).Style.BackColor = Settings.App_ColorSpringDOF
            If ModelAndAnalysis.Model.Spring(N - 1).RZStif <> 0 Then DgvMaterial.Item(2, N - 1).Style.BackColor = Settings.App_ColorSpringDOF

            If ModelAndAnalysis.Model.Constraint(N - 1).DXCon = True Then DgvMaterial.Item(0, N - 1).Style.BackColor = Settings.App_ColorConstrainedDOF
            If ModelAndAnalysis.Model.Constraint(N - 1).DYCon = True Then DgvMaterial.Item(1, N - 1).Style.BackColor = Settings.App_ColorConstrainedDOF
            If ModelAndAnalysis.Model.Constraint(N - 1).RZCon = True Then DgvMaterial.Item(2, N - 1).Style.BackColor = Settings.App_ColorConstrainedDOF

        Next

        ' Labels the row-header column, whose cells carry the node numbers.
        DgvMaterial.TopLeftHeaderCell.Value = CStr("NODE")
        If DgvMaterial.RowCount > 10 Then DgvMaterial.RowCount = 0

    End Sub
    ''' <summary>
    ''' Create the report for the local forces of an element i
    ''' </summary>
    ''' <param name="i">The i.</param>
    Private Function ReportElementLocalForces(ByVal i As Long) As String()
        ' Six slots: I-end axial, shear and moment in 0 to 2, then the same three for the J end in
        ' 3 to 5.
        Dim sNumbers(5) As String

        ' The 1-based element number i selects matrix row i-1. Columns 0 to 5 follow the same
        ' order as sNumbers.
        Dim P_xI As Double = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(CInt(i - 1), 0)
        Dim V_yI As Double = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(CInt(i - 1), 1)
        Dim M_zI As Double = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(CInt(i - 1), 2)
        Dim P_xJ As Double = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(CInt(i - 1), 3)
        Dim V_yJ As Double = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(CInt(i - 1), 4)
        Dim M_zJ As Double = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(CInt(i - 1), 5)


        ' In diagram mode, one end of each force pair is negated so both ends read in the chosen
        ' diagram sign convention, and which end flips depends on the setting. For example, with
        ' axial positive in tension, P_xI = -5 and P_xJ = 5 both become 5. Outside diagram mode,
        ' the raw local values are shown.
        If Settings.Results_ElementLocalForcesAsDiagrams Then
            If Settings.DrawNVM_AxialPositiveInTension Then
                P_xI *= (-1)
            Else
                P_xJ *= (-1)
            End If

            If Settings.DrawNVM_ShearPositiveClockwise Then
                V_yJ *= (-1)
            Else
                V_yI *= (-1)
            End If

            If Settings.DrawNVM_MomentPositiveBottomFiberTension Then
                M_zI *= (-1)
            Else
                M_zJ *= (-1)
            End If
        End If

        ' Axial and shear values use the force decimal count and moments use the moment decimal
        ' count.
        sNumbers(0) = NumberFormatter.FormatValue(P_xI, Settings.Decimals_Force)
        sNumbers(1) = NumberFormatter.FormatValue(V_yI, Settings.Decimals_Force)
        sNumbers(2) = NumberFormatter.FormatValue(M_zI, Settings.Decimals_Moment)
        sNumbers(3) = NumberFormatter.FormatValue(P_xJ, Settings.Decimals_Force)
        sNumbers(4) = NumberFormatter.FormatValue(V_yJ, Settings.Decimals_Force)
        sNumbers(5) = NumberFormatter.FormatValue(M_zJ, Settings.Decimals_Moment)

        Return sNumbers
    End Function
    ''' <summary>
    ''' Reports all element local forces.
    ''' </summary>
    Private Sub ReportAllElementLocalForces()
        Dim NVMCUR As String, NVMOUT As String
        Dim VyCUR As String, MzCUR As String, VyOUT As String, MzOUT As String
        Dim NVMi() As String

        ' The grid is rebuilt from scratch, so its row indices line up with the element loop
        ' below.
        DgvSectionPropsActive.Rows.Clear()

        For E = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            Dim CURNode As Integer = CInt(ModelAndAnalysis.Model.Element(E - 1).NodeI)
            Dim OUTNode As Integer = CInt(ModelAndAnalysis.Model.Element(E - 1).NodeJ)
            ReDim NVMi(5)
            NVMi = ReportElementLocalForces(E)
            NVMCUR = NVMi(0)
            VyCUR = NVMi(1)
            MzCUR = NVMi(2)
            NVMOUT = NVMi(3)
            VyOUT = NVMi(4)
            MzOUT = NVMi(5)
            ' Each element adds two rows, first its I-end node and then its J-end node, so element
            ' E occupies rows 2E-2 and 2E-1. For example, E = 3 uses rows 4 and 5 with headers
            ' "3-CUR" and "3-OUT".
            DgvSectionPropsActive.Rows.Add(CURNode.ToString, NVMCUR, VyCUR, MzCUR)
            DgvSectionPropsActive.Rows.Add(OUTNode.ToString, NVMOUT, VyOUT, MzOUT)
            DgvSectionPropsActive.Rows(2 * E - 2).HeaderCell.Value = E.ToString + "-CUR"
            DgvSectionPropsActive.Rows(2 * E - 1).HeaderCell.Value = E.ToString + "-OUT"

            ' A hinge colors the moment cell, which is column 3 because column 0 holds the node
            ' number.
            If ModelAndAnalysis.Model.Element(E - 1).HingeI = True Then DgvSectionPropsActive.Item(3, 2 * E - 2).Style.BackColor = Settings.App_ColorHingeDOF
            If ModelAndAnalysis.Model.Element(E - 1).HingeJ = True Then DgvSectionPropsActive.Item(3, 2 * E - 1).Style.BackColor = Settings.App_ColorHingeDOF

        Next
        DgvSectionPropsActive.TopLeftHeaderCell.Value = CStr("NODE")
        If ModelAndAnalysis.Model.GetNodeCount() > 10 Then Stop
    End Sub
    ''' <summary>
    ''' Reports the constraint and spring reactions.
    ''' </summary>
    Private Sub ReportConstraintAndSpringReactions()
        ' Counts the rows actually added. Nodes with no constraint and no spring add no row, so
        ' the grid row for a node is tmpCount-1 rather than N-1.
        Dim tmpCount As Integer = 0
        Dim DX As String, DY As String, RZ As String

        DgvResultsSupports.Rows.Clear()

        For N = 1 To CInt(ModelAndAnalysis.Model.GetNodeCount())
            ' A reaction is shown only for a degree of freedom that is constrained or has nonzero
            ' spring stiffness; every other cell is left blank.
            If ModelAndAnalysis.Model.Constraint(N - 1).DXCon OrElse ModelAndAnalysis.Model.Spring(N - 1).DXStif <> 0 Then
                DX = NumberFormatter.FormatValue(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(N - 1, 0), Settings.Decimals_Force)
            Else
                DX = ""
            End If
            If ModelAndAnalysis.Model.Constraint(N - 1).DYCon OrElse ModelAndAnalysis.Model.Spring(N - 1).DYStif <> 0 Then
                DY = NumberFormatter.FormatValue(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(N - 1, 1), Settings.Decimals_Force)
            Else
                DY = ""
            End If
            If ModelAndAnalysis.Model.Constraint(N - 1).RZCon OrElse ModelAndAnalysis.Model.Spring(N - 1).RZStif <> 0 Then
                RZ = NumberFormatter.FormatValue(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(N - 1, 2), Settings.Decimals_Moment)
            Else
                RZ = ""
            End If

            ' A row is added when any of the three values is non-empty. For example, node 4 fixed
            ' only in DX and DY gets a row with two values, a blank rotation cell and header "4".
            If DX <> "" OrElse DY <> "" OrElse RZ <> "" Then
                tmpCount = tmpCount + 1
                DgvResultsSupports.Rows.Add(DX, DY, RZ)
                DgvResultsSupports.Rows(tmpCount - 1).HeaderCell.Value = CStr(N)
            End If

            ' A node that added no row has no spring and no constraint, so these conditions are
            ' all false for it. The coloring therefore only ever touches the row just added for
            ' node N. As in the displacement grid, constraint colors override spring colors.
            If ModelAndAnalysis.Model.Spring(N - 1).DXStif <> 0 Then DgvResultsSupports.Item(0, tmpCount - 1).Style.BackColor = Settings.App_ColorSpringDOF
            If ModelAndAnalysis.Model.Spring(N - 1).DYStif <> 0 Then DgvResultsSupports.Item(1, tmpCount - 1).Style.BackColor = Settings.App_ColorSpringDOF
            If ModelAndAnalysis.Model.Spring(N - 1).RZStif <> 0 Then DgvResultsSupports.Item(2, tmpCount - 1).Style.BackColor = Settings.App_ColorSpringDOF

            If ModelAndAnalysis.Model.Constraint(N - 1).DXCon = True Then DgvResultsSupports.Item(0, tmpCount - 1).Style.BackColor = Settings.App_ColorConstrainedDOF
            If ModelAndAnalysis.Model.Constraint(N - 1).DYCon = True Then DgvResultsSupports.Item(1, tmpCount - 1).Style.BackColor = Settings.App_ColorConstrainedDOF
            If ModelAndAnalysis.Model.Constraint(N - 1).RZCon = True Then DgvResultsSupports.Item(2, tmpCount - 1).Style.BackColor = Settings.App_ColorConstrainedDOF
        Next

        ' Labels the row-header column, which shows node numbers for supported nodes only.
        DgvResultsSupports.TopLeftHeaderCell.Value = "NODE"
        If DgvResultsSupports.RowCount > 10 Then DgvResultsSupports.RowCount = 0

    End Sub


#End Region

End Class
