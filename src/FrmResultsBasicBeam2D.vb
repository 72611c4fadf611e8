' Turns the solved model held in ModelAndAnalysis.Model into two grids and a text report.
' ShowResultsTables fills DgvInternalForcesGlobal with one row per element, breaking its global X
' and Y forces into distributed, inertia and end-force parts, plus moments about each end node. It
' also fills DgvNodalDisp with an equilibrium summary: nodal loads, distributed loads, inertia
' loads, reactions and their grand totals, with moments taken about the origin.
' AddConstraintSpringReactionsToRichTextBox writes the reactions of constrained or spring degrees
' of freedom as padded, optionally coloured text. Both rely on the result matrices being filled
' first, and the grid handlers below serve several grids through their sender.
Partial Public Class FrmResults
    Inherits Form

    Private Sub ShowResultsTables()
        Dim I, J, K As Integer
        Dim XJ, YJ, Delta, Length, __XI, __YI As Double


        Dim __DeltaStarFXi, __DeltaStarFYi, __DeltaStarMZi As Double
        Dim __DeltaStarFXj, __DeltaStarFYj, __DeltaStarMZj As Double
        Dim __NodeI, __NodeJ As Long
        Dim __FXi, __FXj, __FYi, __FYj As Double


        Dim __Area, __Density As Double

        Dim SumFX, SumFY, SumM, SumFXi, SumFYi, SumMZi, SumFXj, SumFYj, SumMZj As Double
        Dim SumInertiaFX, SumInertiaFY, SumInertiaM As Double

        Dim __Fx_Wi, __Fy_Wi As Double
        Dim __Fx_i, __Fy_i As Double
        Dim __Fx_j, __Fy_j As Double
        Dim __Ftotalx, __Ftotaly As Double
        Dim __MomentSumI, __MomentSumJ As Double

        Dim __MxOrigin, __MxNodeI, __MxNodeJ As Double
        Dim __MyOrigin, __MyNodeI, __MyNodeJ As Double
        Dim __MIxOrigin, __MIxNodeI, __MIxNodeJ As Double
        Dim __MIyOrigin, __MIyNodeI, __MIyNodeJ As Double

        Dim __InertiaForceX, __InertiaForceY As Double
        Dim __Fx_Iow, __Fy_Iow As Double


        Dim __dX, __dY As Double


        ' Node, NodalLoad and reaction rows are zero-based, hence K - 1. Each moment is taken
        ' about the origin as -FX*Y + FY*X + MZ: FX = 10 at Y = 2 and FY = 5 at X = 3 with MZ = 0
        ' give -20 + 15 = -5.
        For K = 1 To ModelAndAnalysis.Model.GetNodeCount()
            SumFXj = SumFXj + ModelAndAnalysis.Model.NodalLoad(K - 1).FX
            SumFYj = SumFYj + ModelAndAnalysis.Model.NodalLoad(K - 1).FY

            SumMZj = SumMZj + (-ModelAndAnalysis.Model.NodalLoad(K - 1).FX * ModelAndAnalysis.Model.Node(K - 1).Y _
            + ModelAndAnalysis.Model.NodalLoad(K - 1).FY * ModelAndAnalysis.Model.Node(K - 1).X + ModelAndAnalysis.Model.NodalLoad(K - 1).MZ)

            ' Reaction columns 0, 1 and 2 hold the X, Y and rotational components, summed about
            ' the origin the same way as the nodal loads.
            SumFXi = SumFXi + ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT(K - 1, 0)
            SumFYi = SumFYi + ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT(K - 1, 1)

            SumMZi = SumMZi + (-ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT(K - 1, 0) * ModelAndAnalysis.Model.Node(K - 1).Y _
            + ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT(K - 1, 1) * ModelAndAnalysis.Model.Node(K - 1).X + ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT(K - 1, 2))
        Next
        ' Clearing first makes row I - 1 belong to element I, which the styling and header code in
        ' the loop rely on.
        DgvInternalForcesGlobal.Rows.Clear()

        For I = 1 To ModelAndAnalysis.Model.NumELEMENTS

            ' Element node numbers are one-based, so they are shifted down before indexing Node.
            __NodeI = ModelAndAnalysis.Model.Element(I - 1).NodeI
            __NodeJ = ModelAndAnalysis.Model.Element(I - 1).NodeJ

            __XI = ModelAndAnalysis.Model.Node(__NodeI - 1).X
            __YI = ModelAndAnalysis.Model.Node(__NodeI - 1).Y

            XJ = ModelAndAnalysis.Model.Node(__NodeJ - 1).X
            YJ = ModelAndAnalysis.Model.Node(__NodeJ - 1).Y

            ' GetElementLength takes the one-based element number, unlike the zero-based arrays
            ' around it.
            Length = ModelAndAnalysis.Model.GetElementLength(I)


            __Density = ModelAndAnalysis.Model.Material(ModelAndAnalysis.Model.Element(I - 1).Material - 1).Density
            __Area = ModelAndAnalysis.Model.Section(ModelAndAnalysis.Model.Element(I - 1).Section - 1).Area
            __FXi = ModelAndAnalysis.Model.ElementalLoad(I - 1).fXi
            __FXj = ModelAndAnalysis.Model.ElementalLoad(I - 1).fXj
            __FYi = ModelAndAnalysis.Model.ElementalLoad(I - 1).fYi
            __FYj = ModelAndAnalysis.Model.ElementalLoad(I - 1).fYj


            ' Density times area times acceleration gives an inertia load per unit length: density
            ' 7850, area 0.01 and acceleration -9.81 give -770.085, which becomes a total load
            ' once multiplied by Length below.
            __InertiaForceX = __Density * __Area * ModelAndAnalysis.Model.AccelerationX
            __InertiaForceY = __Density * __Area * ModelAndAnalysis.Model.AccelerationY


            Dim MYVECTORDOUBLE As New ComplexNumbers.ComplexNumber(XJ - __XI, YJ - __YI)
            Delta = MYVECTORDOUBLE.Argument

            ' The end intensities and the length give the distributed load's total per axis, which
            ' feeds both this element's row and the SumFX / SumFY totals.
            __Fx_Wi = CDbl(MathGeometry.TrapezoidalResultant(__FXi, __FXj, Length))
            __Fy_Wi = CDbl(MathGeometry.TrapezoidalResultant(__FYi, __FYj, Length))

            ' The inertia load is uniform along the element, so its total is simply intensity
            ' times length.
            __Fx_Iow = __InertiaForceX * Length
            __Fy_Iow = __InertiaForceY * Length

            __dY = YJ - __YI
            __dX = XJ - __XI

            SumFX = SumFX + __Fx_Wi
            SumFY = SumFY + __Fy_Wi
            SumInertiaFX = SumInertiaFX + __Fx_Iow
            SumInertiaFY = SumInertiaFY + __Fy_Iow

            ' Each row of the local force matrix holds end i in columns 0 to 2 and end j in
            ' columns 3 to 5, in the order axial, transverse, moment.
            __DeltaStarFXi = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT(I - 1, 0)
            __DeltaStarFYi = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT(I - 1, 1)
            __DeltaStarMZi = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT(I - 1, 2)

            __DeltaStarFXj = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT(I - 1, 3)
            __DeltaStarFYj = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT(I - 1, 4)
            __DeltaStarMZj = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT(I - 1, 5)

            ' Local-to-global rotation: Fx = fx cos(Delta) - fy sin(Delta), Fy = fx sin(Delta) +
            ' fy cos(Delta). With Delta = 90 degrees, a local fx of 10 and fy of 0 becomes global
            ' Fx = 0, Fy = 10.
            __Fx_i = __DeltaStarFXi * Math.Cos(Delta) - __DeltaStarFYi * Math.Sin(Delta)
            __Fx_j = __DeltaStarFXj * Math.Cos(Delta) - __DeltaStarFYj * Math.Sin(Delta)

            ' The X total adds distributed, inertia and both end forces, and is shown in bold
            ' column 4.
            __Ftotalx = __Fx_Wi + __Fx_Iow + __Fx_i + __Fx_j

            __Fy_i = __DeltaStarFXi * Math.Sin(Delta) + __DeltaStarFYi * Math.Cos(Delta)
            __Fy_j = __DeltaStarFXj * Math.Sin(Delta) + __DeltaStarFYj * Math.Cos(Delta)

            __Ftotaly = __Fy_Wi + __Fy_Iow + __Fy_i + __Fy_j

            'MOMENTS
            If __Fx_Wi <> 0 Then
                ' An X force creates a moment of -Fx times its Y lever arm. The centroid distance
                ' from end i, projected by sin(Delta), gives that arm, added to YI for the origin.
                ' For node J the centroid is measured from end j by swapping the intensities, and
                ' the sign flips because j lies on the other side.
                __MxOrigin = CDbl(-__Fx_Wi * (__YI + MathGeometry.TrapezoidalCentroid(__FXi, __FXj, Length) * Math.Sin(Delta)))
                __MxNodeI = CDbl(-__Fx_Wi * MathGeometry.TrapezoidalCentroid(__FXi, __FXj, Length) * Math.Sin(Delta))
                __MxNodeJ = CDbl(__Fx_Wi * MathGeometry.TrapezoidalCentroid(__FXj, __FXi, Length) * Math.Sin(Delta))

            Else
                ' With a zero resultant the centroid cannot be used, so one expression, fXi *
                ' Length * dY / 6, is applied to the origin and to both nodes alike: fXi = 6,
                ' Length = 2, dY = 2 gives 4. Using one value everywhere matches how a load with
                ' zero resultant acts as a couple, whose moment does not depend on the point.
                __MxOrigin = __FXi * Length * __dY / 6
                __MxNodeI = __FXi * Length * __dY / 6
                __MxNodeJ = __FXi * Length * __dY / 6
            End If

            __MIxNodeI = -__Fx_Iow * Length / 2 * Math.Sin(Delta)
            __MIxNodeJ = __Fx_Iow * Length / 2 * Math.Sin(Delta)

            ' About the origin, the lever arm of the X inertia load is the mid-length height YI +
            ' (Length / 2) sin(Delta).
            __MIxOrigin = -__Fx_Iow * (__YI + Length / 2 * Math.Sin(Delta))

            If __Fy_Wi <> 0 Then
                ' Y forces give +Fy times the X lever arm, so the pattern mirrors the X case with
                ' cos(Delta) and XI in place of sin(Delta) and YI.
                __MyOrigin = CDbl(__Fy_Wi * (__XI + MathGeometry.TrapezoidalCentroid(__FYi, __FYj, Length) * Math.Cos(Delta)))

                __MyNodeI = CDbl(__Fy_Wi * MathGeometry.TrapezoidalCentroid(__FYi, __FYj, Length) * Math.Cos(Delta))

                __MyNodeJ = CDbl(-__Fy_Wi * MathGeometry.TrapezoidalCentroid(__FYj, __FYi, Length) * Math.Cos(Delta))

            Else
                ' This is the zero-resultant counterpart of the X branch, here with the opposite
                ' sign and dX as the arm.
                __MyOrigin = -__FYi * Length * __dX / 6

                __MyNodeI = -__FYi * Length * __dX / 6

                __MyNodeJ = -__FYi * Length * __dX / 6

            End If

            ' The Y inertia moments reuse the mid-length arm, projected with cos(Delta).
            __MIyNodeI = __Fy_Iow * Length / 2 * Math.Cos(Delta)
            __MIyNodeJ = -__Fy_Iow * Length / 2 * Math.Cos(Delta)

            __MIyOrigin = __Fy_Iow * (__XI + Length / 2 * Math.Cos(Delta))

            __MomentSumI = __MxNodeI + __MyNodeI + __MIxNodeI + __MIyNodeI + __DeltaStarMZi + __DeltaStarMZj - __Fx_j * __dY + __Fy_j * __dX
            __MomentSumJ = __MxNodeJ + __MyNodeJ + __MIxNodeJ + __MIyNodeJ + __DeltaStarMZi + __DeltaStarMZj + __Fx_i * __dY - __Fy_i * __dX

            ' Only origin-based moments go into the global sums. The per-node moments above serve
            ' just the element row.
            SumM = SumM + __MxOrigin + __MyOrigin
            SumInertiaM = SumInertiaM + __MIxOrigin + __MIyOrigin


            DgvInternalForcesGlobal.Rows.Add(NumberFormatter.FormatDecimals(__Fx_Wi, Convert.ToInt32(My.Settings.Decimals_Force)),
                NumberFormatter.FormatDecimals(__Fx_Iow, Convert.ToInt32(My.Settings.Decimals_Force)),
                NumberFormatter.FormatDecimals(__Fx_i, Convert.ToInt32(My.Settings.Decimals_Force)),
                NumberFormatter.FormatDecimals(__Fx_j, Convert.ToInt32(My.Settings.Decimals_Force)),
                NumberFormatter.FormatDecimals(__Ftotalx, Convert.ToInt32(My.Settings.Decimals_Force)),
                NumberFormatter.FormatDecimals(__Fy_Wi, Convert.ToInt32(My.Settings.Decimals_Force)),
                NumberFormatter.FormatDecimals(__Fy_Iow, Convert.ToInt32(My.Settings.Decimals_Force)),
                NumberFormatter.FormatDecimals(__Fy_i, Convert.ToInt32(My.Settings.Decimals_Force)),
                NumberFormatter.FormatDecimals(__Fy_j, Convert.ToInt32(My.Settings.Decimals_Force)),
                NumberFormatter.FormatDecimals(__Ftotaly, Convert.ToInt32(My.Settings.Decimals_Force)),
                NumberFormatter.FormatDecimals(__MomentSumI, Convert.ToInt32(My.Settings.Decimals_Moment)),
                NumberFormatter.FormatDecimals(__MomentSumJ, Convert.ToInt32(My.Settings.Decimals_Moment)))


            '############################################################################
            Dim style As New DataGridViewCellStyle()
            ' A new style object is made for each row and applied to the X total, the Y total and
            ' both moment columns.
            style.Font = New Font(DgvInternalForcesGlobal.Font, FontStyle.Bold)

            DgvInternalForcesGlobal.Item(4, I - 1).Style = style
            DgvInternalForcesGlobal.Item(9, I - 1).Style = style
            DgvInternalForcesGlobal.Item(10, I - 1).Style = style
            DgvInternalForcesGlobal.Item(11, I - 1).Style = style

            ' Row headers show the one-based element number.
            DgvInternalForcesGlobal.Rows(I - 1).HeaderCell.Value = CStr(I)
        Next
        DgvInternalForcesGlobal.TopLeftHeaderCell.Value = StringTable.GetString(-1870143459)

        Dim SumForceX, SumForceY, SumMoment As Double

        ' The grand totals add nodal loads, reactions, distributed loads and inertia loads for
        ' each component.
        SumForceX = SumFXj + SumFXi + SumFX + SumInertiaFX
        SumForceY = SumFYj + SumFYi + SumFY + SumInertiaFY
        SumMoment = SumMZj + SumMZi + SumM + SumInertiaM

        DgvNodalDisp.Rows.Clear()
        ' The five rows must be added in this order: nodal loads, distributed, inertia, reactions,
        ' totals. The header strings and the bold styling below address them by index 0 to 4.
        DgvNodalDisp.Rows.Add(NumberFormatter.FormatDecimals(SumFXj, Convert.ToInt32(My.Settings.Decimals_Force)),
            NumberFormatter.FormatDecimals(SumFYj, Convert.ToInt32(My.Settings.Decimals_Force)),
            NumberFormatter.FormatDecimals(SumMZj, Convert.ToInt32(My.Settings.Decimals_Moment)))
        DgvNodalDisp.Rows.Add(NumberFormatter.FormatDecimals(SumFX, Convert.ToInt32(My.Settings.Decimals_Force)),
            NumberFormatter.FormatDecimals(SumFY, Convert.ToInt32(My.Settings.Decimals_Force)),
            NumberFormatter.FormatDecimals(SumM, Convert.ToInt32(My.Settings.Decimals_Moment)))
        DgvNodalDisp.Rows.Add(NumberFormatter.FormatDecimals(SumInertiaFX, Convert.ToInt32(My.Settings.Decimals_Force)),
            NumberFormatter.FormatDecimals(SumInertiaFY, Convert.ToInt32(My.Settings.Decimals_Force)),
            NumberFormatter.FormatDecimals(SumInertiaM, Convert.ToInt32(My.Settings.Decimals_Moment)))
        DgvNodalDisp.Rows.Add(NumberFormatter.FormatDecimals(SumFXi, Convert.ToInt32(My.Settings.Decimals_Force)),
            NumberFormatter.FormatDecimals(SumFYi, Convert.ToInt32(My.Settings.Decimals_Force)),
            NumberFormatter.FormatDecimals(SumMZi, Convert.ToInt32(My.Settings.Decimals_Moment)))
        DgvNodalDisp.Rows.Add(NumberFormatter.FormatDecimals(SumForceX, Convert.ToInt32(My.Settings.Decimals_Force)),
            NumberFormatter.FormatDecimals(SumForceY, Convert.ToInt32(My.Settings.Decimals_Force)),
            NumberFormatter.FormatDecimals(SumMoment, Convert.ToInt32(My.Settings.Decimals_Moment)))
        DgvNodalDisp.Rows(0).HeaderCell.Value = StringTable.GetString(-1870175724)
        DgvNodalDisp.Rows(1).HeaderCell.Value = StringTable.GetString(-1870183969)
        DgvNodalDisp.Rows(2).HeaderCell.Value = StringTable.GetString(-1870143444)
        DgvNodalDisp.Rows(3).HeaderCell.Value = StringTable.GetString(-1870188151)
        DgvNodalDisp.Rows(4).HeaderCell.Value = StringTable.GetString(-1870143028)

        ' Only the totals row (index 4) gets a bold header and bold cells.
        DgvNodalDisp.Rows(4).HeaderCell.Style.Font = New Font(Control.DefaultFont, FontStyle.Bold)
        For J = 0 To 2
            Dim style As New DataGridViewCellStyle()
            style.Font = New Font(DgvNodalDisp.Font, FontStyle.Bold)

            DgvNodalDisp.Item(J, 4).Style = style
        Next
        DgvNodalDisp.TopLeftHeaderCell.Value = StringTable.GetString(-1870143022)


        If ModelAndAnalysis.Model.GetNodeCount() > 10 Then
            Me.Close()
        End If

    End Sub


