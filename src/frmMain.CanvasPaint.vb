' Paints the model canvas: each Paint of the picture box has ModelRenderer build a frame buffer,
' copies AppState.DrawBitmap onto the control, and then draws interactive overlays on top, chosen
' by AppState.DisplaySettings and AppState.ExportSettings. A zoom-window drag draws only its
' rubber band and returns. Otherwise the handler may mark the hovered node, the grid-snap point,
' the element being drawn with its coordinate deltas, the cursor value and position labels, and
' the selected element. In equilibrium mode it also adds scaled end-force arrows and moment arcs
' read from the element results matrix. Input comes through the form's hover, drag and selection
' fields, and the bitmap and surface are disposed after the overlays are drawn.
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class frmMain

    '3. ZA RISUVANE:

    Private Sub DrawCanvas(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GetPictureBox1.Paint

        ' Locals are declared once and reused across the equilibrium blocks further down;
        ' FEPForceSignFactor, angleangle, ForceSymbolLength and ElementEndForceText are
        ' overwritten by each end-force block, so every block must set them before it draws.
        Dim FEPForceSignFactor As Integer
        Dim ForceSymbolLength As Double
        Dim sngAngle As Single
        Dim ArrowForce As Double
        Dim angleangle As Double
        Dim PenSegmentForces As Pen
        Dim ElementEndForceText As String
        Dim nomentEndNodeIEndForce As Double
        Dim nomentEndNodeJEndForce As Double
        Dim LargestMomentEndForce As Double
        Dim intBaseLocalMomentOffset As Integer
        Dim ElementaryForcesRoot As Double
        Dim BrushSEF As SolidBrush
        Dim StringFormatElementaryForceText As StringFormat
        Dim StringAlignmentFactorX As Double
        Dim StringAlignmentFactorY As Double
        Dim ForceSymbolStringHalfArrowBaseLength As Double
        Dim PersistentEndForceElementPenI As Long
        Dim PersistentEndForceElementPenJ As Long
        Dim TextNormalComponentOffset As Integer
        Dim TextShearComponentOffset As Integer
        Dim FontSEF1 As Font
        Dim brushSEF1 As SolidBrush
        Dim ElementaryForcesValueOffsetX As Integer
        Dim ElementaryForcesValueOffsetY As Integer
        Dim ForceInLocalCoordinates As Double
        Dim ShearForceInLocalCoordinates As Double
        Dim PenSegmentForcesArrowHead As Pen
        Dim LocalShearForceNodeI As Double
        Dim LocalShearForceNodeJ As Double
        Dim ElementEndForceCoordinates As PointF
        Dim PenElementHighlightTransparent As Pen
        Dim ForceSymbolHalfArrowBaseLength As Integer
        Dim ForceElementBaseMomentOffsetY As Double
        Dim InitialArrowArcRadius As Integer
        Dim ArrowBaseLength As Double
        Dim dblNormalForceLocalConstantMax As Double
        Dim dblShearForceLocalConstantMax As Double
        Dim ForceSymbolBaseLength As Integer
        Dim FirstArrowAngle As Double
        Dim SecondArrowAngle As Double
        Dim intModelCursorOffsetX As Integer
        Dim intModelCursorOffsetY As Integer
        Dim ArrowTipXNodeJ As Double
        Dim ArrowTipYNodeJ As Double
        ' Element-coloured 2 px pen with a round anchor end cap, used for the rubber-band line
        ' while a new element is dragged out.
        Dim PenSEModel_Elements As Pen = New Pen(Settings().ColorsModel_Elements, 2)
        PenSEModel_Elements.EndCap = LineCap.RoundAnchor
        Dim LeftDimensionLineLength_Model As Double
        Dim FNL2FontStyled As Font
        Dim ModelInputSnapCursorCoordinateFontStyledElementaryForces As Font
        Dim BackMainModelInputCoordinateLine2 As SolidBrush
        Dim TEXTSubscript As String
        Dim StringFormatSEF1 As StringFormat
        Dim StringFormatSEF0 As StringFormat
        Dim ForceValueOffsetX As Integer
        Dim ArrowTipXNodeI As Double
        Dim ArrowTipYNodeI As Double
        Dim ForceSymbolRotationAngle2 As Double
        Dim AAFArray2 As MathGeometry.TwoDPoint
        ' Element-coloured brush for the coordinate-delta label next to the rubber-band line.
        Dim SolidBrushModel_Elements As SolidBrush = New SolidBrush(Settings().ColorsModel_Elements)

        ' The frame buffer is rebuilt on every paint from the current view and export mode; the
        ' overlays below draw over it and must not be baked into it.
        ModelRenderer.CreateFrameBuffer(GetPictureBox1(), AppState.View, AppState.ExportSettings)
        ' The bitmap is drawn at the control origin with no scaling, so device coordinates
        ' computed by CanvasDrawing line up with it pixel for pixel.
        e.Graphics.DrawImage(AppState.DrawBitmap, 0, 0)

        ' While a zoom window is being dragged, only the rubber-band rectangle is drawn over the
        ' model and every other overlay is skipped.
        If _dragging AndAlso AppState.DisplaySettings = AppState.DisplayOptions.ZoomWindow Then
            Dim sizeRectX As Integer
            Dim sizeRectY As Integer
            ' Min of start and mouse positions gives the top-left corner whichever way the user
            ' drags. Example: start (100,50) and mouse (40,80) give corner (40,50).
            Dim intUpLeftX As Integer = Min(_dragStartX, _mousePosition.X)
            Dim intUpLeftY As Integer = Min(_dragStartY, _mousePosition.Y)

            ' Abs keeps the size non-negative, because DrawRectangle needs a positive width and
            ' height. With the example above the size is 60 by 30.
            sizeRectX = Abs(_mousePosition.X - _dragStartX)
            sizeRectY = Abs(_mousePosition.Y - _dragStartY)

            _zoomWindowPen.Color = Settings().ColorsGUI_ZoomWindow
            e.Graphics.DrawRectangle(_zoomWindowPen, intUpLeftX, intUpLeftY, sizeRectX, sizeRectY)
            ' Leaves before the node, element and result overlays, so none of them appear during a
            ' zoom drag.
            Exit Sub
        End If

        ' This gates every overlay below on _hoveredNodeIndex not passing the largest node ID.
        If _hoveredNodeIndex <= ModelAndAnalysis.Model.GetNodeCount() Then

            ' Element lookups use index - 1, so a 1-based value above NumELEMENTS has no element
            ' to draw; returning here skips every later overlay.
            If _nearestElementIndex > ModelAndAnalysis.Model.NumELEMENTS Then
                Exit Sub
            End If

            ' Highlights the hovered node only in the unzoomed element-editing view. Node lookups
            ' use _hoveredNodeIndex - 1, so the index is 1-based.
            If _nodeHovered AndAlso AppState.DisplaySettings = AppState.DisplayOptions.ZoomNO AndAlso AppState.ExportSettings = AppState.ExportOptions.Elements Then
                Dim PenSnapEdit As Pen = New Pen(Settings().ColorsGUI_ActiveNode, 3)
                Dim SolidBrushSnapEdit As SolidBrush = New SolidBrush(Settings().ColorsGUI_ActiveNode)
                Dim SolidBrushSnapEditBackground As SolidBrush = New SolidBrush(Color.FromArgb(60, Settings().ColorsGUI_ActiveNode))
                ' Bold label font at 1.15 times the node font size, with the family name taken
                ' from the string table.
                Dim FontSnapEdit As Font = New Font(StringTable.GetString(-1870176573), CSng(Convert.ToDouble(Settings().FontSize_Nodes) * 1.15), FontStyle.Bold)
                ' The -16 offsets and the 32 by 32 box centre a 32 px disc on the node's device
                ' position. The fill uses alpha 60 so the model stays visible under the marker.
                e.Graphics.FillEllipse(SolidBrushSnapEditBackground, CInt(CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(_hoveredNodeIndex - 1).X, AppState.View.Transform) - 16), CInt(CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(_hoveredNodeIndex - 1).Y, AppState.View.Transform, GetPictureBox1().Height) - 16), 32, 32)
                e.Graphics.DrawEllipse(PenSnapEdit, CInt(CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(_hoveredNodeIndex - 1).X, AppState.View.Transform) - 16), CInt(CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(_hoveredNodeIndex - 1).Y, AppState.View.Transform, GetPictureBox1().Height) - 16), 32, 32)
                ' The 1-based node number is written at the marker box corner using the shared
                ' centred string format.
                e.Graphics.DrawString(CStr(_hoveredNodeIndex), FontSnapEdit, SolidBrushSnapEdit, CInt(CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(_hoveredNodeIndex - 1).X, AppState.View.Transform) - 16), CInt(CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(_hoveredNodeIndex - 1).Y, AppState.View.Transform, GetPictureBox1().Height) - 16), _centeredStringFormat)
            End If

            ' The snap marker is shown only when snapping is on and no node is hovered, so it
            ' never competes with the node highlight.
            If Settings().DrawGeneral_SnapModeOption AndAlso Not _nodeHovered AndAlso AppState.ExportSettings = AppState.ExportOptions.Elements AndAlso AppState.DisplaySettings = AppState.DisplayOptions.ZoomNO Then
                _snapPen.Color = Settings().ColorsGUI_SnapRectangle
                ' The -6 offsets and the 12 px size centre the square on the snapped grid point,
                ' which is already in device pixels.
                e.Graphics.DrawRectangle(_snapPen, (_gridSnapX - 6), (_gridSnapY - 6), 12, 12)
            End If

            ' Preview of an element being drawn. It is suppressed once a new node has been created
            ' for this drag.
            If _dragActive AndAlso Not _createdNewNode AndAlso AppState.ExportSettings = AppState.ExportOptions.Elements Then
                Dim FontTextModelInputCoordinates As Font
                Dim StringFormatModelInputCoordinatesLine1 As StringFormat

                FontTextModelInputCoordinates = New Font(StringTable.GetString(-1870176573), Convert.ToSingle(Settings().FontSize_Elements))

                ' Device-pixel vector from the drag start to the current line end; it sets both
                ' the label direction and its placement.
                intModelCursorOffsetX = _lineEndX - _dragStartX2
                intModelCursorOffsetY = _lineEndY - _dragStartY2
                ' Pixel length of the rubber-band line, used below to turn the vector into a unit
                ' direction.
                LeftDimensionLineLength_Model = Sqrt((intModelCursorOffsetX ^ 2) + (intModelCursorOffsetY ^ 2))
                ' Y is negated because screen Y grows downward. The complex argument is then the
                ' usual counter-clockwise angle, which is what GetAlignmentForAngle is given.
                Dim TWODPointCRForcesXByY As New ComplexNumbers.ComplexNumber(intModelCursorOffsetX, -intModelCursorOffsetY)
                ' The text alignment depends on the line direction, so the label grows away from
                ' the line end instead of covering it.
                StringFormatModelInputCoordinatesLine1 = ModelRenderer.GetAlignmentForAngle(NumberFormatter.ToDegrees(TWODPointCRForcesXByY.Argument()))
                e.Graphics.DrawLine(PenSEModel_Elements, _dragStartX2, _dragStartY2, _lineEndX, _lineEndY)
                ' The label shows the model-unit deltas of the drag, rounded to the coordinate
                ' decimals setting. It is pushed 7 px past the line end along the unit direction.
                ' Example: vector (30,40) has length 50, so the text anchor moves by (4.2, 5.6).
                e.Graphics.DrawString(StringTable.GetString(-1870190978) & NumberFormatter.FormatValue(_dragEndX - _dragStartModelX, Convert.ToInt32(Settings().Decimals_Coordinate)) & StringTable.GetString(-1870191098) & NumberFormatter.FormatValue(_dragEndY - _dragStartModelY, Convert.ToInt32(Settings().Decimals_Coordinate)), FontTextModelInputCoordinates, SolidBrushModel_Elements, _lineEndX + intModelCursorOffsetX / LeftDimensionLineLength_Model * 7, _lineEndY + intModelCursorOffsetY / LeftDimensionLineLength_Model * 7, StringFormatModelInputCoordinatesLine1)
            End If

            _cursorValueBrush.Color = Settings().ColorsGUI_CursorValues
            ' The shared force pens are restyled per result mode on every paint. In a mode not
            ' listed here they keep whatever colour, width and caps the last listed mode gave
            ' them.
            Select Case AppState.ExportSettings
                Case AppState.ExportOptions.AxialForces
                    _forcePen.Color = Settings().ColorsNVM_AxialForce
                    _forceArrowPen.Color = Settings().ColorsNVM_AxialForce
                    _forceArrowPen.Width = 3
                    _forceArrowPen.StartCap = LineCap.RoundAnchor
                    _forceArrowPen.EndCap = LineCap.RoundAnchor
                Case AppState.ExportOptions.ShearForce
                    _forcePen.Color = Settings().ColorsNVM_ShearForce
                    _forceArrowPen.Color = Settings().ColorsNVM_ShearForce
                    _forceArrowPen.Width = 3
                    _forceArrowPen.StartCap = LineCap.RoundAnchor
                    _forceArrowPen.EndCap = LineCap.RoundAnchor
                Case AppState.ExportOptions.BendingMoment
                    _forcePen.Color = Settings().ColorsNVM_BendingMoment
                    _forceArrowPen.Color = Settings().ColorsNVM_BendingMoment
                    _forceArrowPen.Width = 3
                    _forceArrowPen.StartCap = LineCap.RoundAnchor
                    _forceArrowPen.EndCap = LineCap.RoundAnchor
                ' The deformed-shape mode uses a thinner pen with an arrow end cap, so the cursor
                ' line below ends in an arrowhead pointing at _endPoint.
                Case AppState.ExportOptions.StructureDeformed
                    _forcePen.Color = Settings().ColorsD_DeformedModel
                    _forceArrowPen.Color = Settings().ColorsD_DeformedModel
                    _forceArrowPen.Width = 1.5
                    _forceArrowPen.StartCap = LineCap.RoundAnchor
                    _forceArrowPen.EndCap = LineCap.ArrowAnchor
                ' Equilibrium mode draws the cursor line in the plain element colour at 1.5 px.
                Case AppState.ExportOptions.EquilibriumCalculations
                    _forcePen.Color = Settings().ColorsModel_Elements
                    _forceArrowPen.Color = Settings().ColorsModel_Elements
                    _forceArrowPen.Width = 1.5
                    _forceArrowPen.StartCap = LineCap.RoundAnchor
                    _forceArrowPen.EndCap = LineCap.RoundAnchor
            End Select

            ' Cursor readout for result views. It needs an unzoomed view, a result mode rather
            ' than element editing, a selected element, and non-empty value text.
            If AppState.DisplaySettings = AppState.DisplayOptions.ZoomNO AndAlso AppState.ExportSettings <> AppState.ExportOptions.Elements AndAlso _elementSelected AndAlso _cursorValueText <> String.Empty Then
                Dim ModelInputTextSizeF2 As SizeF
                Dim StringFormatModelInputText As StringFormat
                Dim StringFormatB As StringFormat

                ModelInputTextSizeF2 = New SizeF()
                BackMainModelInputCoordinateLine2 = New SolidBrush(Color.FromArgb(175, Settings().ColorsGeneral_Background))

                ' Vector from the label anchor on the element to the end point of the cursor
                ' value; it sets the text direction and offsets below.
                ElementaryForcesValueOffsetX = CInt(_endPoint.X) - _labelAnchor.X
                ElementaryForcesValueOffsetY = CInt(_endPoint.Y) - _labelAnchor.Y
                ' Length of that vector. Zero means anchor and end point coincide, which the
                ' offset code below handles separately.
                ElementaryForcesRoot = Sqrt((ElementaryForcesValueOffsetX ^ 2) + (ElementaryForcesValueOffsetY ^ 2))

                ' Y is negated for the same screen-versus-math reason as the rubber-band label, so
                ' the alignment angle counts counter-clockwise.
                Dim MPCRForcesXByY As New ComplexNumbers.ComplexNumber(ElementaryForcesValueOffsetX, -ElementaryForcesValueOffsetY)
                ModelInputSnapCursorCoordinateFontStyledElementaryForces = New Font(StringTable.GetString(-1870176573), Convert.ToSingle(Settings().FontSize_NVMDFCursorValues), FontStyle.Bold)

                ModelInputTextSizeF2 = e.Graphics.MeasureString(_cursorValueText, ModelInputSnapCursorCoordinateFontStyledElementaryForces)
                ' The value text is aligned along the vector direction, so it extends away from
                ' the anchor past the end point.
                StringFormatElementaryForceText = ModelRenderer.GetAlignmentForAngle(NumberFormatter.ToDegrees(MPCRForcesXByY.Argument()))
                ' Alignment turned 180 degrees, used for the equilibrium detail text at
                ' _anchorPoint so that it extends the other way.
                StringFormatModelInputText = ModelRenderer.GetAlignmentForAngle(NumberFormatter.ToDegrees(MPCRForcesXByY.Argument()) + 180)
                ' MeasureString returns a box whose origin is the text's top-left corner. These
                ' factors move that box so it covers the text placed by alignment: Near 0, Center
                ' -0.5, Far -1 times the width. Example: Far with a width of 80 starts the box 80
                ' px left of the point.
                Select Case StringFormatElementaryForceText.Alignment
                    Case StringAlignment.Center
                        StringAlignmentFactorX = -0.5
                    Case StringAlignment.Near
                        StringAlignmentFactorX = 0
                    Case StringAlignment.Far
                        StringAlignmentFactorX = -1
                End Select

                ' Same mapping vertically: a Far line alignment puts the box a full text height
                ' above the point.
                Select Case StringFormatElementaryForceText.LineAlignment
                    Case StringAlignment.Center
                        StringAlignmentFactorY = -0.5
                    Case StringAlignment.Near
                        StringAlignmentFactorY = 0
                    Case StringAlignment.Far
                        StringAlignmentFactorY = -1
                End Select
                ' Pushes the text 5 px further along the unit vector. Example: vector (3,4) has
                ' length 5, so the offset is (3,4). A zero-length vector gets no offset, which
                ' avoids dividing by zero.
                If ElementaryForcesRoot > 0 Then
                    TextNormalComponentOffset = CInt(ElementaryForcesValueOffsetX / ElementaryForcesRoot * 5)
                    TextShearComponentOffset = CInt(ElementaryForcesValueOffsetY / ElementaryForcesRoot * 5)
                Else
                    TextNormalComponentOffset = 0
                    TextShearComponentOffset = 0
                End If

                Select Case AppState.ExportSettings
                    Case AppState.ExportOptions.AxialForces, AppState.ExportOptions.ShearForce, AppState.ExportOptions.BendingMoment, AppState.ExportOptions.StructureDeformed, AppState.ExportOptions.EquilibriumCalculations
                        ' The half-transparent (alpha 175) background box is drawn first so the
                        ' value stays readable over the diagram. It uses the same alignment
                        ' factors and offsets as the text.
                        e.Graphics.FillRectangle(BackMainModelInputCoordinateLine2, CInt(_endPoint.X + StringAlignmentFactorX * ModelInputTextSizeF2.Width + TextNormalComponentOffset), CInt(_endPoint.Y + StringAlignmentFactorY * ModelInputTextSizeF2.Height) + TextShearComponentOffset, ModelInputTextSizeF2.Width, CInt(ModelInputTextSizeF2.Height))

                        ' Only these five result modes reach this branch; the text is drawn at the
                        ' same shifted point the box was computed for.
                        e.Graphics.DrawString(_cursorValueText, ModelInputSnapCursorCoordinateFontStyledElementaryForces, _cursorValueBrush, (_endPoint.X + TextNormalComponentOffset), (_endPoint.Y + TextShearComponentOffset), StringFormatElementaryForceText)
                End Select

                ' Equilibrium mode also writes the detail text in its own colour and font size at
                ' _anchorPoint, aligned away from the cursor vector.
                If AppState.ExportSettings = AppState.ExportOptions.EquilibriumCalculations Then
                    Dim SolidBrushCursorValuesEquilibriumCalculations As New SolidBrush(Settings().ColorsF_EquilibriumCalculations)
                    Dim FontFeqText As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(Settings().FontSize_FEquilibriumCalculations))
                    e.Graphics.DrawString(_detailText, FontFeqText, SolidBrushCursorValuesEquilibriumCalculations, _anchorPoint.X, _anchorPoint.Y, StringFormatModelInputText)
                End If

                ' Regular-weight font for the cursor position label, sized from its own setting.
                FNL2FontStyled = New Font(StringTable.GetString(-1870176573), CSng(Settings().FontSize_NVMDFCursorPositions), FontStyle.Regular)
                ' Adding pi to the argument flips the alignment, so this label grows away from the
                ' end point, on the far side of the anchor.
                StringFormatB = ModelRenderer.GetAlignmentForAngle(NumberFormatter.ToDegrees(Math.PI + MPCRForcesXByY.Argument()))

                ' The position label is a string-table prefix followed by the current cursor
                ' position text.
                TEXTSubscript = StringTable.GetString(-1870191091) & _cursorPositionText

                Dim FNL2FontStyledSizeF As SizeF
                FNL2FontStyledSizeF = e.Graphics.MeasureString(TEXTSubscript, FNL2FontStyled)

                ' The box alignment factors are recomputed because the flipped format has
                ' different alignments from the value label.
                Select Case StringFormatB.Alignment
                    Case StringAlignment.Center
                        StringAlignmentFactorX = -0.5
                    Case StringAlignment.Near
                        StringAlignmentFactorX = 0
                    Case StringAlignment.Far
                        StringAlignmentFactorX = -1
                End Select

                Select Case StringFormatB.LineAlignment
                    Case StringAlignment.Center
                        StringAlignmentFactorY = -0.5
                    Case StringAlignment.Near
                        StringAlignmentFactorY = 0
                    Case StringAlignment.Far
                        StringAlignmentFactorY = -1
                End Select
                ' The position label sits 12 px behind the anchor, opposite the cursor vector.
                ' Example: vector (3,4) of length 5 gives an offset of about (-7,-10) after CInt
                ' rounding.
                If ElementaryForcesRoot > 0 Then
                    TextNormalComponentOffset = CInt(-ElementaryForcesValueOffsetX / ElementaryForcesRoot * 12)
                    TextShearComponentOffset = CInt(-ElementaryForcesValueOffsetY / ElementaryForcesRoot * 12)
                Else
                    TextNormalComponentOffset = 0
                    TextShearComponentOffset = 0
                End If

                ' Background box for the position label, placed with the flipped alignment factors
                ' and the backward offset.
                e.Graphics.FillRectangle(BackMainModelInputCoordinateLine2, CInt(_labelAnchor.X + StringAlignmentFactorX * FNL2FontStyledSizeF.Width + TextNormalComponentOffset), CInt(_labelAnchor.Y + StringAlignmentFactorY * FNL2FontStyledSizeF.Height) + TextShearComponentOffset, FNL2FontStyledSizeF.Width, CInt(FNL2FontStyledSizeF.Height))

                ' The text point uses the unrounded backward offset, so it may differ from the box
                ' position by up to a pixel.
                e.Graphics.DrawString(TEXTSubscript, FNL2FontStyled, _cursorValueBrush, _labelAnchor.X - ElementaryForcesValueOffsetX / ElementaryForcesRoot * 12, _labelAnchor.Y - ElementaryForcesValueOffsetY / ElementaryForcesRoot * 12, StringFormatB)

                ' Circle of size 10 marking the anchor on the element, in the result colour set
                ' for this mode.
                Call CanvasDrawing.DrawCircleDevice(e.Graphics, _forcePen, _labelAnchor.X, _labelAnchor.Y, 10)

                ' Leader line from the anchor to the value end point, styled by the per-mode arrow
                ' pen; only in deformed mode does it end in an arrowhead.
                e.Graphics.DrawLine(_forceArrowPen, _labelAnchor.X, _labelAnchor.Y, CInt(_endPoint.X), CInt(_endPoint.Y))
            End If

            ' Highlights the selected element in any mode while the view is unzoomed. The
            ' equilibrium arrows are drawn inside this branch.
            If _elementSelected AndAlso AppState.DisplaySettings = AppState.DisplayOptions.ZoomNO Then
                Dim TWODPCRForcesVectorSnappedToGlobalCoordinateSYSTEMTWODPOINTI As MathGeometry.TwoDPoint
                Dim TWODPCRForcesVectorSnappedToGlobalCoordinateSYSTEMTWODPOINTJ As MathGeometry.TwoDPoint

                ' Node numbers stored on the element are 1-based, so each is reduced by one before
                ' the node lookup.
                PersistentEndForceElementPenI = ModelAndAnalysis.Model.Element(_nearestElementIndex - 1).NodeI
                PersistentEndForceElementPenJ = ModelAndAnalysis.Model.Element(_nearestElementIndex - 1).NodeJ
                ' Both end nodes are converted from model coordinates to device pixels, with Y
                ' flipped using the picture box height.
                TWODPCRForcesVectorSnappedToGlobalCoordinateSYSTEMTWODPOINTI.X = CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenI - 1)).X, AppState.View.Transform)
                TWODPCRForcesVectorSnappedToGlobalCoordinateSYSTEMTWODPOINTI.Y = CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenI - 1)).Y, AppState.View.Transform, GetPictureBox1().Height)
                TWODPCRForcesVectorSnappedToGlobalCoordinateSYSTEMTWODPOINTJ.X = CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenJ - 1)).X, AppState.View.Transform)
                TWODPCRForcesVectorSnappedToGlobalCoordinateSYSTEMTWODPOINTJ.Y = CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenJ - 1)).Y, AppState.View.Transform, GetPictureBox1().Height)
                ' 6 px pen, fully opaque by default. A mode not listed in the Select below keeps
                ' this opaque element colour.
                PenElementHighlightTransparent = New Pen(Color.FromArgb(255, Settings().ColorsModel_Elements), 6)

                ' Editing mode uses the active-element colour; the listed result modes use the
                ' element colour. Both are at alpha 180, so the element stays visible under the
                ' highlight.
                Select Case AppState.ExportSettings
                    Case AppState.ExportOptions.Elements
                        PenElementHighlightTransparent.Color = Color.FromArgb(180, Settings().ColorsGUI_ActiveElement)
                    Case AppState.ExportOptions.AxialForces, AppState.ExportOptions.ShearForce, AppState.ExportOptions.BendingMoment, AppState.ExportOptions.EquilibriumCalculations
                        PenElementHighlightTransparent.Color = Color.FromArgb(180, Settings().ColorsModel_Elements)
                End Select

                ' Draws the highlight between the two device points; it is drawn before the force
                ' symbols so they sit on top of it.
                e.Graphics.DrawLine(PenElementHighlightTransparent, TWODPCRForcesVectorSnappedToGlobalCoordinateSYSTEMTWODPOINTI, TWODPCRForcesVectorSnappedToGlobalCoordinateSYSTEMTWODPOINTJ)

                ' Row _nearestElementIndex - 1 of the results matrix holds six end forces for the
                ' selected element. Columns 0 and 3 are drawn along the element axis, 1 and 4
                ' across it, and 2 and 5 as moment arcs.
                If AppState.ExportSettings = AppState.ExportOptions.EquilibriumCalculations Then
                    ForceInLocalCoordinates = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(_nearestElementIndex - 1, 0)
                    ShearForceInLocalCoordinates = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(_nearestElementIndex - 1, 3)
                    LocalShearForceNodeI = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(_nearestElementIndex - 1, 1)
                    LocalShearForceNodeJ = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(_nearestElementIndex - 1, 4)
                    nomentEndNodeIEndForce = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(_nearestElementIndex - 1, 2)
                    nomentEndNodeJEndForce = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(_nearestElementIndex - 1, 5)

                    Dim PenSegmentForcesDarkerFrame As Pen
                    PenSegmentForcesDarkerFrame = New Pen(PenElementHighlightTransparent.Color)
                    PenSegmentForcesDarkerFrame.Width = 3.5
                    FontSEF1 = New Font(StringTable.GetString(-1870176573), CSng(Settings().FontSize_FElementEndForces), FontStyle.Bold)

                    brushSEF1 = New SolidBrush(Settings().ColorsF_ElementEndForces)

                    StringFormatSEF1 = New StringFormat
                    StringFormatSEF0 = New StringFormat

                    StringFormatSEF1.LineAlignment = StringAlignment.Near
                    StringFormatSEF1.Alignment = StringAlignment.Center

                    StringFormatSEF0.LineAlignment = StringAlignment.Center
                    StringFormatSEF0.Alignment = StringAlignment.Near

                    ' Symbol sizes are fractions of the result symbol size in model units,
                    ' converted to pixels: full length 0.5, arrowhead base 0.1 and arc radius
                    ' 0.06.
                    ForceSymbolBaseLength = CInt(CanvasDrawing.ToDeviceLength(0.5 * AppState.View.Results.SymbolSize, AppState.View.Transform))
                    ForceSymbolHalfArrowBaseLength = CInt(CanvasDrawing.ToDeviceLength(0.1 * AppState.View.Results.SymbolSize, AppState.View.Transform))
                    InitialArrowArcRadius = CInt(CanvasDrawing.ToDeviceLength(0.06 * AppState.View.Results.SymbolSize, AppState.View.Transform))

                    ' Pixel geometry of the moment arrowheads: the two head points sit 3 px off
                    ' the arc and 2 px on either side of the radius.
                    ForceElementBaseMomentOffsetY = 3
                    ArrowBaseLength = 2
                    ' 5 px shaft pen plus a head pen at 0.35 of that width (1.75 px), both in the
                    ' end-force colour.
                    PenSegmentForces = New Pen(Settings().ColorsF_ElementEndForces)

                    PenSegmentForces.Width = 5
                    PenSegmentForcesArrowHead = New Pen(PenSegmentForces.Color)
                    PenSegmentForcesArrowHead.Width = PenSegmentForces.Width * 0.35

                    BrushSEF = New SolidBrush(Settings().ColorsF_ElementEndForces)
                    ' Forces alpha to 255 but keeps the RGB of the end-force colour, so the filled
                    ' arrowheads are opaque.
                    BrushSEF.Color = Color.FromArgb(255, BrushSEF.Color.R, BrushSEF.Color.G, BrushSEF.Color.B)

                    ' Moment arc radius: 0.14 of the symbol size in pixels plus a fixed 6 px, so
                    ' the arc still clears the node when zoomed far out.
                    intBaseLocalMomentOffset = CInt(CanvasDrawing.ToDeviceLength(0.14 * AppState.View.Results.SymbolSize, AppState.View.Transform) + 6)

                    ' Both maxima come from the shown helpers and are divisors for symbol scaling.
                    ' Arrow lengths are relative to them, not to this element alone.
                    dblNormalForceLocalConstantMax = GetMaxAxialEndForce(True)

                    dblShearForceLocalConstantMax = GetMaxShearEndForce(True)
                    ElementEndForceText = String.Empty

                    Dim ElementDirection As ComplexNumbers.ComplexNumber
                    Dim NodeIEndForceCoordinate As MathGeometry.TwoDPoint
                    NodeIEndForceCoordinate.X = ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenI - 1)).X
                    NodeIEndForceCoordinate.Y = ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenI - 1)).Y

                    Dim NodeJEndForceCoordinate As MathGeometry.TwoDPoint
                    NodeJEndForceCoordinate.X = ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenJ - 1)).X
                    NodeJEndForceCoordinate.Y = ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenJ - 1)).Y

                    ElementDirection = New ComplexNumbers.ComplexNumber(NodeJEndForceCoordinate.X - NodeIEndForceCoordinate.X, NodeJEndForceCoordinate.Y - NodeIEndForceCoordinate.Y)
                    sngAngle = CSng(NumberFormatter.ToDegrees(ElementDirection.Argument()))

                    ' Components with magnitude at or below 1e-10 are treated as zero and get no
                    ' symbol or label.
                    If ForceInLocalCoordinates <> 0 AndAlso Abs(ForceInLocalCoordinates) > 1.0E-10 Then
                        ' The sign picks the arrow direction: positive keeps the element angle and
                        ' negative turns it by 180 degrees.
                        FEPForceSignFactor = Sign(ForceInLocalCoordinates)

                        If FEPForceSignFactor > 0 Then
                            angleangle = 0
                        Else
                            angleangle = 180
                        End If

                        ' Length is proportional to the force over the axial maximum. Example:
                        ' base 60 px, force 25 and maximum 100 give 15 px.
                        ForceSymbolLength = ForceSymbolBaseLength * Abs(ForceInLocalCoordinates) / dblNormalForceLocalConstantMax
                        ' An 8 px minimum keeps small forces visible. Example: a force of 5 with
                        ' the numbers above gives 3 px, raised to 8.
                        If ForceSymbolLength < 8 Then
                            ForceSymbolLength = 8
                        End If

                        ' Offset along the rotated axis at node I: -(length + 18) for a positive
                        ' force and +18 for a negative one. The two cases differ because the
                        ' negative arrow is turned 180 degrees.
                        If FEPForceSignFactor > 0 Then
                            ForceValueOffsetX = CInt(-(ForceSymbolLength + 18))
                        Else
                            ForceValueOffsetX = 18
                        End If
                        Dim BrusFEFE As SolidBrush
                        BrusFEFE = New SolidBrush(Color.FromArgb(175, Settings().ColorsGeneral_Background))
                        Dim FEFESize As New SizeF(200, 100)

                        ' Draws the arrow at node I, rotated to the element angle plus the sign
                        ' turn and scaled to ForceSymbolLength.
                        Call CanvasDrawing.DrawTriangleSupport(e.Graphics, AppState.View.Transform, PenSegmentForces, PenSegmentForcesArrowHead, NodeIEndForceCoordinate.X, NodeIEndForceCoordinate.Y, ForceValueOffsetX, 0, sngAngle + angleangle, CInt(ForceSymbolLength), ForceSymbolHalfArrowBaseLength, InitialArrowArcRadius, True, BrushSEF, True)

                        ' The value is printed as a magnitude, since the arrow direction already
                        ' shows the sign.
                        ElementEndForceText = NumberFormatter.FormatValue(Abs(ForceInLocalCoordinates), Convert.ToInt32(Settings().Decimals_Force))

                        ' The label is rotated with the element and offset -(length + 18) along
                        ' its axis, aligned for 180 degrees so it grows away from the element.
                        Call CanvasDrawing.DrawRotatedText(e.Graphics, AppState.View.Transform, FontSEF1, brushSEF1, NodeIEndForceCoordinate.X, NodeIEndForceCoordinate.Y, ElementEndForceText, sngAngle, ElementEndForceCoordinates, ModelRenderer.GetAlignmentForAngle(180), CInt(-(ForceSymbolLength + 18)), 0)
                    End If

                    ' Column 3 is the same kind of component at node J. It is scaled against the
                    ' same axial maximum as column 0.
                    If ShearForceInLocalCoordinates <> 0 AndAlso Abs(ShearForceInLocalCoordinates) > 1.0E-10 Then
                        FEPForceSignFactor = Sign(ShearForceInLocalCoordinates)

                        If FEPForceSignFactor > 0 Then
                            angleangle = 0
                        Else
                            angleangle = 180
                        End If

                        ForceSymbolLength = ForceSymbolBaseLength * Abs(ShearForceInLocalCoordinates) / dblNormalForceLocalConstantMax
                        If ForceSymbolLength < 8 Then
                            ForceSymbolLength = 8
                        End If

                        ' The offsets are mirrored compared with node I: +18 for positive and
                        ' -(length + 18) for negative, measured along the rotated axis at node J.
                        If FEPForceSignFactor > 0 Then
                            ForceValueOffsetX = 18
                        Else
                            ForceValueOffsetX = CInt(-(ForceSymbolLength + 18))
                        End If

                        Call CanvasDrawing.DrawTriangleSupport(e.Graphics, AppState.View.Transform, PenSegmentForces, PenSegmentForcesArrowHead, NodeJEndForceCoordinate.X, NodeJEndForceCoordinate.Y, ForceValueOffsetX, 0, sngAngle + angleangle, CInt(ForceSymbolLength), ForceSymbolHalfArrowBaseLength, InitialArrowArcRadius, True, BrushSEF, True)

                        ElementEndForceText = NumberFormatter.FormatValue(Abs(ShearForceInLocalCoordinates), Convert.ToInt32(Settings().Decimals_Force))
                        Call CanvasDrawing.DrawRotatedText(e.Graphics, AppState.View.Transform, FontSEF1, brushSEF1, NodeJEndForceCoordinate.X, NodeJEndForceCoordinate.Y, ElementEndForceText, sngAngle, ElementEndForceCoordinates, ModelRenderer.GetAlignmentForAngle(0), CInt(ForceSymbolLength + 18), 0)
                    End If

                    ' Transverse component at node I: positive points at element angle + 90 and
                    ' negative at + 270. Length is scaled against the shear maximum.
                    If LocalShearForceNodeI <> 0 AndAlso Abs(LocalShearForceNodeI) > 1.0E-10 Then
                        FEPForceSignFactor = Sign(LocalShearForceNodeI)
                        If FEPForceSignFactor > 0 Then
                            angleangle = 90
                        Else
                            angleangle = 270
                        End If

                        ForceSymbolLength = ForceSymbolBaseLength * Abs(LocalShearForceNodeI) / dblShearForceLocalConstantMax
                        If ForceSymbolLength < 8 Then
                            ForceSymbolLength = 8
                        End If

                        ' Transverse arrows always use an 18 px offset along their rotated axis,
                        ' whatever their sign.
                        Call CanvasDrawing.DrawTriangleSupport(e.Graphics, AppState.View.Transform, PenSegmentForces, PenSegmentForcesArrowHead, NodeIEndForceCoordinate.X, NodeIEndForceCoordinate.Y, 18, 0, sngAngle + angleangle, CInt(ForceSymbolLength), ForceSymbolHalfArrowBaseLength, InitialArrowArcRadius, True, BrushSEF, True)

                        ElementEndForceText = NumberFormatter.FormatValue(Abs(LocalShearForceNodeI), Convert.ToInt32(Settings().Decimals_Force))

                        ' The label is pushed across the element by -sign times (length + 18).
                        ' Example: length 20 with a positive force gives a y offset of -38,
                        ' aligned for the arrow angle.
                        Call CanvasDrawing.DrawRotatedText(e.Graphics, AppState.View.Transform, FontSEF1, brushSEF1, NodeIEndForceCoordinate.X, NodeIEndForceCoordinate.Y, ElementEndForceText, sngAngle, ElementEndForceCoordinates, ModelRenderer.GetAlignmentForAngle(angleangle), 0, CInt(Sign(-FEPForceSignFactor) * (ForceSymbolLength + 18)))
                    End If

                    ' Same transverse symbol and label at node J, using column 4 and the node J
                    ' position.
                    If LocalShearForceNodeJ <> 0 AndAlso Abs(LocalShearForceNodeJ) > 1.0E-10 Then
                        FEPForceSignFactor = Sign(LocalShearForceNodeJ)
                        If FEPForceSignFactor > 0 Then
                            angleangle = 90
                        Else
                            angleangle = 270
                        End If

                        ForceSymbolLength = ForceSymbolBaseLength * Abs(LocalShearForceNodeJ) / dblShearForceLocalConstantMax
                        If ForceSymbolLength < 8 Then
                            ForceSymbolLength = 8
                        End If

                        Call CanvasDrawing.DrawTriangleSupport(e.Graphics, AppState.View.Transform, PenSegmentForces, PenSegmentForcesArrowHead, NodeJEndForceCoordinate.X, NodeJEndForceCoordinate.Y, 18, 0, sngAngle + angleangle, CInt(ForceSymbolLength), ForceSymbolHalfArrowBaseLength, InitialArrowArcRadius, True, BrushSEF, True)

                        ElementEndForceText = NumberFormatter.FormatValue(Abs(LocalShearForceNodeJ), Convert.ToInt32(Settings().Decimals_Force))

                        Call CanvasDrawing.DrawRotatedText(e.Graphics, AppState.View.Transform, FontSEF1, brushSEF1, NodeJEndForceCoordinate.X, NodeJEndForceCoordinate.Y, ElementEndForceText, sngAngle, ElementEndForceCoordinates, ModelRenderer.GetAlignmentForAngle(angleangle), 0, CInt(Sign(-FEPForceSignFactor) * (ForceSymbolLength + 18)))
                    End If

                    ' Both moment arcs are scaled against the larger end magnitude, so the two
                    ' ends of one element are comparable. At least one moment is non-zero whenever
                    ' a moment block runs, so this divisor is positive there.
                    LargestMomentEndForce = Max(Abs(nomentEndNodeIEndForce), Abs(nomentEndNodeJEndForce))

                    If nomentEndNodeIEndForce <> 0 AndAlso Abs(nomentEndNodeIEndForce) > 1.0E-10 Then
                        Dim ForceSymbolRotationAngle As Double
                        Dim TwoDPointRotationAngle As Double
                        Dim TWODPointCRForcesXByX As MathGeometry.TwoDPoint
                        Dim TWODPointCRForcesXByY As MathGeometry.TwoDPoint
                        Dim MathMatrix1 As MathMatrix.Matrix1
                        Dim arrowTemp1x2Matrix1 As MathMatrix.Matrix1
                        Dim arrowTemp2x2Matrix1 As MathMatrix.Matrix1
                        Dim arrowTemp1x1Matrix1 As MathMatrix.Matrix1
                        Dim arrowTemp2x1Matrix1 As MathMatrix.Matrix1
                        Dim TwoDPointArrayRotatedLine1RotatedRow1 As Double
                        Dim TwoDPointArrayRotatedLine1RotatedRow2 As Double
                        Dim TwoDPointArrayRotatedLine2RotatedRow1 As Double
                        Dim TwoDPointArrayRotatedLine2RotatedRow2 As Double

                        ' The arc sweep in degrees is PixelsPerMeter times M over the largest
                        ' moment, and the larger end sweeps the full PixelsPerMeter. Example: with
                        ' a value of 200, M_I = -30 and M_J = 60 give sweeps of -100 and 200.
                        FEPForceSignFactor = Sign(nomentEndNodeIEndForce)
                        ForceSymbolStringHalfArrowBaseLength = AppState.PixelsPerMeter * Abs(nomentEndNodeIEndForce) / LargestMomentEndForce
                        ArrowForce = AppState.PixelsPerMeter * nomentEndNodeIEndForce / LargestMomentEndForce
                        If Abs(nomentEndNodeIEndForce) < LargestMomentEndForce Then
                            ForceSymbolStringHalfArrowBaseLength = AppState.PixelsPerMeter * Abs(nomentEndNodeIEndForce) / LargestMomentEndForce
                            ArrowForce = AppState.PixelsPerMeter * nomentEndNodeIEndForce / LargestMomentEndForce
                        Else
                            ForceSymbolStringHalfArrowBaseLength = AppState.PixelsPerMeter
                            ArrowForce = AppState.PixelsPerMeter * Sign(nomentEndNodeIEndForce)
                        End If

                        ' Start point of the arc: the radius laid along local +X from the node, in
                        ' pixels.
                        Dim AAFArray As New MathGeometry.TwoDPoint(intBaseLocalMomentOffset, 0)

                        ' Rotating the start point by minus the sweep gives the arc's end point,
                        ' which is where the arrow tip goes.
                        ForceSymbolRotationAngle = -NumberFormatter.ToRadians(ArrowForce)
                        ' The second rotation subtracts the element angle and gives the point used
                        ' below to place the moment label.
                        TwoDPointRotationAngle = -NumberFormatter.ToRadians(ArrowForce - sngAngle)
                        TWODPointCRForcesXByX = MathGeometry.RotatePoint(AAFArray, ForceSymbolRotationAngle)
                        TWODPointCRForcesXByY = MathGeometry.RotatePoint(AAFArray, TwoDPointRotationAngle)
                        ArrowTipXNodeI = TWODPointCRForcesXByX.X
                        ArrowTipYNodeI = TWODPointCRForcesXByX.Y

                        Call CanvasDrawing.DrawArcDevice(e.Graphics, AppState.View.Transform, PenSegmentForces, ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenI - 1)).X, ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenI - 1)).Y, intBaseLocalMomentOffset, 0, CSng(ArrowForce))

                        ' The arrowhead base sits 18 degrees back from the tip along the arc.
                        ' Multiplying by the sign below makes this hold for both directions.
                        ' Example: a sweep of 200 puts the base at -182 degrees against a tip at
                        ' -200.
                        FirstArrowAngle = -NumberFormatter.ToRadians(ForceSymbolStringHalfArrowBaseLength - 18)

                        ' Standard 2D rotation matrix [[cos, -sin], [sin, cos]] for the arrowhead
                        ' base angle.
                        MathMatrix1 = New MathMatrix.Matrix1(2, 2)
                        MathMatrix1.Item(0, 0) = Cos(FirstArrowAngle * FEPForceSignFactor)
                        MathMatrix1.Item(0, 1) = -Sin(FirstArrowAngle * FEPForceSignFactor)
                        MathMatrix1.Item(1, 0) = Sin(FirstArrowAngle * FEPForceSignFactor)
                        MathMatrix1.Item(1, 1) = Cos(FirstArrowAngle * FEPForceSignFactor)

                        arrowTemp1x2Matrix1 = New MathMatrix.Matrix1(2, 1)
                        arrowTemp2x2Matrix1 = New MathMatrix.Matrix1(2, 1)

                        ' The two unrotated head points straddle the radius at offset ∓ 2 px, 3 px
                        ' off the arc on the side given by the moment sign.
                        arrowTemp1x2Matrix1.Item(0, 0) = intBaseLocalMomentOffset - ArrowBaseLength
                        arrowTemp1x2Matrix1.Item(1, 0) = ForceElementBaseMomentOffsetY * FEPForceSignFactor

                        arrowTemp2x2Matrix1.Item(0, 0) = intBaseLocalMomentOffset + ArrowBaseLength
                        arrowTemp2x2Matrix1.Item(1, 0) = ForceElementBaseMomentOffsetY * FEPForceSignFactor
                        ' Each column vector is multiplied by the rotation matrix to move the head
                        ' points to the base angle.
                        arrowTemp1x1Matrix1 = MathMatrix1 * arrowTemp1x2Matrix1
                        arrowTemp2x1Matrix1 = MathMatrix1 * arrowTemp2x2Matrix1

                        TwoDPointArrayRotatedLine1RotatedRow1 = arrowTemp1x1Matrix1.Item(0, 0)
                        TwoDPointArrayRotatedLine1RotatedRow2 = arrowTemp1x1Matrix1.Item(1, 0)
                        TwoDPointArrayRotatedLine2RotatedRow1 = arrowTemp2x1Matrix1.Item(0, 0)
                        TwoDPointArrayRotatedLine2RotatedRow2 = arrowTemp2x1Matrix1.Item(1, 0)

                        ' Two strokes join the arc tip to each rotated head point, both given as
                        ' pixel offsets from node I, forming the arrowhead.
                        Call CanvasDrawing.DrawLineWithOffsetPair(e.Graphics, AppState.View.Transform, PenSegmentForces, NodeIEndForceCoordinate.X, NodeIEndForceCoordinate.Y, CInt(ArrowTipXNodeI), CInt(ArrowTipYNodeI), CInt(TwoDPointArrayRotatedLine1RotatedRow1), CInt(TwoDPointArrayRotatedLine1RotatedRow2))
                        Call CanvasDrawing.DrawLineWithOffsetPair(e.Graphics, AppState.View.Transform, PenSegmentForces, NodeIEndForceCoordinate.X, NodeIEndForceCoordinate.Y, CInt(ArrowTipXNodeI), CInt(ArrowTipYNodeI), CInt(TwoDPointArrayRotatedLine2RotatedRow1), CInt(TwoDPointArrayRotatedLine2RotatedRow2))

                        ElementEndForceText = NumberFormatter.FormatValue(Abs(nomentEndNodeIEndForce), Convert.ToInt32(Settings().Decimals_Moment))
                        ' The moment is printed as a magnitude at the rotated label point. Its
                        ' alignment angle is pushed 90 degrees further in the sweep direction so
                        ' the text clears the arc.
                        Call CanvasDrawing.DrawRotatedText(e.Graphics, AppState.View.Transform, FontSEF1, brushSEF1, NodeIEndForceCoordinate.X, NodeIEndForceCoordinate.Y, ElementEndForceText, sngAngle, ElementEndForceCoordinates, ModelRenderer.GetAlignmentForAngle(ArrowForce - sngAngle + 90 * Sign(ArrowForce - sngAngle)), CInt(TWODPointCRForcesXByY.X), CInt(TWODPointCRForcesXByY.Y))
                    End If

                    ' Node J moment: the same arc, arrowhead and label steps as node I, using
                    ' column 5.
                    If nomentEndNodeJEndForce <> 0 AndAlso Abs(nomentEndNodeJEndForce) > 1.0E-10 Then
                        Dim TwoDPointRotationAngle2 As Double
                        Dim TWODPointCRForcesYByX As MathGeometry.TwoDPoint
                        Dim TWODPointCRForcesYByY As MathGeometry.TwoDPoint
                        Dim MathMatrix1 As MathMatrix.Matrix1
                        Dim arrowTemp1x2Matrix1 As MathMatrix.Matrix1
                        Dim arrowTemp2x2Matrix1 As MathMatrix.Matrix1
                        Dim arrowTemp1x1Matrix1 As MathMatrix.Matrix1
                        Dim arrowTemp2x1Matrix1 As MathMatrix.Matrix1
                        Dim TwoDPointArray2RotatedLine1RotatedRow1 As Double
                        Dim TwoDPointArray2RotatedLine1RotatedRow2 As Double
                        Dim TwoDPointArray2RotatedLine2RotatedRow1 As Double
                        Dim TwoDPointArray2RotatedLine2RotatedRow2 As Double

                        FEPForceSignFactor = Sign(nomentEndNodeJEndForce)

                        ForceSymbolStringHalfArrowBaseLength = AppState.PixelsPerMeter * Abs(nomentEndNodeJEndForce) / LargestMomentEndForce
                        ArrowForce = AppState.PixelsPerMeter * nomentEndNodeJEndForce / LargestMomentEndForce
                        If Abs(nomentEndNodeJEndForce) < LargestMomentEndForce Then
                            ForceSymbolStringHalfArrowBaseLength = AppState.PixelsPerMeter * Abs(nomentEndNodeJEndForce) / LargestMomentEndForce
                            ArrowForce = AppState.PixelsPerMeter * nomentEndNodeJEndForce / LargestMomentEndForce
                        Else
                            ForceSymbolStringHalfArrowBaseLength = AppState.PixelsPerMeter
                            ArrowForce = AppState.PixelsPerMeter * Sign(nomentEndNodeJEndForce)
                        End If

                        ' Start point for the node J arc, the radius along local +X in pixels.
                        AAFArray2 = New MathGeometry.TwoDPoint(intBaseLocalMomentOffset, 0)

                        ForceSymbolRotationAngle2 = -NumberFormatter.ToRadians(ArrowForce)
                        TwoDPointRotationAngle2 = -NumberFormatter.ToRadians(ArrowForce - sngAngle)

                        ' Tip point from the sweep and label point from the sweep minus the
                        ' element angle, as for node I.
                        TWODPointCRForcesYByX = MathGeometry.RotatePoint(AAFArray2, ForceSymbolRotationAngle2)
                        TWODPointCRForcesYByY = MathGeometry.RotatePoint(AAFArray2, TwoDPointRotationAngle2)
                        ArrowTipXNodeJ = TWODPointCRForcesYByX.X
                        ArrowTipYNodeJ = TWODPointCRForcesYByX.Y
                        AAFArray2.X = intBaseLocalMomentOffset
                        AAFArray2.Y = 0
                        TWODPointCRForcesYByX = MathGeometry.RotatePoint(AAFArray2, ForceSymbolRotationAngle2)
                        ArrowTipXNodeJ = TWODPointCRForcesYByX.X
                        ArrowTipYNodeJ = TWODPointCRForcesYByX.Y

                        ' Arc around node J with the same radius as node I, so both ends share one
                        ' scale.
                        Call CanvasDrawing.DrawArcDevice(e.Graphics, AppState.View.Transform, PenSegmentForces, ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenJ - 1)).X, ModelAndAnalysis.Model.Node(CInt(PersistentEndForceElementPenJ - 1)).Y, intBaseLocalMomentOffset, 0, CSng(ArrowForce))

                        ' The node J arrowhead base is also 18 degrees back from the tip, signed
                        ' by the node J moment.
                        SecondArrowAngle = -NumberFormatter.ToRadians(ForceSymbolStringHalfArrowBaseLength - 18)

                        MathMatrix1 = New MathMatrix.Matrix1(2, 2)
                        MathMatrix1.Item(0, 0) = Cos(SecondArrowAngle * FEPForceSignFactor)
                        MathMatrix1.Item(0, 1) = -Sin(SecondArrowAngle * FEPForceSignFactor)
                        MathMatrix1.Item(1, 0) = Sin(SecondArrowAngle * FEPForceSignFactor)
                        MathMatrix1.Item(1, 1) = Cos(SecondArrowAngle * FEPForceSignFactor)

                        arrowTemp1x2Matrix1 = New MathMatrix.Matrix1(2, 1)
                        arrowTemp2x2Matrix1 = New MathMatrix.Matrix1(2, 1)
                        arrowTemp1x2Matrix1.Item(0, 0) = intBaseLocalMomentOffset - ArrowBaseLength
                        arrowTemp1x2Matrix1.Item(1, 0) = ForceElementBaseMomentOffsetY * FEPForceSignFactor

                        arrowTemp2x2Matrix1.Item(0, 0) = intBaseLocalMomentOffset + ArrowBaseLength
                        arrowTemp2x2Matrix1.Item(1, 0) = ForceElementBaseMomentOffsetY * FEPForceSignFactor

                        arrowTemp1x1Matrix1 = MathMatrix1 * arrowTemp1x2Matrix1
                        arrowTemp2x1Matrix1 = MathMatrix1 * arrowTemp2x2Matrix1

                        TwoDPointArray2RotatedLine1RotatedRow1 = arrowTemp1x1Matrix1.Item(0, 0)
                        TwoDPointArray2RotatedLine1RotatedRow2 = arrowTemp1x1Matrix1.Item(1, 0)
                        TwoDPointArray2RotatedLine2RotatedRow1 = arrowTemp2x1Matrix1.Item(0, 0)
                        TwoDPointArray2RotatedLine2RotatedRow2 = arrowTemp2x1Matrix1.Item(1, 0)

                        ' Arrowhead strokes at node J, both given as pixel offsets from the node.
                        Call CanvasDrawing.DrawLineWithOffsetPair(e.Graphics, AppState.View.Transform, PenSegmentForces, NodeJEndForceCoordinate.X, NodeJEndForceCoordinate.Y, CInt(ArrowTipXNodeJ), CInt(ArrowTipYNodeJ), CInt(TwoDPointArray2RotatedLine1RotatedRow1), CInt(TwoDPointArray2RotatedLine1RotatedRow2))
                        Call CanvasDrawing.DrawLineWithOffsetPair(e.Graphics, AppState.View.Transform, PenSegmentForces, NodeJEndForceCoordinate.X, NodeJEndForceCoordinate.Y, CInt(ArrowTipXNodeJ), CInt(ArrowTipYNodeJ), CInt(TwoDPointArray2RotatedLine2RotatedRow1), CInt(TwoDPointArray2RotatedLine2RotatedRow2))

                        ElementEndForceText = NumberFormatter.FormatValue(Abs(nomentEndNodeJEndForce), Convert.ToInt32(Settings().Decimals_Moment))
                        Call CanvasDrawing.DrawRotatedText(e.Graphics, AppState.View.Transform, FontSEF1, brushSEF1, NodeJEndForceCoordinate.X, NodeJEndForceCoordinate.Y, ElementEndForceText, sngAngle, ElementEndForceCoordinates, ModelRenderer.GetAlignmentForAngle(ArrowForce - sngAngle + 90 * Sign(ArrowForce - sngAngle)), CInt(TWODPointCRForcesYByY.X), CInt(TWODPointCRForcesYByY.Y))
                    End If

                End If
            End If

        End If
        ' Releases the surface and bitmap used by this paint. The next paint calls
        ' CreateFrameBuffer again before it draws the bitmap.
        AppState.DrawSurface.Dispose()
        AppState.DrawBitmap.Dispose()
    End Sub

End Class
