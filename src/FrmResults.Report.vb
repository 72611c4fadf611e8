' Builds the results report for this form and handles its result-related controls. BuildReport
' assembles the report in an off-screen RichTextBox: a title block, then the node displacement,
' element end force and reaction sections chosen by three check boxes, then six rendered model
' images pasted through the clipboard, and finally copies the RTF into RtbResults. The section
' writers share one layout rule: a first pass measures every formatted value, the column width is
' the longest plus two but at least 16, and a second pass writes right-aligned rows. Decimal,
' color and diagram options live in My.Settings, and changing one refreshes only the view on the
' selected tab, while JustLoadedForm suppresses rebuilds while it is set.
Partial Public Class FrmResults
    Inherits Form

#Region "Variables and Properties"

#End Region ' "Variables and Properties"

    ''' <summary>
    ''' Writes the element end force table: a bold title, an underlined header sized to the widest
    ''' value, two rows per element, then notes on the sign convention, decimals and color legend.
    ''' The values arrive from ReportElementLocalForces as six preformatted strings per element, so
    ''' this method only lays them out; sharing one padding for labels, values and headers is what
    ''' keeps every row aligned under N, V and M.
    ''' </summary>
    Public Sub AddElementEndForcesToRichTextBox(ByVal MyRichTextBox As RichTextBox)
        Dim fntRegular As New Font("Microsoft Sans Serif", 10)
        Dim fntBoldit As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim fntItali As New Font("Microsoft Sans Serif", 8)
        Dim fntCourNew10 As New Font("Courier New", 10)
        Dim fntCourNewUL10 As New Font("Courier New", 10, FontStyle.Underline)
        Dim fntCourNewB10 As New Font("Courier New", 10, FontStyle.Bold)
        Dim fntCourNewBUL10 As New Font("Courier New", 10, (FontStyle.Bold Or FontStyle.Underline))
        Dim fgcolor As Color = Color.Black
        Dim fbcolor As Color = Color.Transparent

        Dim padding As Integer
        Dim axialI, momentI, axialJ, shearJ As String
        Dim shearI, momentJ As String
        Dim hingeBackColor As Color

        ColorText.AppendFormattedText(MyRichTextBox, "Element End Forces", fntBoldit, fgcolor, fbcolor, HorizontalAlignment.Left, True)

        Dim maxCharLen As Integer = 0
        ' This first pass only measures the strings, because the header must be written with
        ' the final width before any row. ReportElementLocalForces is called again for each element in the
        ' second loop.
        For i As Integer = 1 To ModelAndAnalysis.Model.NumELEMENTS
            Dim EachNod(5) As String
            EachNod = ReportElementLocalForces(i)
            axialI = EachNod(0)
            shearI = EachNod(1)
            momentI = EachNod(2)
            axialJ = EachNod(3)
            shearJ = EachNod(4)
            momentJ = EachNod(5)
            maxCharLen = Math.Max(Math.Max(axialI.Length, shearI.Length), maxCharLen)
            maxCharLen = Math.Max(momentI.Length, maxCharLen)
            maxCharLen = Math.Max(axialJ.Length, maxCharLen)
            maxCharLen = Math.Max(shearJ.Length, maxCharLen)
            maxCharLen = Math.Max(momentJ.Length, maxCharLen)
        Next i

        ' Every column shares one width: the longest value plus two spaces, never below 16.
        ' Example: a longest string of 18 characters gives 20; a longest of 9 gives 11, which is
        ' raised to 16. PadLeft right-aligns each value, so numbers line up on their last digit in
        ' the monospaced font.
        padding = Math.Max(maxCharLen + 2, 16)
        ' The header labels use the same padding as the values, so each label sits over the right
        ' edge of its column.
        ColorText.AppendFormattedText(MyRichTextBox, "Element#".PadLeft(padding) + "N".PadLeft(padding) + "V".PadLeft(padding) + "M".PadLeft(padding), fntCourNewBUL10, fgcolor, fbcolor, HorizontalAlignment.Left, True)

        ' Each element takes two lines with the same label. The first holds EachNodelast(0) to
        ' (2) in plain text and the second holds (3) to (5) underlined, which closes off the
        ' element. ReportElementLocalForces takes the 1-based element number, while Model.Element is
        ' indexed from zero.
        For IndElement As Integer = 1 To ModelAndAnalysis.Model.NumELEMENTS

            Dim linestrja As String
            Dim EachNodelast(5) As String

            ' The label is the 1-based element number with a closing parenthesis; element 3 gives
            ' "3)" padded to the column width.
            linestrja = IndElement.ToString + ")"
            EachNodelast = ReportElementLocalForces(IndElement)
            axialI = EachNodelast(0)
            shearI = EachNodelast(1)
            momentI = EachNodelast(2)
            axialJ = EachNodelast(3)
            shearJ = EachNodelast(4)
            momentJ = EachNodelast(5)

            ColorText.AppendFormattedText(MyRichTextBox, linestrja.PadLeft(padding), fntCourNew10, fgcolor, fbcolor, HorizontalAlignment.Left, True)
            ColorText.AppendFormattedText(MyRichTextBox, axialI.PadLeft(padding), fntCourNew10, fgcolor, fbcolor, HorizontalAlignment.Left, False)
            ColorText.AppendFormattedText(MyRichTextBox, shearI.PadLeft(padding), fntCourNew10, fgcolor, fbcolor, HorizontalAlignment.Left, False)
            ' The moment cell of the first row gets the hinge back color only when the element's
            ' HingeI flag is set; all other cells keep the transparent background. Model.Element
            ' is zero-based, hence IndElement - 1.
            If ModelAndAnalysis.Model.Element(IndElement - 1).HingeI = False Then
                hingeBackColor = fbcolor
            Else
                hingeBackColor = My.Settings.App_ColorHingeDOF
            End If
            ' With colors turned off, the hinge color chosen above is thrown away here, so the
            ' table is plain whatever the hinge flags are.
            If My.Settings.Results_AnalysisReportUseColors = False Then hingeBackColor = fbcolor
            ColorText.AppendFormattedText(MyRichTextBox, momentI.PadLeft(padding), fntCourNew10, fgcolor, hingeBackColor, HorizontalAlignment.Left, False)

            linestrja = IndElement.ToString + ")"
            ' The label is repeated so the second row also names its element; only the font
            ' differs between the two rows.
            ColorText.AppendFormattedText(MyRichTextBox, linestrja.PadLeft(padding), fntCourNewUL10, fgcolor, fbcolor, HorizontalAlignment.Left, True)
            ColorText.AppendFormattedText(MyRichTextBox, axialJ.PadLeft(padding), fntCourNewUL10, fgcolor, fbcolor, HorizontalAlignment.Left, False)
            ColorText.AppendFormattedText(MyRichTextBox, shearJ.PadLeft(padding), fntCourNewUL10, fgcolor, fbcolor, HorizontalAlignment.Left, False)
            ' Same hinge rule for the second row's moment cell, this time using HingeJ.
            If ModelAndAnalysis.Model.Element(IndElement - 1).HingeJ = False Then
                hingeBackColor = fbcolor
            Else
                hingeBackColor = My.Settings.App_ColorHingeDOF
            End If
            If My.Settings.Results_AnalysisReportUseColors = False Then hingeBackColor = fbcolor
            ColorText.AppendFormattedText(MyRichTextBox, momentJ.PadLeft(padding), fntCourNewUL10, fgcolor, hingeBackColor, HorizontalAlignment.Left, False)

        Next IndElement

        ' To force an extra blank line at the end.
        MyRichTextBox.AppendText(vbNewLine)

        ' The note follows the diagram setting: when diagrams are on, each of the three sign
        ' conventions is reported from its own DrawNVM setting; otherwise one fixed sentence
        ' states the convention.
        If My.Settings.Results_ElementLocalForcesAsDiagrams Then
            ColorText.AppendFormattedText(MyRichTextBox, "Local diagrams in this document are in accordance with your Results tab preferences.", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
            If My.Settings.DrawNVM_AxialPositiveInTension Then
                ColorText.AppendFormattedText(MyRichTextBox, "Axial positive in tension.", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
            Else
                ColorText.AppendFormattedText(MyRichTextBox, "Axial positive in compression.", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
            End If
            If My.Settings.DrawNVM_ShearPositiveClockwise Then
                ColorText.AppendFormattedText(MyRichTextBox, "Shear positive clockwise.", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
            Else
                ColorText.AppendFormattedText(MyRichTextBox, "Shear positive counter clockwise.", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
            End If
            If My.Settings.DrawNVM_MomentPositiveBottomFiberTension Then
                ColorText.AppendFormattedText(MyRichTextBox, "Moment positive bottom fiber tension.", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
            Else
                ColorText.AppendFormattedText(MyRichTextBox, "Moment positive top fiber tension.", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
            End If

        Else
            ColorText.AppendFormattedText(MyRichTextBox, "Element forces in this document are for element local positive axial and shear, and positive moment top fiber in tension.", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
        End If

        ' The counts printed are the current Decimals_Force and Decimals_Moment settings, which
        ' the decimal NumericUpDown handlers further down write.
        ColorText.AppendFormattedText(MyRichTextBox, "Force decimals shown in this dialog box are set to " & My.Settings.Decimals_Force & ".", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)

        ColorText.AppendFormattedText(MyRichTextBox, "Moment decimals shown in this dialog box are set to " & My.Settings.Decimals_Moment & ".", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)

        ' The legend appears only with colors on and shows a sample of the hinge back color next
        ' to its label.
        If My.Settings.Results_AnalysisReportUseColors = True Then
            ColorText.AppendFormattedText(MyRichTextBox, "Color printouts for this report are turned on.", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
            ColorText.AppendFormattedText(MyRichTextBox, "Element hinge", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, False)
            hingeBackColor = My.Settings.App_ColorHingeDOF
            ColorText.AppendFormattedText(MyRichTextBox, "(hinge)", fntItali, fgcolor, hingeBackColor, HorizontalAlignment.Left, False)
        End If

        ' To force an extra blank line at the end.
        MyRichTextBox.AppendText(vbNewLine)

        If ModelAndAnalysis.Model.GetNodeCount() > 10 Then
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Writes the node displacement table with the same two-pass layout as the end force table.
    ''' Each row holds the node number and the X, Y and rotation values from row i - 1 of
    ''' RESULTSNodesDisplacementsMAT, rounded with Decimals_Displacement for X and Y and
    ''' Decimals_Rotation for rotation. Each value cell can be shaded to show whether that degree of
    ''' freedom is constrained or has a spring.
    ''' </summary>
    Public Sub AddNodeDisplacementsToRichTextBox(ByVal MyRichTextBox As RichTextBox)
        Dim fntRegular As New Font("Microsoft Sans Serif", 10)
        Dim fntBoldit As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim fntItali As New Font("Microsoft Sans Serif", 8)
        Dim fntCourNew10 As New Font("Courier New", 10)
        Dim fntCourNewUL10 As New Font("Courier New", 10, FontStyle.Underline)
        Dim fntCourNewB10 As New Font("Courier New", 10, FontStyle.Bold)
        Dim fntCourNewBUL10 As New Font("Courier New", 10, (FontStyle.Bold Or FontStyle.Underline))
        Dim fgcolor As Color = Color.Black
        Dim fbcolor As Color = Color.Transparent

        Dim padding As Integer
        Dim DxS, DyS, RzS As String
        Dim ColorToShow As Color

        ColorText.AppendFormattedText(MyRichTextBox, "Constained Node Displacements", fntBoldit, fgcolor, fbcolor, HorizontalAlignment.Left, True)

        Dim maxCharLen As Integer = 0
        ' The rounded strings are measured, not the raw numbers, because the decimal settings
        ' decide how long each printed value is; the second loop rounds again with the same
        ' settings so the lengths match.
        For i As Integer = 1 To ModelAndAnalysis.Model.GetNodeCount()
            DxS = NumberFormatter.RoundOffString(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(i - 1, 0), My.Settings.Decimals_Displacement)
            DyS = NumberFormatter.RoundOffString(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(i - 1, 1), My.Settings.Decimals_Displacement)
            RzS = NumberFormatter.RoundOffString(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(i - 1, 2), My.Settings.Decimals_Rotation)
            maxCharLen = Math.Max(Math.Max(DxS.Length, DyS.Length), maxCharLen)
            maxCharLen = Math.Max(RzS.Length, maxCharLen)
        Next i

        ' Same width rule as the end force table: longest rounded value plus two, at least 16.
        padding = Math.Max(maxCharLen + 2, 16)
        ColorText.AppendFormattedText(MyRichTextBox, "Node#".PadLeft(padding) + "X".PadLeft(padding) + "Y".PadLeft(padding) + "Rotation".PadLeft(padding), fntCourNewBUL10, fgcolor, fbcolor, HorizontalAlignment.Left, True)

        For i As Integer = 1 To ModelAndAnalysis.Model.GetNodeCount()

            Dim LineStr As String

            LineStr = i.ToString
            DxS = NumberFormatter.RoundOffString(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(i - 1, 0), My.Settings.Decimals_Displacement)
            DyS = NumberFormatter.RoundOffString(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(i - 1, 1), My.Settings.Decimals_Displacement)
            RzS = NumberFormatter.RoundOffString(ModelAndAnalysis.Model.RESULTSNodesDisplacementsMAT.Item(i - 1, 2), My.Settings.Decimals_Rotation)

            ColorText.AppendFormattedText(MyRichTextBox, LineStr.PadLeft(padding), fntCourNew10, fgcolor, fbcolor, HorizontalAlignment.Left, True)

            ' Shading rule for the X cell: a constraint wins over a spring, so a DOF that is
            ' constrained and also has a nonzero DXStif shows the constrained color; a nonzero
            ' stiffness without a constraint shows the spring color; neither leaves it
            ' transparent. Spring and Constraint are zero-based, indexed by node number minus one.
            If ModelAndAnalysis.Model.Spring(i - 1).DXStif = 0 AndAlso Not ModelAndAnalysis.Model.Constraint(i - 1).DXCon Then
                ColorToShow = fbcolor
            ElseIf ModelAndAnalysis.Model.Constraint(i - 1).DXCon Then
                ColorToShow = My.Settings.App_ColorConstrainedDOF
            Else
                ' If there is nothing constrained and there is spring with simple support
                If Not ModelAndAnalysis.Model.Spring(i - 1).DXStif = 0 Then
                    ColorToShow = My.Settings.App_ColorSpringDOF
                End If
            End If
            ' Turning colors off overrides whatever shading was chosen above.
            If My.Settings.Results_AnalysisReportUseColors = False Then ColorToShow = fbcolor
            ColorText.AppendFormattedText(MyRichTextBox, DxS.PadLeft(padding), fntCourNew10, fgcolor, ColorToShow, HorizontalAlignment.Left, False)
            ' Same constrained-over-spring rule for the Y cell, using DYStif and DYCon.
            If ModelAndAnalysis.Model.Spring(i - 1).DYStif = 0 AndAlso Not ModelAndAnalysis.Model.Constraint(i - 1).DYCon Then
                ColorToShow = fbcolor
            ElseIf ModelAndAnalysis.Model.Constraint(i - 1).DYCon Then
                ColorToShow = My.Settings.App_ColorConstrainedDOF
            Else
                ' If there is nothing constrained and there is spring with simple support
                If Not ModelAndAnalysis.Model.Spring(i - 1).DYStif = 0 Then
                    ColorToShow = My.Settings.App_ColorSpringDOF
                End If
            End If
            If My.Settings.Results_AnalysisReportUseColors = False Then ColorToShow = fbcolor
            ColorText.AppendFormattedText(MyRichTextBox, DyS.PadLeft(padding), fntCourNew10, fgcolor, ColorToShow, HorizontalAlignment.Left, False)
            ' Same rule for the rotation cell, using RZStif and RZCon.
            If ModelAndAnalysis.Model.Spring(i - 1).RZStif = 0 AndAlso Not ModelAndAnalysis.Model.Constraint(i - 1).RZCon Then
                ColorToShow = fbcolor
            ElseIf ModelAndAnalysis.Model.Constraint(i - 1).RZCon Then
                ColorToShow = My.Settings.App_ColorConstrainedDOF
            Else
                ' If there is nothing constrained and there is spring with simple support
                If Not ModelAndAnalysis.Model.Spring(i - 1).RZStif = 0 Then
                    ColorToShow = My.Settings.App_ColorSpringDOF
                End If
            End If
            If My.Settings.Results_AnalysisReportUseColors = False Then ColorToShow = fbcolor
            ColorText.AppendFormattedText(MyRichTextBox, RzS.PadLeft(padding), fntCourNew10, fgcolor, ColorToShow, HorizontalAlignment.Left, False)

        Next i

        MyRichTextBox.AppendText(vbNewLine)

        ' The footer reports the current displacement and rotation decimal settings used for the
        ' rounding above.
        ColorText.AppendFormattedText(MyRichTextBox, "Decimals shown for nodal displacements and rotations", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
        ColorText.AppendFormattedText(MyRichTextBox, "Displacement decimals are set to " & My.Settings.Decimals_Displacement & ".", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
        ColorText.AppendFormattedText(MyRichTextBox, "Rotation decimals are set to " & My.Settings.Decimals_Rotation & ".", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)

        ' The legend is written only with colors on, with single spaces separating the constrained
        ' and spring color samples.
        If My.Settings.Results_AnalysisReportUseColors = True Then
            ColorText.AppendFormattedText(MyRichTextBox, "Color printouts for this report are turned on.", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, True)
            ColorText.AppendFormattedText(MyRichTextBox, " ", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, False)
            ColorToShow = My.Settings.App_ColorConstrainedDOF
            ColorText.AppendFormattedText(MyRichTextBox, "(constrained)", fntItali, fgcolor, ColorToShow, HorizontalAlignment.Left, False)
            ColorText.AppendFormattedText(MyRichTextBox, " ", fntItali, fgcolor, fbcolor, HorizontalAlignment.Left, False)
            ColorToShow = My.Settings.App_ColorSpringDOF
            ColorText.AppendFormattedText(MyRichTextBox, "(spring)", fntItali, fgcolor, ColorToShow, HorizontalAlignment.Left, False)
        End If

        MyRichTextBox.AppendText(vbNewLine)

        If ModelAndAnalysis.Model.GetNodeCount() > 10 Then
            System.Diagnostics.Debugger.Break()
        End If
    End Sub

#Region "Subroutines"

    ''' <summary>
    ''' Rebuilds the whole report shown in RtbResults. Everything is written to a temporary
    ''' RichTextBox, and only its RTF is assigned to RtbResults at the end, so the visible box
    ''' changes in one step. It runs when a section check box, the color option or a decimal setting
    ''' changes while the report tab is selected, and from PopulateAllFormElementsAndDraw.
    ''' </summary>
    Private Sub BuildReport()
        Dim fntRegular As New Font("Microsoft Sans Serif", 10)
        Dim fntBoldit As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim fntItali As New Font("Microsoft Sans Serif", 8)
        Dim fntCourNew10 As New Font("Courier New", 10)
        Dim fntCourNewUL10 As New Font("Courier New", 10, FontStyle.Underline)
        Dim fntCourNewB10 As New Font("Courier New", 10, FontStyle.Bold)
        Dim fntCourNewBUL10 As New Font("Courier New", 10, (FontStyle.Bold Or FontStyle.Underline))
        Dim RichTextBox1 As New RichTextBox
        Dim fgcolor As Color = Color.Black
        Dim fbcolor As Color = Color.Transparent

        ' While JustLoadedForm is set nothing is built, so check box and option events raised
        ' during form setup do not start a rebuild.
        If JustLoadedForm = True Then Exit Sub

        ' The wait cursor and Refresh let the status notification paint before the lengthy work on
        ' the UI thread begins.
        Cursor.Current = Cursors.WaitCursor
        StatusNotifier.ShowNotification(LblOutput, "Creating report", StatusNotifier.NotificationKind.Information, 4)
        Me.Refresh()

        RichTextBox1.Text = String.Empty

        ColorText.AppendFormattedText(RichTextBox1, "Model Results", fntBoldit, fgcolor, fbcolor, HorizontalAlignment.Left, False)
        ColorText.AppendFormattedText(RichTextBox1, "Generated " + Utilities.GetCurrentFileName() + " using ObmeVex Beam", fntRegular, fgcolor, fbcolor, HorizontalAlignment.Left, True)
        ColorText.AppendFormattedText(RichTextBox1, "Date = " + System.DateTime.Today.ToString("dd-MMM-yyyy") + " ", fntRegular, fgcolor, fbcolor, HorizontalAlignment.Left, True)
        ColorText.AppendFormattedText(RichTextBox1, System.DateTime.Now.ToLongTimeString + vbNullString, fntRegular, fgcolor, fbcolor, HorizontalAlignment.Left, False)

        ' Sections appear in this fixed order, each only when its box is ticked: ChkPlotBarAxial
        ' controls displacements, ChkPlotBarFaceShear end forces and ChkPlotBarFaceMoment
        ' reactions. With none ticked the report holds the title block and the images only.
        If ChkPlotBarAxial.Checked = True Then AddNodeDisplacementsToRichTextBox(RichTextBox1)
        If ChkPlotBarFaceShear.Checked = True Then AddElementEndForcesToRichTextBox(RichTextBox1)
        If ChkPlotBarFaceMoment.Checked = True Then AddConstraintSpringReactionsToRichTextBox(RichTextBox1)

        ' To force an extra blank line at the end.
        RichTextBox1.AppendText(vbNewLine)
        RichTextBox1.AppendText(vbNewLine)
        RichTextBox1.AppendText(vbNewLine)

#Region "Create Picture Boxes and add image to rich text"
        Dim MyDisplayDrawing As New PictureBox
        Dim setwid, setht As Integer
        ' GetBoundingBox gives the minimum corner at index 0 and the maximum at index 1; the
        ' aspect ratio is model height over width. A zero width is given a huge ratio so it falls
        ' into the tallest case.
        Dim relationsform = ModelAndAnalysis.Model.GetBoundingBox()
        Dim minPoint = relationsform(0)
        Dim maxPoint = relationsform(1)
        Dim xmaxminusxmin As Double = maxPoint.X - minPoint.X
        Dim ymaxminusymin As Double = maxPoint.Y - minPoint.Y
        Dim myaspectnew As Double
        If (xmaxminusxmin = 0) Then
            myaspectnew = 999999
        Else
            myaspectnew = (ymaxminusymin / xmaxminusxmin)
        End If

        ' The picture fits an 800 by 400 box or its 400 by 800 turn, tested in order: a ratio
        ' above 2 gives 400 wide by 800 high; below 0.5 gives 800 by 400; 0.5 to 1 keeps width 800
        ' and scales the height, e.g. 0.6 gives 800 by 480; 1 to 2 keeps height 800 and scales the
        ' width, e.g. 1.6 gives 500 by 800. A ratio of exactly 1 matches the third case first and
        ' gives 800 by 800.
        setwid = 800
        setht = 400
        Select Case myaspectnew
            Case Is > (setwid / setht)
                MyDisplayDrawing.Width = setht
                MyDisplayDrawing.Height = setwid
            Case Is < (setht / setwid)
                MyDisplayDrawing.Width = setwid
                MyDisplayDrawing.Height = setht
            Case (setht / setwid) To 1
                MyDisplayDrawing.Width = setwid
                MyDisplayDrawing.Height = setwid * myaspectnew
            Case 1 To (setwid / setht)
                MyDisplayDrawing.Height = setwid
                MyDisplayDrawing.Width = setwid / myaspectnew
        End Select

        Dim MyViewState As AppState.ViewState = Nothing
        ' Draws the model once for each integer 0 to 5 cast to ExportOptions, so six images are
        ' added in the enum's numeric order, each followed by two blank lines. MyViewState starts
        ' as Nothing and is passed to every AnimateTransition call. The pasted image is whatever
        ' AppState.DrawBitmap holds after the draw, and anything the user had on the clipboard is
        ' replaced and then cleared.
        For drawIndex As Integer = 0 To 5
            Dim myDrawOptions As AppState.ExportOptions = CType(drawIndex, AppState.ExportOptions)
            ' Draw the model with these options
            ModelRenderer.AnimateTransition(MyDisplayDrawing, MyViewState, False, False, myDrawOptions)

            ' Copy image to clipboard
            Clipboard.SetImage(CType(AppState.DrawBitmap, Image))

            ' Paste the clipboard into my rich textbox control
            RichTextBox1.Paste()

            ' Add line-feeds to put a space between images
            RichTextBox1.AppendText(vbNewLine)
            RichTextBox1.AppendText(vbNewLine)

            ' Clear the clipboard from the last paste to ensure the memory is freed
            Clipboard.Clear()
        Next drawIndex

        ' Copy the contents of the built report into the displayed rich text box
        RtbResults.Rtf = RichTextBox1.Rtf
        ' The temporary box is disposed only after its RTF has been copied; RtbResults keeps the
        ' assigned text.
        RichTextBox1.Dispose()

#End Region ' "Create Picture Boxes and add image to rich text"

        ' Restores the cursor and hides the status label that was shown when the build started.
        Cursor.Current = Cursors.Default
        LblOutput.Visible = False

        If ModelAndAnalysis.Model.GetNodeCount() > 10 Then
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Regenerates the displacement data through ReportNodeDisplacements, then resets the sort
    ''' glyph of DgvMaterial's sorted column so the header no longer shows a sort direction after
    ''' the reload.
    ''' </summary>
    Private Sub ReloadDisplacementsGrid(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSelectMat.Click
        ' Call to sub to reload data forcing a resort to new values.
        ReportNodeDisplacements()
        ' Take off any existing glyphs
        If Not DgvMaterial.SortedColumn Is Nothing Then
            DgvMaterial.SortedColumn.HeaderCell.SortGlyphDirection = SortOrder.None
        End If
    End Sub

    ''' <summary>
    ''' For cells in the columns at index 4 and 9, the cell is painted normally and then a 3-pixel
    ''' right border in the grid color is drawn over it; the left, top and bottom widths are 0.
    ''' Setting Handled keeps the grid from repainting those cells over the custom border. Column
    ''' header cells carry the same ColumnIndex, so they get the thick border too.
    ''' </summary>
    Private Sub PaintSelectedColumnBorders(ByVal sender As Object, ByVal b As DataGridViewCellPaintingEventArgs) Handles DgvInternalForcesGlobal.CellPainting
        ' This event draws a thicker right border on two columns.
        If DgvInternalForcesGlobal.Columns(4).Index = b.ColumnIndex OrElse _
            DgvInternalForcesGlobal.Columns(9).Index = b.ColumnIndex Then
            b.Paint(b.CellBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border Or DataGridViewPaintParts.ContentForeground Or DataGridViewPaintParts.ErrorIcon Or DataGridViewPaintParts.Focus Or DataGridViewPaintParts.SelectionBackground)
            ControlPaint.DrawBorder(b.Graphics, b.CellBounds, DgvInternalForcesGlobal.GridColor, 0, ButtonBorderStyle.Solid, DgvInternalForcesGlobal.GridColor, 0, ButtonBorderStyle.Solid, DgvInternalForcesGlobal.GridColor, 3, ButtonBorderStyle.Solid, DgvInternalForcesGlobal.GridColor, 0, ButtonBorderStyle.Solid)
            b.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as for the displacement grid: ReportConstraintAndSpringReactions reloads the
    ''' reactions, and the sort glyph of DgvResultsSupports is reset.
    ''' </summary>
    Private Sub ClearReactionsSortGlyph(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSelectNodalDisp.Click
        ' Call to sub to reload data forcing a resort to new values.
        ReportConstraintAndSpringReactions()
        ' Take off any existing glyphs
        If Not DgvResultsSupports.SortedColumn Is Nothing Then
            DgvResultsSupports.SortedColumn.HeaderCell.SortGlyphDirection = SortOrder.None
        End If
    End Sub

    ''' <summary>
    ''' Copies from whichever of the five grids has focus; if none has focus, nothing is copied.
    ''' </summary>
    Private Sub CopyFocusedGridSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMS_ProjectCopyToClipBoard.Click
        ' Grab the focused DataGridview and copy the selection to the clipboard.
        If DgvMaterial.Focused Then
            CopyDgvSelectionToClipboard(DgvMaterial)
        ElseIf DgvNodalDisp.Focused Then
            CopyDgvSelectionToClipboard(DgvNodalDisp)
        ElseIf DgvResultsSupports.Focused Then
            CopyDgvSelectionToClipboard(DgvResultsSupports)
        ElseIf DgvInternalForcesGlobal.Focused Then
            CopyDgvSelectionToClipboard(DgvInternalForcesGlobal)
        ElseIf DgvSectionPropsActive.Focused Then
            CopyDgvSelectionToClipboard(DgvSectionPropsActive)
        End If
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab in the four decimal boxes: SuppressKeyPress drops the Enter so no bell
    ''' sounds, and SendKeys moves focus to the next control, which raises Leave and lets
    ''' ResetEmptyNumericInput run.
    ''' </summary>
    Private Sub HandleEnterKeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles NumDecimalsDisplacement.KeyDown, NumDecimalsRotation.KeyDown, NumDecimalsForce.KeyDown, NumDecimalsMoment.KeyDown
        If e.KeyCode = Keys.Enter Then
            'Gobble up the error bell 
            e.SuppressKeyPress = True
            'When you press the enter key send the tab key to move forward 
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub ResetEmptyNumericInput(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumDecimalsDisplacement.Leave, NumDecimalsRotation.Leave, NumDecimalsForce.Leave, NumDecimalsMoment.Leave
        ' This handles numeric up down boxes so when you click in one and you then hit 
        ' enter to go to the next, this allows the 0 to not show as empty.
        ' An empty box would otherwise cause an exception when its value is used.

        Dim UpDownNumericControl As System.Windows.Forms.NumericUpDown
        ' Controls(1) is the text entry part of the NumericUpDown. When the user has cleared it,
        ' both the shown text and Value are set to 0 so the box and the stored setting agree; if
        ' Value was not already 0, this also raises ValueChanged, which saves 0 to the matching
        ' setting.
        UpDownNumericControl = CType(sender, System.Windows.Forms.NumericUpDown)
        If UpDownNumericControl.Controls(1).Text = String.Empty Then
            ' If we are in here, the numericupdown control text has been changed and is empty
            UpDownNumericControl.Controls(1).Text = "0"
            UpDownNumericControl.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Stores the changed decimal count in the setting for that box, refreshes only the views on
    ''' the selected tab that show those values, and then always redraws the main form's picture.
    ''' The box is identified by comparing Name, so each box maps to exactly one setting.
    ''' </summary>
    Private Sub Handle_NumericUpDown_Form_buttons_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumDecimalsDisplacement.ValueChanged, NumDecimalsRotation.ValueChanged, NumDecimalsForce.ValueChanged, NumDecimalsMoment.ValueChanged
        ' Value changes raised while the form is loading are ignored, so the initial values do not
        ' overwrite the settings or trigger rebuilds.
        If JustLoadedForm = True Then Exit Sub

        ' One handler to handle all my numericupdown value changed events.
        Dim UpDownNumericControl As System.Windows.Forms.NumericUpDown
        ' Cast the raw object back to the type of a NumericUpDown
        UpDownNumericControl = CType(sender, System.Windows.Forms.NumericUpDown)

        Select Case UpDownNumericControl.Name
            Case NumDecimalsDisplacement.Name
                My.Settings.Decimals_Displacement = NumDecimalsDisplacement.Value
            Case NumDecimalsRotation.Name
                My.Settings.Decimals_Rotation = NumDecimalsRotation.Value
            Case NumDecimalsForce.Name
                My.Settings.Decimals_Force = NumDecimalsForce.Value
            Case NumDecimalsMoment.Name
                My.Settings.Decimals_Moment = NumDecimalsMoment.Value
        End Select

        ' Displacement and rotation decimals affect the displacement grid, the report and the
        ' results tables; force and moment decimals affect the end forces, reactions, report and
        ' tables. The displacement, end force, reaction and results-table tabs also rebuild on
        ' Enter through the handlers below, so tabs not shown now catch up when selected.
        Select Case UpDownNumericControl.Name
            Case NumDecimalsDisplacement.Name, NumDecimalsRotation.Name
                ' Either the displacement or rotation decimals were changed, we need to update the values shown
                If TabControlMain.SelectedTab Is TabPageMaterials Then ReportNodeDisplacements()
                If TabControlMain.SelectedTab Is TabPageResultsDiagrams Then BuildReport()
                If TabControlMain.SelectedTab Is TabPageInternalForces Then ShowResultsTables()
            Case NumDecimalsForce.Name, NumDecimalsMoment.Name
                ' Either the force or moment decimals were changed, we need to update the values shown
                If TabControlMain.SelectedTab Is TabPageProfile Then ReportAllElementLocalForces()
                If TabControlMain.SelectedTab Is TabPageResultsNodalDisp Then ReportConstraintAndSpringReactions()
                If TabControlMain.SelectedTab Is TabPageResultsDiagrams Then BuildReport()
                If TabControlMain.SelectedTab Is TabPageInternalForces Then ShowResultsTables()
        End Select
        ' Refresh the drawing
        ModelRenderer.RenderPicture(My.Forms.frmMain.MyProjectDisplayCurrently, AppState.View, AppState.ExportSettings)
    End Sub

    ''' <summary>
    ''' Refreshes every result view of the form in one go: the three grids, then the report, then
    ''' the results tables, and finally redraws the main form's picture with the current view and
    ''' export settings.
    ''' </summary>
    Public Sub PopulateAllFormElementsAndDraw()
        ReportNodeDisplacements()
        ReportAllElementLocalForces()
        ReportConstraintAndSpringReactions()
        BuildReport()
        ShowResultsTables()

        ' update the forms drawing
        ModelRenderer.RenderPicture(My.Forms.frmMain.MyProjectDisplayCurrently, AppState.View, AppState.ExportSettings)
        If ModelAndAnalysis.Model.GetNodeCount() > 10 Then
            System.Diagnostics.Debugger.Break()
        End If
    End Sub

    ''' <summary>
    ''' Saves RtbResults as it currently stands, so the file holds the last built report;
    ''' RichTextBox.SaveFile given only a path writes RTF. A cancelled dialog or an empty name does
    ''' nothing, and a failed save is reported both in a message box and in the status label.
    ''' </summary>
    Private Sub SaveReportToFile(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPlotResults.Click

        Dim J_filename As String
        Dim SaveFileBox1 As New SaveFileDialog

        ' Name the save file window and set its parameters
        SaveFileBox1.DefaultExt = ".rtf"
        SaveFileBox1.Filter = "ObmeVex Rich Text Files (.rtf)|*.rtf"
        SaveFileBox1.Title = "Save ObmeVex Report"
        SaveFileBox1.FileName = "Untitled.rtf"

        ' Show the dialog and determine if and what the user did 
        If SaveFileBox1.ShowDialog() = DialogResult.OK Then
            If SaveFileBox1.FileName.Length > 0 Then
                ' This filename was found in the SaveFileDialog1
                J_filename = SaveFileBox1.FileName
                Try
                    RtbResults.SaveFile(SaveFileBox1.FileName)
                    StatusNotifier.ShowNotification(LblOutput, "Saved " + System.IO.Path.GetFileName(J_filename) + " successfully.", StatusNotifier.NotificationKind.Information, 4)
                Catch myerror As Exception
                    MsgBox("Cound not complete save." + myerror.Message, MsgBoxStyle.Critical)
                    StatusNotifier.ShowNotification(LblOutput, "Cound not complete save." + myerror.Message, StatusNotifier.NotificationKind.Error, 4)
                End Try
            End If ' SaveFileBox1.FileName.Length > 0
        End If

    End Sub

    ''' <summary>
    ''' The checked state of this radio button becomes the color setting read by the section
    ''' writers, and the report is rebuilt at once so the shading appears or disappears. It is
    ''' ignored while JustLoadedForm is set.
    ''' </summary>
    Private Sub OnUseColorsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadResultLoadCombinationInternalForces.CheckedChanged
        If JustLoadedForm = True Then Exit Sub

        ' Store whether the report uses colors.
        My.Settings.Results_AnalysisReportUseColors = RadResultLoadCombinationInternalForces.Checked

        ' Rebuild the report
        BuildReport()
    End Sub

    Private Sub OnRefreshClick(ByVal sender As Object, ByVal e As EventArgs)
        BuildReport()
    End Sub

    Private Sub OnDisplacementTabSelected(ByVal sender As Object, ByVal e As EventArgs) Handles TabControlMain.SelectedIndexChanged
        If TabControlMain.SelectedTab Is TabPageMaterials Then
        End If
    End Sub

    ''' <summary>
    ''' Each tab's Enter handler regenerates its data from the current model and settings every time
    ''' the tab is shown, not only the first time.
    ''' </summary>
    Private Sub OnDisplacementsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabPageMaterials.Enter
        ReportNodeDisplacements()
    End Sub

    Private Sub OnEndForcesChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabPageProfile.Enter
        ReportAllElementLocalForces()
    End Sub

    Private Sub OnReactionsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabPageResultsNodalDisp.Enter
        ReportConstraintAndSpringReactions()
    End Sub

    ''' <summary>
    ''' Any of the three section check boxes rebuilds the report, so ticking or unticking one adds
    ''' or removes its section right away.
    ''' </summary>
    Private Sub OnReportOptionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkPlotBarAxial.CheckedChanged, ChkPlotBarFaceShear.CheckedChanged, ChkPlotBarFaceMoment.CheckedChanged
        BuildReport()
    End Sub

    Private Sub OnNoopChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnInternalForcesTabEnter(ByVal sender As Object, ByVal e As EventArgs) Handles TabPageInternalForces.Enter
        ShowResultsTables()
    End Sub

    ''' <summary>
    ''' Saves the diagram choice, shows PnlSection when diagrams are on and PnlCrossSectionPic
    ''' otherwise, then regenerates the end forces. The same setting decides which sign convention
    ''' note AddElementEndForcesToRichTextBox writes.
    ''' </summary>
    Private Sub OnElementForcesDiagramToggled(ByVal sender As Object, ByVal e As EventArgs) Handles RadSectionPropsActive.CheckedChanged
        If JustLoadedForm = True Then Exit Sub

        My.Settings.Results_ElementLocalForcesAsDiagrams = RadSectionPropsActive.Checked
        If My.Settings.Results_ElementLocalForcesAsDiagrams Then
            PnlCrossSectionPic.Visible = False
            PnlSection.Visible = True
            PnlSection.Refresh()
        Else
            PnlCrossSectionPic.Visible = True
            PnlCrossSectionPic.Refresh()
            PnlSection.Visible = False
        End If
        ReportAllElementLocalForces()
    End Sub

    ''' <summary>
    ''' Each help button opens one topic from the help file named in App_HelpFile, using this form's
    ''' ParentForm as the owner.
    ''' </summary>
    Private Sub ShowHelpOverview(ByVal sender As Object, ByVal e As EventArgs) Handles BtnInternalForcesColor.Click
        Help.ShowHelp(Me.ParentForm, My.Settings.App_HelpFile, HelpNavigator.Topic, "Results_Overview.htm")
    End Sub

    Private Sub ShowHelpDisplacements(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSelectMatColor.Click
        Help.ShowHelp(Me.ParentForm, My.Settings.App_HelpFile, HelpNavigator.Topic, "Results_Displacements.htm")
    End Sub

    Private Sub ShowHelpEndForces(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSelectProfileColor.Click
        Help.ShowHelp(Me.ParentForm, My.Settings.App_HelpFile, HelpNavigator.Topic, "Results_EndForces.htm")
    End Sub

    Private Sub ShowHelpReactions(ByVal sender As Object, ByVal e As EventArgs) Handles BtnShowNodalDispResults.Click
        Help.ShowHelp(Me.ParentForm, My.Settings.App_HelpFile, HelpNavigator.Topic, "Results_Reactions.htm")
    End Sub

    Private Sub ShowHelpSettings(ByVal sender As Object, ByVal e As EventArgs) Handles BtnResultsDiagramsColor.Click
        Help.ShowHelp(Me.ParentForm, My.Settings.App_HelpFile, HelpNavigator.Topic, "Results_Settings.htm")
    End Sub

    Private Sub HandleGridCellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    Private Sub OnPlaceholderEvent(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

#End Region ' Subroutines

End Class