#Region "Event Handlers"

    ''' <summary>
    ''' One handler serves five grids through Handles, so the grid is taken from sender. Ctrl+C only
    ''' posts an information notice to LblOutput here, while Ctrl+A selects every cell of the grid
    ''' that raised the event.
    ''' </summary>
    Private Sub HandleGridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DgvMaterial.KeyDown, DgvSectionPropsActive.KeyDown, DgvResultsSupports.KeyDown, DgvNodalDisp.KeyDown, DgvInternalForcesGlobal.KeyDown
        Dim MyDataGridView As DataGridView = CType(sender, DataGridView)
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.C
                    StatusNotifier.ShowNotification(LblOutput, StringTable.GetString(-1870180068), StatusNotifier.NotificationKind.Information, 4)
                Case Keys.A
                    ' Select all the cells.
                    MyDataGridView.SelectAll()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' To evaluate if any cell has been selected
    ''' </summary>
    Private Sub HandleGridCellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DgvMaterial.CellMouseUp, DgvSectionPropsActive.CellMouseUp, DgvResultsSupports.CellMouseUp, DgvNodalDisp.CellMouseUp, DgvInternalForcesGlobal.CellMouseUp
        ' An index of -1 means a header was clicked. The copy menu item is enabled only when the
        ' clicked cell is a data cell and is part of the current selection.
        Dim MyDataGridView As DataGridView = CType(sender, DataGridView)
        If e.RowIndex <> -1 AndAlso _
            e.ColumnIndex <> -1 AndAlso _
            MyDataGridView.SelectedCells.Contains( _
            MyDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex)) Then
            CMS_ProjectCopyToClipBoard.Enabled = True
        Else
            CMS_ProjectCopyToClipBoard.Enabled = False
        End If
    End Sub

    Private Sub PaintAlternateRowBorders(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DgvSectionPropsActive.CellPainting
        ' The / operator divides as floating point and Int rounds down, so the two sides differ
        ' only for odd indices: 3 / 2 = 1.5 against 1. The column-header row (-1) also passes,
        ' since Int(-0.5) is -1.
        If e.RowIndex / 2 <> Int(e.RowIndex / 2) Then
            ' The listed parts are painted first so the extra border is drawn on top of the
            ' finished cell.
            e.Paint(e.CellBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border Or DataGridViewPaintParts.ContentForeground Or DataGridViewPaintParts.ErrorIcon Or DataGridViewPaintParts.Focus Or DataGridViewPaintParts.SelectionBackground)

            ' The border widths are in the order left, top, right, bottom, so only a 3-pixel
            ' bottom line is drawn. It always uses DgvSectionPropsActive.GridColor, whichever
            ' grid raised the event.
            ControlPaint.DrawBorder(e.Graphics, e.CellBounds, DgvSectionPropsActive.GridColor, 0, ButtonBorderStyle.Solid, DgvSectionPropsActive.GridColor, 0, ButtonBorderStyle.Solid, DgvSectionPropsActive.GridColor, 0, ButtonBorderStyle.Solid, DgvSectionPropsActive.GridColor, 3, ButtonBorderStyle.Solid)

            ' Marking the event handled keeps the default painting from drawing over the border.
            ' Even rows fall through to normal painting.
            e.Handled = True
        End If
    End Sub

    Private Sub CloseButtonClick(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Writes a reaction table into the given RichTextBox, listing only nodes with at least one
    ''' constrained or spring-supported degree of freedom, followed by footnotes and an optional
    ''' colour legend.
    ''' </summary>
    Public Sub AddConstraintSpringReactionsToRichTextBox(ByVal MyRichTextBox As RichTextBox)

        Dim ColorValue As Color
        Dim NewRegularFont As Font = New Font("Courier New", 10)
        Dim NewBoldFont As Font = New Font("Courier New", 10, FontStyle.Bold)
        Dim NewFont As Font = New Font("Courier New", 8)

        Dim MyFontGeorgia As Font = New Font("Georgia", 10)
        Dim myUnderlineFont As Font = New Font("Georgia", 10, FontStyle.Underline)
        Dim myBoldFont As Font = New Font("Georgia", 10, FontStyle.Bold)
        Dim myBoldUnderlineFont As Font = New Font("Georgia", 10, FontStyle.Bold Or FontStyle.Underline)
        Dim BackColor As Color = Color.Black
        Dim ForeColor As Color = Color.Transparent
        Dim I As Integer


        ' The heading comes first, in bold Courier New.
        ColorText.AppendFormattedText(MyRichTextBox, StringTable.GetString(-1870142999), NewBoldFont, BackColor, ForeColor, System.Windows.Forms.HorizontalAlignment.Left, True)


        ' A first pass over all nodes, including unrestrained ones, finds the widest formatted
        ' reaction. The width is that plus 2 with a floor of 16, so a widest value of 10
        ' characters gives 16 and one of 20 gives 22.
        Dim MaxLength As Integer = 0
        For I = 1 To ModelAndAnalysis.Model.GetNodeCount()
            Dim MyNodeViewString As String = NumberFormatter.FormatDecimals(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT(I - 1, 0), Convert.ToInt32(My.Settings.Decimals_Force))
            Dim MyNodeHtmlString2 As String = NumberFormatter.FormatDecimals(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT(I - 1, 1), Convert.ToInt32(My.Settings.Decimals_Force))
            Dim MyNodeHtmlString3 As String = NumberFormatter.FormatDecimals(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT(I - 1, 2), Convert.ToInt32(My.Settings.Decimals_Moment))
            MaxLength = Math.Max(MaxLength, Math.Max(MyNodeViewString.Length, MyNodeHtmlString2.Length))
            MaxLength = Math.Max(MyNodeHtmlString3.Length, MaxLength)
        Next
        Dim ColumnWidth As Integer = Math.Max(MaxLength + 2, 16)
        ' The four column headings are padded to the same width as the values so they line up.
        ColorText.AppendFormattedText(MyRichTextBox, StringTable.GetString(-1870149258).PadLeft(ColumnWidth) & StringTable.GetString(-1870140507).PadLeft(ColumnWidth) & StringTable.GetString(-1870140579).PadLeft(ColumnWidth) & StringTable.GetString(-1870140651).PadLeft(ColumnWidth), myBoldUnderlineFont, BackColor, ForeColor, System.Windows.Forms.HorizontalAlignment.Left, True)


        For I = 1 To ModelAndAnalysis.Model.GetNodeCount()
            Dim __NodeNumberString As String = I.ToString
            Dim __RXString As String
            Dim __RYString As String
            Dim __RZString As String
            ' A component is printed only if that degree of freedom is constrained or has non-zero
            ' spring stiffness; otherwise it stays blank. Constraint and Spring are indexed per
            ' node like the reaction matrix.
            If ModelAndAnalysis.Model.Constraint(I - 1).DXCon = True OrElse ModelAndAnalysis.Model.Spring(I - 1).DXStif <> 0 Then
                __RXString = NumberFormatter.FormatDecimals(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT(I - 1, 0), Convert.ToInt32(My.Settings.Decimals_Force))
            Else
                __RXString = String.Empty
            End If
            If ModelAndAnalysis.Model.Constraint(I - 1).DYCon = True OrElse ModelAndAnalysis.Model.Spring(I - 1).DYStif <> 0 Then
                __RYString = NumberFormatter.FormatDecimals(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT(I - 1, 1), Convert.ToInt32(My.Settings.Decimals_Force))
            Else
                __RYString = String.Empty
            End If
            If ModelAndAnalysis.Model.Constraint(I - 1).RZCon = True OrElse ModelAndAnalysis.Model.Spring(I - 1).RZStif <> 0 Then
                __RZString = NumberFormatter.FormatDecimals(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT(I - 1, 2), Convert.ToInt32(My.Settings.Decimals_Moment))
            Else
                __RZString = String.Empty
            End If

            ' Nodes with no supported degree of freedom are left out of the table completely.
            If __RXString = String.Empty AndAlso _
                __RYString = String.Empty AndAlso _
                __RZString = String.Empty Then
                Continue For
            End If

            ' Each row takes four appends: the node number with the final flag True, then its
            ' three values with False.
            ColorText.AppendFormattedText(MyRichTextBox, __NodeNumberString.PadLeft(ColumnWidth), MyFontGeorgia, BackColor, ForeColor, System.Windows.Forms.HorizontalAlignment.Left, True)
            ' A blank component keeps the default colour. When a degree of freedom is both
            ' constrained and sprung, the constraint colour wins because it is tested first.
            If ModelAndAnalysis.Model.Spring(I - 1).DXStif = 0 AndAlso Not ModelAndAnalysis.Model.Constraint(I - 1).DXCon Then
                ColorValue = ForeColor
            Else
                If ModelAndAnalysis.Model.Constraint(I - 1).DXCon = True Then
                    ColorValue = My.Settings.App_ColorConstrainedDOF
                ElseIf ModelAndAnalysis.Model.Spring(I - 1).DXStif <> 0 Then
                    ColorValue = My.Settings.App_ColorSpringDOF
                End If

            End If
            ' With colours turned off in settings, the choice above is overridden and the default
            ' colour is used.
            If Not My.Settings.Results_AnalysisReportUseColors Then
                ColorValue = ForeColor
            End If
            ColorText.AppendFormattedText(MyRichTextBox, __RXString.PadLeft(ColumnWidth), MyFontGeorgia, BackColor, ColorValue, System.Windows.Forms.HorizontalAlignment.Left, False)
            ' The Y component repeats the X colour logic with DYCon and DYStif.
            If ModelAndAnalysis.Model.Spring(I - 1).DYStif = 0 AndAlso Not ModelAndAnalysis.Model.Constraint(I - 1).DYCon Then
                ColorValue = ForeColor
            Else
                If ModelAndAnalysis.Model.Constraint(I - 1).DYCon = True Then
                    ColorValue = My.Settings.App_ColorConstrainedDOF
                ElseIf ModelAndAnalysis.Model.Spring(I - 1).DYStif <> 0 Then
                    ColorValue = My.Settings.App_ColorSpringDOF
                End If

            End If
            If Not My.Settings.Results_AnalysisReportUseColors Then
                ColorValue = ForeColor
            End If
            ColorText.AppendFormattedText(MyRichTextBox, __RYString.PadLeft(ColumnWidth), MyFontGeorgia, BackColor, ColorValue, System.Windows.Forms.HorizontalAlignment.Left, False)
            ' The rotational component repeats the same logic with RZCon and RZStif, and its value
            ' uses the moment decimals.
            If ModelAndAnalysis.Model.Spring(I - 1).RZStif = 0 AndAlso Not ModelAndAnalysis.Model.Constraint(I - 1).RZCon Then
                ColorValue = ForeColor
            Else
                If ModelAndAnalysis.Model.Constraint(I - 1).RZCon = True Then
                    ColorValue = My.Settings.App_ColorConstrainedDOF
                ElseIf ModelAndAnalysis.Model.Spring(I - 1).RZStif <> 0 Then
                    ColorValue = My.Settings.App_ColorSpringDOF
                End If

            End If
            If Not My.Settings.Results_AnalysisReportUseColors Then
                ColorValue = ForeColor
            End If
            ColorText.AppendFormattedText(MyRichTextBox, __RZString.PadLeft(ColumnWidth), MyFontGeorgia, BackColor, ColorValue, System.Windows.Forms.HorizontalAlignment.Left, False)
        Next


        ' A blank line separates the table from the footnotes.
        MyRichTextBox.AppendText(vbCrLf)


        ColorText.AppendFormattedText(MyRichTextBox, StringTable.GetString(-1870143089), NewFont, BackColor, ForeColor, System.Windows.Forms.HorizontalAlignment.Left, True)
        ' The footnotes state the decimal counts taken from Decimals_Force and Decimals_Moment,
        ' the same settings used to format the values.
        ColorText.AppendFormattedText(MyRichTextBox, StringTable.GetString(-1870143162) & My.Settings.Decimals_Force & StringTable.GetString(-1870143142), NewFont, BackColor, ForeColor, System.Windows.Forms.HorizontalAlignment.Left, True)
        ColorText.AppendFormattedText(MyRichTextBox, StringTable.GetString(-1870143116) & My.Settings.Decimals_Moment & StringTable.GetString(-1870143142), NewFont, BackColor, ForeColor, System.Windows.Forms.HorizontalAlignment.Left, True)

        ' The legend is written only when colours are on, using the same two setting colours as
        ' the values so the key matches the table.
        If My.Settings.Results_AnalysisReportUseColors Then
            ColorText.AppendFormattedText(MyRichTextBox, StringTable.GetString(-1870143201), NewFont, BackColor, ForeColor, System.Windows.Forms.HorizontalAlignment.Left, True)
            ColorText.AppendFormattedText(MyRichTextBox, StringTable.GetString(-1870143182), NewFont, BackColor, ForeColor, System.Windows.Forms.HorizontalAlignment.Left, False)
            ColorValue = My.Settings.App_ColorConstrainedDOF
            ColorText.AppendFormattedText(MyRichTextBox, StringTable.GetString(-1870160178), NewFont, BackColor, ColorValue, System.Windows.Forms.HorizontalAlignment.Left, False)
            ColorText.AppendFormattedText(MyRichTextBox, StringTable.GetString(-1870160168), NewFont, BackColor, ForeColor, System.Windows.Forms.HorizontalAlignment.Left, False)
            ColorValue = My.Settings.App_ColorSpringDOF
            ColorText.AppendFormattedText(MyRichTextBox, StringTable.GetString(-1870160148), NewFont, BackColor, ColorValue, System.Windows.Forms.HorizontalAlignment.Left, False)
        End If
        If ModelAndAnalysis.Model.GetNodeCount() > 10 Then
            Stop
        End If
    End Sub
End Class
