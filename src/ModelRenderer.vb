' Turns the structural model and its analysis results into a raster image shown in a PictureBox.
' RenderPicture calls CreateFrameBuffer, which replaces the shared AppState.DrawBitmap, clears it
' to the background colour and passes its Graphics to DrawLoadCase; DrawLoadCase then calls the
' Draw* routines for the chosen ExportOptions value in a fixed layer order. Each Draw* routine
' reads ModelAndAnalysis.Model and My.Settings directly and turns world coordinates into pixels
' through view.Transform with the CanvasDrawing helpers. ComputeViewport, FitViewToPoints and
' ClampViewState work out zoom, origin and result scales, and the two Animate routines step a
' ByRef view toward those targets, redrawing the picture after each step.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports ZalroVio.MathGeometry

Friend Module ModelRenderer

    ''' <summary>
    ''' Every call rebuilds the whole frame from the model, so its cost grows with model and picture
    ''' size; both Animate routines call it once per step. After it returns, only
    ''' AppState.DrawBitmap is still usable, and the next CreateFrameBuffer releases it.
    ''' </summary>
    Public Sub RenderPicture(pic As PictureBox, view As AppState.ViewState, tool As AppState.ExportOptions)
        'Renders the requested view into the frame buffer and copies it onto the picture box
        CreateFrameBuffer(pic, view, tool)
        ' The screen Graphics lives only for this copy. Drawing at 0,0 with no size copies the
        ' bitmap pixel for pixel, which works because CreateFrameBuffer sized the bitmap from this
        ' same control.
        Using screen As Graphics = pic.CreateGraphics()
            screen.DrawImage(AppState.DrawBitmap, 0, 0)
        End Using
        ' In the branch where the client area is empty, CreateFrameBuffer returns without
        ' releasing AppState.DrawSurface, so this call is what releases the 1 × 1 surface.
        AppState.DrawSurface.Dispose()
    End Sub

    ''' <summary>
    ''' When pic has no client area, nothing is drawn and AppState.DrawBitmap becomes a blank 1 × 1
    ''' image.
    ''' </summary>
    Public Sub CreateFrameBuffer(pic As PictureBox, view As AppState.ViewState, tool As AppState.ExportOptions)
        'This routine initializes the drawing bitmap and its Graphics object according to the size of pic
        Dim w As Integer = pic.ClientSize.Width
        ' The client size, without borders, decides whether anything is drawn at all; the bitmap
        ' itself is sized from pic.Size further down.
        Dim h As Integer = pic.ClientSize.Height
        ' The previous frame is released before it is replaced.
        If AppState.DrawBitmap IsNot Nothing Then AppState.DrawBitmap.Dispose()
        ' Creating a bitmap with a zero dimension throws, so a minimized or collapsed control gets
        ' a 1 × 1 bitmap. That keeps DrawBitmap and DrawSurface non-null for RenderPicture, and
        ' DrawGrid reads DrawBitmap's size.
        If w < 1 OrElse h < 1 Then
            AppState.DrawBitmap = New Bitmap(1, 1)
            AppState.DrawSurface = Graphics.FromImage(AppState.DrawBitmap)
            Return
        End If

        ' Building the bitmap from a screen Graphics gives it the screen's resolution, so fonts
        ' and pen widths on the bitmap match what the control shows. The temporary screen Graphics
        ' is released right after.
        Using screen As Graphics = pic.CreateGraphics
            AppState.DrawBitmap = New Bitmap(pic.Size.Width, pic.Size.Height, screen)
        End Using
        AppState.DrawSurface = Graphics.FromImage(AppState.DrawBitmap)
        ' Every layer drawn below inherits these settings: antialiased lines and ClearType text,
        ' with speed-oriented compositing, interpolation and pixel offset.
        With AppState.DrawSurface
            .SmoothingMode = SmoothingMode.AntiAlias
            .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .CompositingQuality = CompositingQuality.HighSpeed
            .InterpolationMode = InterpolationMode.Low
            .PixelOffsetMode = PixelOffsetMode.HighSpeed
        End With
        ' Each frame starts from the background colour in settings. DrawElements fills hinge
        ' circles with the same colour and DrawAcceleration uses it to start its gradient, so
        ' hinges and the arrow tail blend into the background.
        AppState.DrawSurface.Clear(My.Settings().ColorsGeneral_Background)
        DrawLoadCase(AppState.DrawSurface, view, tool)

        ' After this call the Graphics must not be used again; callers only use DrawBitmap.
        AppState.DrawSurface.Dispose()
    End Sub

    ''' <summary>
    ''' Later calls paint over earlier ones, so the order of each case is the z-order. In the model
    ''' view, nodes and the acceleration arrow come last and stay on top of elements and loads. In
    ''' the diagram views the diagram is drawn first and the element lines over it. An ExportOptions
    ''' value not listed here draws only the title.
    ''' </summary>
    Public Sub DrawLoadCase(g As Graphics, view As AppState.ViewState, tool As AppState.ExportOptions)
        'Draws the title and the layers required by the selected view
        DrawCaseTitle(g, view, tool)
        Select Case tool
            ' The grid and axes appear only in the model view; all other views start straight on
            ' the title and results.
            Case AppState.ExportOptions.Model
                DrawGrid(g, view)
                DrawAxes(g, view)
                DrawElements(g, view, 0)
                DrawElementalLoads(g, view)
                DrawNodalLoads(g, view, tool)
                DrawNodes(g, view, 0, True)
                DrawAcceleration(g, view)
            Case AppState.ExportOptions.AxialForce
                ' Before each result view is drawn, ClampViewState limits zoom and result scales
                ' so no diagram ordinate can grow past 10000 pixels.
                ClampViewState(view)
                DrawAxialForceDiagram(g, view)
                DrawElements(g, view, 0)
            Case AppState.ExportOptions.ShearForce
                ClampViewState(view)
                DrawShearForceDiagram(g, view)
                DrawElements(g, view, 0)
            Case AppState.ExportOptions.BendingMoment
                ClampViewState(view)
                DrawBendingMomentDiagram(g, view)
                DrawElements(g, view, 0)
            Case AppState.ExportOptions.DeformedShape
                ClampViewState(view)
                DrawDeformedShape(g, view)
                ' Transparency 65 is passed through ColorText.TransparencyToByte to an alpha
                ' value, so the undeformed elements and nodes are faded behind the deformed curve.
                DrawElements(g, view, 65)
                DrawNodes(g, view, 65, True)
            ' Reactions reuse the load layers of the model view without grid and axes, with faded
            ' nodes. The reaction arrows and equilibrium sums are drawn last, over everything
            ' else.
            Case AppState.ExportOptions.Reactions
                DrawElements(g, view, 0)
                DrawElementalLoads(g, view)
                DrawNodalLoads(g, view, tool)
                DrawNodes(g, view, 65, True)
                DrawAcceleration(g, view)
                DrawSupportReactions(g, view)
        End Select
    End Sub

    ''' <summary>
    ''' Evaluates P·X²·(X − L)²/(24·EI), which is zero at X = 0 and at X = L. Example: X = 1, L = 2,
    ''' P = 24, EI = 1 gives 24·1·1/24 = 1.
    ''' </summary>
    Public Function FixedEndMoment(X As Double, L As Double, P As Double, EI As Double) As Object
        Dim ret As Double = P * X ^ 2 * (X - L) ^ 2 / (24 * EI)
        Return ret
    End Function

    ''' <summary>
    ''' Evaluates −P·L/(120·EI)·(3X³ − 2L·X² − X⁵/L²). Example: X = 0.5, L = 1, P = 120, EI = 1
    ''' gives a bracket of 0.375 − 0.5 − 0.03125 = −0.15625 and a result of 0.15625. The bracket is
    ''' also zero at X = L, so the value is 0 at both ends.
    ''' </summary>
    Public Function ComputeInfluenceValue(X As Double, L As Double, P As Double, EI As Double) As Double
        Dim ret As Double = -P * L / (120 * EI) * (3 * X ^ 3 - 2 * L * X ^ 2 - X ^ 5 / L ^ 2)
        Return ret
    End Function

    ''' <summary>
    ''' Only the DeformedShape title includes a number: the current view.Results.DeformationScale,
    ''' formatted with 2 decimals between two fixed strings. Any other tool value leaves the title
    ''' an empty string.
    ''' </summary>
    Public Sub DrawCaseTitle(g As Graphics, view As AppState.ViewState, tool As AppState.ExportOptions)
        'Draws the title with the name of current view
        Dim g_W As Integer = CInt(g.VisibleClipBounds.Width)
        Dim fStrTitle As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_PictureTitle), _
                                  FontStyle.Bold)
        Dim SolBrushTitle As New SolidBrush(My.Settings().ColorsModel_Elements)
        Dim strTitle As String = String.Empty
        Select Case tool
            Case AppState.ExportOptions.Model
                strTitle = StringTable.GetString(-1870176553)
            Case AppState.ExportOptions.AxialForce
                strTitle = StringTable.GetString(-1870176549)
            Case AppState.ExportOptions.ShearForce
                strTitle = StringTable.GetString(-1870176515)
            Case AppState.ExportOptions.BendingMoment
                strTitle = StringTable.GetString(-1870176609)
            Case AppState.ExportOptions.DeformedShape
                strTitle = StringTable.GetString(-1870176578) + NumberFormatter.FormatValue(view.Results.DeformationScale, 2) + StringTable.GetString(-1870176696)
            Case AppState.ExportOptions.Reactions
                strTitle = StringTable.GetString(-1870176688)
        End Select

        Dim ptOrigin As PointF
        ' The text is not rotated (angle 0). The alignment for −90° normalises to 270°, which is
        ' Center/Near. Together with the offset of half the visible width, the title is centred
        ' horizontally and hangs down from the top edge.
        CanvasDrawing.DrawRotatedTextAt(g, fStrTitle, SolBrushTitle, 0, 0, strTitle, 0, ptOrigin, GetAlignmentForAngle(-90), CInt(g_W / 2), 0)
        fStrTitle.Dispose()
        SolBrushTitle.Dispose()
    End Sub

    ''' <summary>
    ''' Both axes start at world point (0, 0) converted to pixels, but their lengths are fixed pixel
    ''' counts, so they keep the same size at every zoom. The pens, brushes and font are released
    ''' even when the axes setting is off.
    ''' </summary>
    Public Sub DrawAxes(g As Graphics, view As AppState.ViewState)
        'Draws the global X and Y axes at the origin of the model
        Dim g_H As Integer = CInt(g.VisibleClipBounds.Height)
        Dim fStrAxes As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_Axes), FontStyle.Bold)
        Dim SolBrushText As New SolidBrush(My.Settings().ColorsGeneral_Axes)
        Dim SolBrushFill As New SolidBrush(My.Settings().ColorsGeneral_Axes)
        ' The arrow-head fill uses the axes colour at alpha 110, so the heads are half transparent
        ' while the labels stay opaque.
        SolBrushFill.Color = Color.FromArgb(110, SolBrushText.Color.R, SolBrushText.Color.G, SolBrushText.Color.B)
        Dim ArrowPen As New Pen(My.Settings().ColorsGeneral_Axes)
        Dim AxisPen As New Pen(My.Settings().ColorsGeneral_Axes)
        AxisPen.Width = 1.6F
        Dim AxisLength As Integer = 75
        Dim AxisTail As Integer = 10
        Dim ArrowLength As Integer = 15
        Dim ArrowHalfWidth As Integer = 5
        ' 75 + 15 = 90 pixels from the origin to the tip of each arrow.
        Dim AxisTotal As Integer = AxisLength + ArrowLength

        If My.Settings().DrawGeneral_ShowAxes Then
            ' The four points trace the X arrow head: tip 90 px right of the origin, base corners
            ' 75 px right and 5 px above and below. The fourth point repeats the tip so that
            ' DrawLines also outlines the closing edge.
            Dim ptsX(3) As PointF
            ptsX(0) = New PointF(CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform) + AxisLength + ArrowLength), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H)))
            ptsX(1) = New PointF(CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform) + AxisLength), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H) + ArrowHalfWidth))
            ptsX(2) = New PointF(CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform) + AxisLength), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H) - ArrowHalfWidth))
            ptsX(3) = New PointF(CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform) + AxisLength + ArrowLength), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H)))
            Dim pathX As New GraphicsPath(FillMode.Alternate)
            pathX.AddLines(ptsX)
            pathX.CloseFigure()

            Dim ptsY(3) As PointF
            ' Device y grows downward, so subtracting moves up the screen: the tip is 90 px above
            ' the origin. The third point's −AxisTotal + ArrowLength equals −AxisLength, which
            ' puts both base corners on the same 75 px level.
            ptsY(0) = New PointF(CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform)), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H) - AxisTotal))
            ptsY(1) = New PointF(CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform) - ArrowHalfWidth), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H) - AxisLength))
            ptsY(2) = New PointF(CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform) + ArrowHalfWidth), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H) - AxisTotal + ArrowLength))
            ptsY(3) = New PointF(CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform)), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H) - AxisTotal))
            Dim pathY As New GraphicsPath(FillMode.Alternate)
            pathY.AddLines(ptsY)
            pathY.CloseFigure()

            Dim sf As New StringFormat()
            With g
                ' The X shaft starts 10 px behind the origin and ends at the base of the head, and
                ' the filled head is drawn over its end. The Y axis below repeats the same steps
                ' upward.
                .DrawLine(AxisPen, CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform) - AxisTail), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H)), _
                          CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform) + AxisLength), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H)))
                .FillPath(SolBrushFill, pathX)
                .DrawLines(ArrowPen, ptsX)
                sf.LineAlignment = StringAlignment.Near
                sf.Alignment = StringAlignment.Center
                ' With Center/Near, the X label is centred under the arrow tip, with its top edge
                ' 5 px below the axis line.
                .DrawString(StringTable.GetString(-1870176664), fStrAxes, SolBrushText, CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform) + AxisTotal), _
                            CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H) + ArrowHalfWidth), sf)
                .DrawLine(AxisPen, CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform)), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H) + AxisTail), _
                          CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform)), CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H) - AxisLength))
                .FillPath(SolBrushFill, pathY)
                .DrawLines(ArrowPen, ptsY)
                sf.LineAlignment = StringAlignment.Center
                sf.Alignment = StringAlignment.Far
                ' With Far/Center, the Y label ends 5 px left of the axis and is vertically
                ' centred on the tip's height.
                .DrawString(StringTable.GetString(-1870176656), fStrAxes, SolBrushText, CSng(CanvasDrawing.ToDeviceUnits(0, view.Transform) - ArrowHalfWidth), _
                            CSng(CanvasDrawing.ToDeviceY(0, view.Transform, g_H) - AxisTotal), sf)
            End With
        End If
        SolBrushFill.Dispose()
        SolBrushText.Dispose()
        fStrAxes.Dispose()
        ArrowPen.Dispose()
        AxisPen.Dispose()
    End Sub

    ''' <summary>
    ''' The arrow's place is fixed in pixels, based on the width of frmMain.picMdlScreen rather than
    ''' on view, so panning and zooming never move it. Nothing is drawn when both acceleration
    ''' components are exactly zero.
    ''' </summary>
    Public Sub DrawAcceleration(g As Graphics, view As AppState.ViewState)
        'Draws the acceleration arrow in the upper right corner of the drawing area
        Dim fStrAcc As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_Acceleration), FontStyle.Bold)
        Dim SolBrush7 As New SolidBrush(My.Settings().ColorsModel_Acceleration)
        Dim SolBrushFill As New SolidBrush(My.Settings().ColorsModel_Acceleration)
        SolBrushFill.Color = Color.FromArgb(180, SolBrush7.Color.R, SolBrush7.Color.G, SolBrush7.Color.B)
        Dim strAcc As String = String.Empty
        ' Subtracting 40 (shaft), 18 (head) and 75 from the picture width keeps the unrotated
        ' arrow clear of the right edge. The y anchor is a fixed 133 px from the top.
        Dim pt1 As Integer = My.Forms.frmMain.picMdlScreen.Width - 40 - 18 - 75
        Dim pt2 As Integer = 133

        If ModelAndAnalysis.Model.AccelerationX <> 0 OrElse ModelAndAnalysis.Model.AccelerationY <> 0 Then
            ' The eight points outline a right-pointing arrow whose tail is at (pt1, pt2): a shaft
            ' 40 px long and 10 px thick, then a head 18 px long and 20 px wide. The last point
            ' repeats the first.
            Dim points(7) As PointF
            points(0) = New PointF(CSng(pt1), CSng(pt2 + 5))
            points(1) = New PointF(CSng(pt1), CSng(pt2 - 5))
            points(2) = New PointF(CSng(pt1 + 40), CSng(pt2 - 5))
            points(3) = New PointF(CSng(pt1 + 40), CSng(pt2 - 10))
            points(4) = New PointF(CSng(pt1 + 40 + 18), CSng(pt2))
            points(5) = New PointF(CSng(pt1 + 40), CSng(pt2 + 10))
            points(6) = New PointF(CSng(pt1 + 40), CSng(pt2 + 5))
            points(7) = New PointF(CSng(pt1), CSng(pt2 + 5))

            Dim myCurve As New GraphicsPath(FillMode.Alternate)
            myCurve.AddLines(points)
            myCurve.CloseFigure()
            Dim mRotate As New Matrix()

            ' The direction is the complex argument of AccelerationX + i·AccelerationY, converted
            ' to degrees. It is negated because GDI+ rotations turn clockwise on a y-down screen.
            ' Example: (0, −9.81) has argument −90°, so vA = 90 and the arrow is turned to point
            ' straight down.
            Dim vector As New ComplexNumbers.ComplexNumber(ModelAndAnalysis.Model.AccelerationX, ModelAndAnalysis.Model.AccelerationY)
            Dim vA As Double = -NumberFormatter.RadToDeg(vector.Argument())
            Dim Point_Rotation_arrow_acc1 As New TwoDPoint(pt1, pt2)
            ' The rotation is set on the whole Graphics, so everything drawn until the reset below
            ' turns about the arrow's tail.
            mRotate.RotateAt(CSng(vA), CType(Point_Rotation_arrow_acc1, PointF), MatrixOrder.Append)
            g.Transform = mRotate

            Dim pointA As New Point(pt1 - 1, 0)
            Dim pointB As New Point(pt1 + 40 + 18, 0)
            ' The gradient spans the arrow's unrotated x range, from the background colour at the
            ' tail to the 180-alpha colour at the tip. The brush is used under the rotated
            ' transform, so the fade turns with the arrow.
            Dim gradientBrush As New LinearGradientBrush(pointA, pointB, My.Settings().ColorsGeneral_Background, SolBrushFill.Color)
            If My.Settings().DrawModel_AccelShowVectors Then
                g.FillPath(gradientBrush, myCurve)
            End If

            ' Rotating back by the same angle about the same point cancels the first rotation, so
            ' the label and every later layer are drawn without rotation.
            mRotate.RotateAt(CSng(-vA), CType(Point_Rotation_arrow_acc1, PointF))
            g.Transform = mRotate

            ' The label anchor starts 58 px along +x, where the unrotated tip is, and is turned by
            ' vA in radians so it follows the rotated tip.
            Dim Point_text_acc As TwoDPoint
            Point_text_acc.X = 58
            Point_text_acc.Y = 0
            Dim New_Acc_point_text As TwoDPoint = RotatePoint(Point_text_acc, NumberFormatter.DegToRad(vA))

            If My.Settings().DrawModel_AccelShowValues Then
                strAcc = strAcc + StringTable.GetString(-1870176648) + ModelAndAnalysis.Model.AccelerationX.ToString() + StringTable.GetString(-1870176754)
                strAcc = strAcc + StringTable.GetString(-1870176747) + ModelAndAnalysis.Model.AccelerationY.ToString()
                ' The value is shown as two raw ToString numbers between fixed strings. The
                ' alignment for −vA, the world direction, puts the text on the side of the tip
                ' that faces away from the tail.
                g.DrawString(strAcc, fStrAcc, SolBrush7, CSng(pt1 + New_Acc_point_text.X), CSng(pt2 + New_Acc_point_text.Y), GetAlignmentForAngle(-vA))
            End If
        End If

        SolBrushFill.Dispose()
        SolBrush7.Dispose()
        fStrAcc.Dispose()
    End Sub

    ''' <summary>
    ''' A node's X, Y or rotation reaction is drawn only when that degree of freedom has a
    ''' constraint or a nonzero spring and the value is larger than 1e-10. Columns 0, 1 and 2 of
    ''' RESULTSConstraintSpringReactionsMAT hold X, Y and rotation. Arrow lengths and arc sweeps are
    ''' divided by GetMaxNodalForce(True) and GetMaxNodalMoment(True). After the loop, the
    ''' equilibrium sums are printed at a fixed pixel position.
    ''' </summary>
    Public Sub DrawSupportReactions(g As Graphics, view As AppState.ViewState)
        'Draws the reactions of constraints and springs with their values, and the equilibrium sums
        Dim ForcesFigScale As Single = 3.5F
        Dim MomentPen As New Pen(My.Settings().ColorsF_SupportReactions)
        MomentPen.Width = ForcesFigScale
        Dim fStrValues As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_FSupportReactions), FontStyle.Regular)
        Dim fStrEquilibrium As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_FEquilibriumCalculations), FontStyle.Regular)
        Dim SolBrushValues As New SolidBrush(My.Settings().ColorsF_SupportReactions)
        Dim SolBrushEquilibrium As New SolidBrush(My.Settings().ColorsF_EquilibriumCalculations)

        ' All symbol sizes are fractions of view.Results.SymbolSize converted to pixels: 0.5 for
        ' the longest force arrow, 0.1 and 0.06 for the two sizes DrawTriangleSupport takes, and
        ' 0.14 further down for the radius of the moment arc.
        Dim LengthMaxForce As Integer = CInt(CanvasDrawing.ToDeviceLength(0.5 * view.Results.SymbolSize, view.Transform))
        Dim LengthNF As Integer = CInt(CanvasDrawing.ToDeviceLength(0.1 * view.Results.SymbolSize, view.Transform))
        Dim LengthNI As Integer = CInt(CanvasDrawing.ToDeviceLength(0.06 * view.Results.SymbolSize, view.Transform))
        ' Fixed pixel offsets for the two strokes of a moment arrow head: LengthOF along the
        ' radius and LengthOI across it.
        Dim LengthOI As Double = 3.0
        Dim LengthOF As Double = 2.0

        Dim ForcePen As New Pen(My.Settings().ColorsF_SupportReactions)
        ForcePen.Width = 3.5F
        Dim fPenExtend As New Pen(My.Settings().ColorsF_SupportReactions)
        fPenExtend.Width = ForcePen.Width / 2
        Dim SolBrush1 As New SolidBrush(My.Settings().ColorsF_SupportReactions)
        ' The arrow fill uses the reaction colour at alpha 160; outlines and labels stay opaque.
        SolBrush1.Color = Color.FromArgb(160, SolBrush1.Color.R, SolBrush1.Color.G, SolBrush1.Color.B)

        Dim LengthActMoment As Double = CanvasDrawing.ToDeviceLength(0.14 * view.Results.SymbolSize, view.Transform)
        Dim MaxForce As Double = ModelAndAnalysis.Model.GetMaxNodalForce(True)
        Dim MaxMoment As Double = ModelAndAnalysis.Model.GetMaxNodalMoment(True)
        MomentPen.EndCap = LineCap.Round

        Dim strForce As String = String.Empty
        Dim pt_fm As PointF
        Dim sign As Integer
        Dim angle As Double
        Dim LengthScaleVector As Double
        Dim nodeX, nodeY As Double
        Dim AbsMomentAngle, MomentAngle As Double
        Dim xc, yc As Double
        Dim X1_I, Y1_I, X2_J, Y2_J As Double
        Dim theta_m As Double
        Dim Rotate_Matrix_Arrow_M As MathMatrix.Matrix1
        Dim Vectorn_M_initial, Vectorn_M_final As MathMatrix.Matrix1
        Dim New_Force_M_Vector, New_Force_M_Vector_final As MathMatrix.Matrix1
        Dim PerVector, PerpenVectorrot_M As TwoDPoint

        ' Node numbers start at 1 and arrays at 0, so each lookup uses i − 1. Row i − 1 of the
        ' reaction matrix belongs to node i.
        For i As Integer = 1 To CInt(ModelAndAnalysis.Model.GetNodeCount())
            nodeX = ModelAndAnalysis.Model.Node(i - 1).X
            nodeY = ModelAndAnalysis.Model.Node(i - 1).Y

            If ModelAndAnalysis.Model.Constraint(i - 1).DXCon OrElse ModelAndAnalysis.Model.Spring(i - 1).DXStif <> 0 Then
                ' Values with a magnitude of 1e-10 or less count as zero, so round-off left by the
                ' solver does not draw tiny arrows or "0" labels.
                If ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 0) <> 0 AndAlso Math.Abs(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 0)) > 0.0000000001 Then
                    ' The sign sets the arrow direction: a positive X reaction points along +X
                    ' (angle 0) and a negative one along −X (180).
                    sign = Math.Sign(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 0))
                    If sign > 0 Then
                        angle = 0
                    Else
                        angle = 180
                    End If
                    ' The arrow length is proportional to the reaction and is raised to at least
                    ' AppState.DecimalPlaces. Example: LengthMaxForce 60 px, reaction −5, MaxForce
                    ' 20 gives 60·5/20 = 15 px.
                    LengthScaleVector = LengthMaxForce * Math.Abs(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 0)) / MaxForce
                    If LengthScaleVector < AppState.DecimalPlaces Then
                        LengthScaleVector = AppState.DecimalPlaces
                    End If
                    If My.Settings().DrawModel_LoadsShowNodal Then
                        ' The offset is −(length + 18) px, while DrawNodalLoads passes only
                        ' −length. Reaction arrows therefore sit 18 px farther back from the node
                        ' than applied-load arrows.
                        CanvasDrawing.DrawTriangleSupport(g, view.Transform, ForcePen, fPenExtend, nodeX, nodeY, CInt(-LengthScaleVector - 18), 0, angle, _
                                                          CInt(LengthScaleVector), LengthNF, LengthNI, True, SolBrush1, True)
                    End If
                    If My.Settings().DrawModel_LoadsShowNodalValues Then
                        strForce = NumberFormatter.FormatValue(Math.Abs(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 0)), Convert.ToInt32(My.Settings().Decimals_Force))
                        ' The label goes on the opposite side of the node from the reaction's
                        ' sign, at (0 − sign)·(length + 18) px in x. The alignment for 180 + angle
                        ' keeps the text on the far side of that point. Example: a +15 px arrow
                        ' puts the label at −33 px, right-aligned (Far) against that point.
                        CanvasDrawing.DrawRotatedText(g, view.Transform, fStrValues, SolBrushValues, nodeX, nodeY, strForce, 0, pt_fm, GetAlignmentForAngle(180 + angle), _
                                                      CInt((0 - sign) * (LengthScaleVector + 18)), 0)
                    End If
                End If
            End If

            ' The Y reaction repeats the X steps, reading column 1, with angle 90 for positive
            ' values and 270 for negative ones.
            If ModelAndAnalysis.Model.Constraint(i - 1).DYCon OrElse ModelAndAnalysis.Model.Spring(i - 1).DYStif <> 0 Then
                If ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 1) <> 0 AndAlso Math.Abs(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 1)) > 0.0000000001 Then
                    sign = Math.Sign(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 1))
                    If sign > 0 Then
                        angle = 90
                    Else
                        angle = 270
                    End If
                    LengthScaleVector = LengthMaxForce * Math.Abs(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 1)) / MaxForce
                    If LengthScaleVector < AppState.DecimalPlaces Then
                        LengthScaleVector = AppState.DecimalPlaces
                    End If
                    If My.Settings().DrawModel_LoadsShowNodal Then
                        CanvasDrawing.DrawTriangleSupport(g, view.Transform, ForcePen, fPenExtend, nodeX, nodeY, CInt(-LengthScaleVector - 18), 0, angle, _
                                                          CInt(LengthScaleVector), LengthNF, LengthNI, True, SolBrush1, True)
                    End If
                    If My.Settings().DrawModel_LoadsShowNodalValues Then
                        strForce = NumberFormatter.FormatValue(Math.Abs(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 1)), Convert.ToInt32(My.Settings().Decimals_Force))
                        ' For Y the label offset goes in the second offset slot as sign·(length +
                        ' 18).
                        CanvasDrawing.DrawRotatedText(g, view.Transform, fStrValues, SolBrushValues, nodeX, nodeY, strForce, 0, pt_fm, GetAlignmentForAngle(180 + angle), _
                                                      0, CInt(sign * (LengthScaleVector + 18)))
                    End If
                End If
            End If

            ' A rotation reaction is drawn as an arc with a two-stroke arrow head instead of a
            ' straight arrow.
            If ModelAndAnalysis.Model.Constraint(i - 1).RZCon OrElse ModelAndAnalysis.Model.Spring(i - 1).RZStif <> 0 Then
                If ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 2) <> 0 AndAlso Math.Abs(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 2)) > 0.0000000001 Then
                    sign = Math.Sign(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 2))
                    ' The arc's sweep in degrees is PixelsPerMeter·|M|/MaxMoment, so the largest
                    ' moment sweeps PixelsPerMeter degrees. MomentAngle keeps the sign, which sets
                    ' the direction of the arc.
                    AbsMomentAngle = AppState.PixelsPerMeter * Math.Abs(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 2)) / MaxMoment
                    MomentAngle = AppState.PixelsPerMeter * ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 2) / MaxMoment
                    ' The (2, 1) start value is overwritten at once; the vector actually used is
                    ' (LengthActMoment, 0) turned by −MomentAngle, which gives the arc end (xc,
                    ' yc) used for the arrow head and the label.
                    PerVector = New TwoDPoint(2, 1)
                    Dim rotAngle As Double = -NumberFormatter.DegToRad(MomentAngle)
                    PerVector.X = LengthActMoment
                    PerVector.Y = 0
                    PerpenVectorrot_M = RotatePoint(PerVector, rotAngle)
                    xc = PerpenVectorrot_M.X
                    yc = PerpenVectorrot_M.Y

                    If My.Settings().DrawModel_LoadsShowNodal Then
                        CanvasDrawing.DrawArcDevice(g, view.Transform, MomentPen, nodeX, nodeY, CInt(LengthActMoment), 0, CSng(MomentAngle))

                        ' Draw moment arrow head
                        theta_m = -NumberFormatter.DegToRad(AbsMomentAngle - 18)
                        ' The head is placed 18° back from the arc end: the angle −(|MomentAngle|
                        ' − 18)° is multiplied by the sign and put into a standard 2 × 2 rotation
                        ' matrix [cos −sin; sin cos].
                        Rotate_Matrix_Arrow_M = New MathMatrix.Matrix1(2, 2)
                        Rotate_Matrix_Arrow_M.Item(0, 0) = Math.Cos(theta_m * sign)
                        Rotate_Matrix_Arrow_M.Item(0, 1) = -Math.Sin(theta_m * sign)
                        Rotate_Matrix_Arrow_M.Item(1, 0) = Math.Sin(theta_m * sign)
                        Rotate_Matrix_Arrow_M.Item(1, 1) = Math.Cos(theta_m * sign)

                        Vectorn_M_initial = New MathMatrix.Matrix1(2, 1)
                        Vectorn_M_final = New MathMatrix.Matrix1(2, 1)
                        ' The two stroke end points start just inside and just outside the arc
                        ' radius (±LengthOF) and LengthOI·sign off to one side. Once rotated, each
                        ' is joined to the arc end, which forms a V-shaped head.
                        Vectorn_M_initial.Item(0, 0) = LengthActMoment - LengthOF
                        Vectorn_M_initial.Item(1, 0) = LengthOI * sign
                        Vectorn_M_final.Item(0, 0) = LengthActMoment + LengthOF
                        Vectorn_M_final.Item(1, 0) = LengthOI * sign

                        New_Force_M_Vector = Rotate_Matrix_Arrow_M * Vectorn_M_initial
                        New_Force_M_Vector_final = Rotate_Matrix_Arrow_M * Vectorn_M_final

                        X1_I = New_Force_M_Vector.Item(0, 0)
                        Y1_I = New_Force_M_Vector.Item(1, 0)
                        X2_J = New_Force_M_Vector_final.Item(0, 0)
                        Y2_J = New_Force_M_Vector_final.Item(1, 0)

                        ' Both ends are passed as integer pixel offsets from the node, so the head
                        ' keeps its size at any zoom.
                        CanvasDrawing.DrawLineWithOffsetPair(g, view.Transform, MomentPen, nodeX, nodeY, CInt(xc), CInt(yc), CInt(X1_I), CInt(Y1_I))
                        CanvasDrawing.DrawLineWithOffsetPair(g, view.Transform, MomentPen, nodeX, nodeY, CInt(xc), CInt(yc), CInt(X2_J), CInt(Y2_J))
                    End If

                    If My.Settings().DrawModel_LoadsShowNodalValues Then
                        strForce = NumberFormatter.FormatValue(Math.Abs(ModelAndAnalysis.Model.RESULTSConstraintSpringReactionsMAT.Item(i - 1, 2)), Convert.ToInt32(My.Settings().Decimals_Moment))
                        ' The alignment for MomentAngle + 90·sign places the label past the arc
                        ' end, in the direction the arc is turning.
                        CanvasDrawing.DrawRotatedText(g, view.Transform, fStrValues, SolBrushValues, nodeX, nodeY, strForce, 0, pt_fm, _
                                                      GetAlignmentForAngle(MomentAngle + 90 * Math.Sign(MomentAngle)), CInt(xc), CInt(yc))
                    End If
                End If
            End If
        Next

        'Equilibrium sums
        Dim sums As Double() = ModelAndAnalysis.Model.GetTotalResultants()
        ' The three values from GetTotalResultants (index 0 and 1 formatted with force decimals,
        ' index 2 with moment decimals) are joined with fixed strings into one multi-part label.
        strForce = StringTable.GetString(-1870176741)
        strForce = strForce + StringTable.GetString(-1870176705) + NumberFormatter.FormatValue(sums(0), Convert.ToInt32(My.Settings().Decimals_Force)) + StringTable.GetString(-1870176754)
        strForce = strForce + StringTable.GetString(-1870176306) + NumberFormatter.FormatValue(sums(1), Convert.ToInt32(My.Settings().Decimals_Force)) + StringTable.GetString(-1870176754)
        strForce = strForce + StringTable.GetString(-1870176291) + NumberFormatter.FormatValue(sums(2), Convert.ToInt32(My.Settings().Decimals_Moment)) + StringTable.GetString(-1870176754)
        ' The anchor is fixed at pixel (20, 70) and ignores zoom. The alignment for −45°
        ' normalises to 315°, Near/Near, so the text runs right and down from the anchor.
        CanvasDrawing.DrawRotatedTextAt(g, fStrEquilibrium, SolBrushEquilibrium, 20, 70, strForce, 0, pt_fm, GetAlignmentForAngle(-45), 0, 0)
    End Sub

    ''' <summary>
    ''' One transparency value fades the node dots, the labels and, through the colour remap, the
    ''' support and spring images. CheckNodalBCAndSprings turns the constraint and spring layers on
    ''' or off; every call in DrawLoadCase passes True.
    ''' </summary>
    Public Sub DrawNodes(g As Graphics, view As AppState.ViewState, transparency As Integer, CheckNodalBCAndSprings As Boolean)
        ' Draws nodes, according to the model, current zoom and draw options
        Dim index As Integer
        Dim pt_fm As PointF
        Dim g_H As Integer = CInt(g.VisibleClipBounds.Height)
        ' The alpha comes from ColorText.TransparencyToByte; the RGB is the node colour from
        ' settings.
        Dim color1 As Color = Color.FromArgb(ColorText.TransparencyToByte(transparency), My.Settings().ColorsModel_Nodes.R, _
                                             My.Settings().ColorsModel_Nodes.G, My.Settings().ColorsModel_Nodes.B)
        Dim SolBrush As New SolidBrush(color1)
        Dim fStrNod As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_Nodes), FontStyle.Bold)
        ' Coordinates and spring values use 85% of the node font size in regular weight; node
        ' numbers use the full size in bold.
        Dim fStrNod2 As New Font(StringTable.GetString(-1870176573), CSng(0.85 * Convert.ToDouble(My.Settings().FontSize_Nodes)))
        Dim imgAtt As New Imaging.ImageAttributes()
        imgAtt.SetColorKey(Color.White, Color.White, Imaging.ColorAdjustType.Default) 'Color White becomes transparent
        'Construction of the color map
        Dim imgMap(0) As Imaging.ColorMap
        ' Black pixels in the symbol images are replaced by color1, alpha included, so every
        ' symbol takes on the node colour and fades with the nodes.
        imgMap(0) = New Imaging.ColorMap
        imgMap(0).OldColor = Color.Black
        imgMap(0).NewColor = color1
        imgAtt.SetRemapTable(imgMap)

        Dim sf As StringFormat
        Dim strText As String

        ' i is Long and is cast to Integer for each lookup; the number drawn next to a node is
        ' this 1-based i.
        For i As Long = 1 To ModelAndAnalysis.Model.GetNodeCount()

            'Draws Nodes
            If My.Settings().DrawModel_NodShowNodes Then
                CanvasDrawing.FillCircleOffset(g, view.Transform, SolBrush, ModelAndAnalysis.Model.Node(CInt(i - 1)).X, ModelAndAnalysis.Model.Node(CInt(i - 1)).Y, 2)
            End If
            'Draws Number of Nodes
            If My.Settings().DrawModel_NodShowNum Then
                ' The number sits 2 px right and 2 px below (in the offset's units) the node
                ' centre, with default string alignment.
                CanvasDrawing.DrawRotatedText(g, view.Transform, fStrNod, SolBrush, ModelAndAnalysis.Model.Node(CInt(i - 1)).X, ModelAndAnalysis.Model.Node(CInt(i - 1)).Y, _
                                              CStr(i), 0, pt_fm, Nothing, 2, 2)
            End If
            'Draws Coordinates of Nodes
            If My.Settings().DrawModel_NodShowCoords Then
                Dim xval As String = NumberFormatter.FormatValue(ModelAndAnalysis.Model.Node(CInt(i - 1)).X, Convert.ToInt32(My.Settings().Decimals_Coordinate))
                Dim yval As String = NumberFormatter.FormatValue(ModelAndAnalysis.Model.Node(CInt(i - 1)).Y, Convert.ToInt32(My.Settings().Decimals_Coordinate))
                strText = StringTable.GetString(-1870176276) + xval + StringTable.GetString(-1870176268) + yval + StringTable.GetString(-1870176696)
                Dim size As New SizeF()
                Dim area As New SizeF(100, 100)
                ' The height of the node number text, measured in a 100 × 100 box, is used as the
                ' y offset so the coordinate text sits one line below where the number goes. It is
                ' measured even when numbers are hidden.
                size = g.MeasureString(CStr(i), fStrNod, area)
                CanvasDrawing.DrawRotatedText(g, view.Transform, fStrNod2, SolBrush, ModelAndAnalysis.Model.Node(CInt(i - 1)).X, ModelAndAnalysis.Model.Node(CInt(i - 1)).Y, _
                                              strText, 0, pt_fm, Nothing, 0, CInt(size.Height))
            End If

            ' index is not reset for each node. The constraint block below always sets it before
            ' use, and each spring image sets its own index.
            If CheckNodalBCAndSprings Then

                'Constraint images
                If My.Settings().DrawModel_NodShowConstraints Then
                    ' index maps the DX/DY/RZ combination to an image in imlBeamModel_24x24: 2 DX
                    ' only, 3 DY only, 4 RZ only, 5 DX+DY, 6 DX+RZ, 7 DY+RZ, 8 all three. The
                    ' outer test ensures at least one flag is set, so exactly one of these seven
                    ' tests matches. The image list is zero-based, hence index − 1.
                    If ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DXCon OrElse ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DYCon OrElse ModelAndAnalysis.Model.Constraint(CInt(i - 1)).RZCon Then
                        If ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DXCon AndAlso Not ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DYCon AndAlso Not ModelAndAnalysis.Model.Constraint(CInt(i - 1)).RZCon Then
                            index = 2
                        End If

                        If Not ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DXCon AndAlso ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DYCon AndAlso Not ModelAndAnalysis.Model.Constraint(CInt(i - 1)).RZCon Then
                            index = 3
                        End If

                        If Not ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DXCon AndAlso Not ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DYCon AndAlso ModelAndAnalysis.Model.Constraint(CInt(i - 1)).RZCon Then
                            index = 4
                        End If

                        If ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DXCon AndAlso ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DYCon AndAlso Not ModelAndAnalysis.Model.Constraint(CInt(i - 1)).RZCon Then
                            index = 5
                        End If

                        If ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DXCon AndAlso Not ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DYCon AndAlso ModelAndAnalysis.Model.Constraint(CInt(i - 1)).RZCon Then
                            index = 6
                        End If

                        If Not ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DXCon AndAlso ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DYCon AndAlso ModelAndAnalysis.Model.Constraint(CInt(i - 1)).RZCon Then
                            index = 7
                        End If

                        If ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DXCon AndAlso ModelAndAnalysis.Model.Constraint(CInt(i - 1)).DYCon AndAlso ModelAndAnalysis.Model.Constraint(CInt(i - 1)).RZCon Then
                            index = 8
                        End If

                        Dim bmp As New Bitmap(My.Forms.frmMain.imlBeamModel_24x24.Images(index - 1))

                        ' The 71 × 71 px square starts 35 px left of and above the node's pixel,
                        ' so its centre falls on the node. Only the 0,0–71,71 region of the source
                        ' image is drawn, in pixels.
                        Dim rect As New Rectangle(CInt(CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(i - 1)).X, view.Transform) - 35), _
                                   CInt(CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(i - 1)).Y, view.Transform, g_H) - 35), 71, 71)

                        ' imgAtt applies both the white colour key and the black-to-node-colour
                        ' remap while the image is drawn.
                        g.DrawImage(bmp, rect, 0, 0, 71, 71, _
                                   GraphicsUnit.Pixel, imgAtt)
                    End If
                End If

                'Spring images
                If My.Settings().DrawModel_NodShowSprings Then
                    ' Spring images 9, 10 and 11 are for X, Y and rotational stiffness. Unlike
                    ' constraints, each nonzero stiffness draws its own image in the same square,
                    ' so up to three images overlap.
                    If ModelAndAnalysis.Model.Spring(CInt(i - 1)).DXStif <> 0 OrElse ModelAndAnalysis.Model.Spring(CInt(i - 1)).DYStif <> 0 OrElse ModelAndAnalysis.Model.Spring(CInt(i - 1)).RZStif <> 0 Then
                        If ModelAndAnalysis.Model.Spring(CInt(i - 1)).DXStif <> 0 Then
                            index = 9
                            Dim bmp2 As New Bitmap(My.Forms.frmMain.imlBeamModel_24x24.Images(index - 1))
                            Dim rect2 As New Rectangle(CInt(CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(i - 1)).X, view.Transform) - 35), _
                                       CInt(CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(i - 1)).Y, view.Transform, g_H) - 35), 71, 71)
                            g.DrawImage(bmp2, rect2, 0, 0, 71, 71, _
                                       GraphicsUnit.Pixel, imgAtt)
                        End If

                        If ModelAndAnalysis.Model.Spring(CInt(i - 1)).DYStif <> 0 Then
                            index = 10
                            Dim bmp3 As New Bitmap(My.Forms.frmMain.imlBeamModel_24x24.Images(index - 1))
                            Dim rect3 As New Rectangle(CInt(CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(i - 1)).X, view.Transform) - 35), _
                                       CInt(CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(i - 1)).Y, view.Transform, g_H) - 35), 71, 71)
                            g.DrawImage(bmp3, rect3, 0, 0, 71, 71, _
                                       GraphicsUnit.Pixel, imgAtt)
                        End If

                        If ModelAndAnalysis.Model.Spring(CInt(i - 1)).RZStif <> 0 Then
                            index = 11
                            Dim bmp4 As New Bitmap(My.Forms.frmMain.imlBeamModel_24x24.Images(index - 1))
                            Dim rect4 As New Rectangle(CInt(CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(i - 1)).X, view.Transform) - 35), _
                                       CInt(CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(i - 1)).Y, view.Transform, g_H) - 35), 71, 71)
                            g.DrawImage(bmp4, rect4, 0, 0, 71, 71, _
                                       GraphicsUnit.Pixel, imgAtt)
                        End If
                    End If
                End If

                'Spring stiffness values
                sf = New StringFormat()
                sf.LineAlignment = StringAlignment.Near
                sf.Alignment = StringAlignment.Center

                ' Stiffness values are printed with CStr instead of NumberFormatter, so they
                ' ignore the decimals settings. Each has its own pixel offset and alignment: X at
                ' (−18, −3) Far/Far, Y at (−2, 20) Far/Near, rotation at (5, −2) Near/Far. The
                ' shared sf is reset before each of the three.
                If My.Settings().DrawModel_NodShowSpringValues Then
                    If ModelAndAnalysis.Model.Spring(CInt(i - 1)).DXStif <> 0 OrElse ModelAndAnalysis.Model.Spring(CInt(i - 1)).DYStif <> 0 OrElse ModelAndAnalysis.Model.Spring(CInt(i - 1)).RZStif <> 0 Then
                        If ModelAndAnalysis.Model.Spring(CInt(i - 1)).DXStif <> 0 Then
                            strText = CStr(ModelAndAnalysis.Model.Spring(CInt(i - 1)).DXStif)
                            sf.LineAlignment = StringAlignment.Far
                            sf.Alignment = StringAlignment.Far
                            CanvasDrawing.DrawRotatedText(g, view.Transform, fStrNod2, SolBrush, ModelAndAnalysis.Model.Node(CInt(i - 1)).X, ModelAndAnalysis.Model.Node(CInt(i - 1)).Y, _
                                                          strText, 0, pt_fm, sf, -18, -3)
                        End If

                        If ModelAndAnalysis.Model.Spring(CInt(i - 1)).DYStif <> 0 Then
                            strText = CStr(ModelAndAnalysis.Model.Spring(CInt(i - 1)).DYStif)
                            sf.LineAlignment = StringAlignment.Near
                            sf.Alignment = StringAlignment.Far
                            CanvasDrawing.DrawRotatedText(g, view.Transform, fStrNod2, SolBrush, ModelAndAnalysis.Model.Node(CInt(i - 1)).X, ModelAndAnalysis.Model.Node(CInt(i - 1)).Y, _
                                                          strText, 0, pt_fm, sf, -2, 20)
                        End If

                        If ModelAndAnalysis.Model.Spring(CInt(i - 1)).RZStif <> 0 Then
                            strText = CStr(ModelAndAnalysis.Model.Spring(CInt(i - 1)).RZStif)
                            sf.LineAlignment = StringAlignment.Far
                            sf.Alignment = StringAlignment.Near
                            CanvasDrawing.DrawRotatedText(g, view.Transform, fStrNod2, SolBrush, ModelAndAnalysis.Model.Node(CInt(i - 1)).X, ModelAndAnalysis.Model.Node(CInt(i - 1)).Y, _
                                                          strText, 0, pt_fm, sf, 5, -2)
                        End If
                    End If
                End If
            End If
        Next
        SolBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Two passes: the first draws each element's line, label and direction mark; the second, when
    ''' hinges are shown, draws the hinge circles so they lie over every line. Transparency fades
    ''' lines, labels and hinge outlines, but the hinge fill uses the opaque background brush so the
    ''' line under a hinge is hidden.
    ''' </summary>
    Public Sub DrawElements(g As Graphics, view As AppState.ViewState, transparency As Integer)
        ' Draws elements and hinges, according to the model, current zoom and draw options
        Dim g_H As Integer = CInt(g.VisibleClipBounds.Height)
        Dim ElementPen As New Pen(My.Settings().ColorsModel_Elements)
        ElementPen.Width = 2.0F
        ' The same transparency-to-alpha change is applied to the line pen, the thin pen lx used
        ' for marks and hinge outlines, and the text brush.
        ElementPen.Color = Color.FromArgb(ColorText.TransparencyToByte(transparency), ElementPen.Color.R, ElementPen.Color.G, ElementPen.Color.B)
        Dim lx As New Pen(My.Settings().ColorsModel_Elements)
        lx.Color = Color.FromArgb(ColorText.TransparencyToByte(transparency), lx.Color.R, lx.Color.G, lx.Color.B)
        Dim SolBrush As New SolidBrush(My.Settings().ColorsModel_Elements)
        SolBrush.Color = Color.FromArgb(ColorText.TransparencyToByte(transparency), SolBrush.Color.R, SolBrush.Color.G, SolBrush.Color.B)
        Dim SolBrush5 As New SolidBrush(My.Settings().ColorsGeneral_Background)
        Dim fStrEle As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_Elements))

        Dim NodI, NodJ As Long
        Dim ptelementInitial, ptelementFin, ptElementString As TwoDPoint
        Dim el_length As Double
        Dim strId As String
        Dim matNumeric, seccNumeric As Integer
        Dim matId, secId As String
        Dim sf As StringFormat

        ' An element's NodeI, NodeJ, Material and Section are 1-based numbers, so each lookup
        ' subtracts 1.
        For i As Long = 1 To ModelAndAnalysis.Model.NumELEMENTS

            'Find nodes of the element
            NodI = ModelAndAnalysis.Model.Element(CInt(i - 1)).NodeI
            NodJ = ModelAndAnalysis.Model.Element(CInt(i - 1)).NodeJ

            ptelementInitial.X = ModelAndAnalysis.Model.Node(CInt(NodI - 1)).X
            ptelementInitial.Y = ModelAndAnalysis.Model.Node(CInt(NodI - 1)).Y
            ptelementFin.X = ModelAndAnalysis.Model.Node(CInt(NodJ - 1)).X
            ptelementFin.Y = ModelAndAnalysis.Model.Node(CInt(NodJ - 1)).Y
            ptElementString.X = (4.5 * ptelementInitial.X + 5.5 * ptelementFin.X) / 10
            ptElementString.Y = (4.5 * ptelementInitial.Y + 5.5 * ptelementFin.Y) / 10
            el_length = Distance(ptelementInitial, ptelementFin)
            Dim VEle As New ComplexNumbers.ComplexNumber(ptelementFin.X - ptelementInitial.X, ptelementFin.Y - ptelementInitial.Y)
            ' The element direction in degrees, from the complex argument of J − I, turns the
            ' label so it runs along the element.
            Dim elementAngle As Single = CSng(NumberFormatter.RadToDeg(VEle.Argument()))

            'Draw Elements
            If My.Settings().DrawModel_EleShowLines Then
                CanvasDrawing.DrawLineWorld(g, view.Transform, ElementPen, ptelementInitial.X, ptelementInitial.Y, ptelementFin.X, ptelementFin.Y)
            End If

            ' strId is built from whichever parts are switched on, each followed by the same
            ' separator. A material or section with an empty name is shown as a fixed prefix plus
            ' its number.
            strId = String.Empty
            matNumeric = CInt(ModelAndAnalysis.Model.Element(CInt(i - 1)).Material)
            seccNumeric = CInt(ModelAndAnalysis.Model.Element(CInt(i - 1)).Section)
            matId = ModelAndAnalysis.Model.Material(matNumeric - 1).Name
            secId = ModelAndAnalysis.Model.Section(seccNumeric - 1).Name

            'Draw ID texts
            If My.Settings().DrawModel_EleShowNum Then
                strId = strId + CStr(i) + StringTable.GetString(-1870176754)
            End If
            If My.Settings().DrawModel_EleShowMaterials Then
                If matId = String.Empty Then
                    strId = strId + StringTable.GetString(-1870176260) + CStr(matNumeric) + StringTable.GetString(-1870176754)
                Else
                    strId = strId + matId + StringTable.GetString(-1870176754)
                End If
            End If
            If My.Settings().DrawModel_EleShowSections Then
                If secId = String.Empty Then
                    strId = strId + StringTable.GetString(-1870176384) + CStr(seccNumeric) + StringTable.GetString(-1870176754)
                Else
                    strId = strId + secId + StringTable.GetString(-1870176754)
                End If
            End If
            If My.Settings().DrawModel_EleShowLengths Then
                strId = strId + StringTable.GetString(-1870176364) + NumberFormatter.FormatValue(el_length, Convert.ToInt32(My.Settings().Decimals_Length))
            End If
            ' The label is drawn even when every part is off and strId is empty. Near/Center
            ' centres it on the anchor with its top edge on the element, in the rotated frame.
            sf = New StringFormat()
            sf.LineAlignment = StringAlignment.Near
            sf.Alignment = StringAlignment.Center

            'Draw identification strings
            CanvasDrawing.DrawRotatedText(g, view.Transform, fStrEle, SolBrush, ptElementString.X, ptElementString.Y, strId, elementAngle, CType(ptElementString, PointF), sf, 0, 0)

            If My.Settings().DrawModel_EleShowOrientation Then
                Dim dX As Single = 8.0F
                Dim dX1 As Double = dX * Math.Cos(-VEle.Argument() - 2.5307273864746094)
                Dim dY1 As Double = dX * Math.Sin(-VEle.Argument() - 2.5307273864746094)
                Dim dX2 As Double = dX * Math.Cos(-VEle.Argument() + 2.5307273864746094)
                Dim dY2 As Double = dX * Math.Sin(-VEle.Argument() + 2.5307273864746094)
                ' The start point mixes node coordinates with Single factors 0.6 and 0.4, so it
                ' moves with the element in world units while the stroke lengths stay in pixels.
                CanvasDrawing.DrawLineOffset(g, view.Transform, lx, ptelementFin.X * 0.6F + ptelementInitial.X * 0.4F, _
                                             ptelementFin.Y * 0.6F + ptelementInitial.Y * 0.4F, CInt(dX1), CInt(dY1))
                CanvasDrawing.DrawLineOffset(g, view.Transform, lx, ptelementFin.X * 0.6F + ptelementInitial.X * 0.4F, _
                                             ptelementFin.Y * 0.6F + ptelementInitial.Y * 0.4F, CInt(dX2), CInt(dY2))
            End If
        Next

        'Drawing Hinges
        If My.Settings().DrawModel_EleShowHinges Then

            ' The hinge pass walks the elements again in the same order, so every hinge circle is
            ' drawn over all element lines.
            For i As Long = 1 To ModelAndAnalysis.Model.NumELEMENTS

                If ModelAndAnalysis.Model.Element(CInt(i - 1)).HingeI OrElse ModelAndAnalysis.Model.Element(CInt(i - 1)).HingeJ Then

                    'Find nodes of the element
                    NodI = ModelAndAnalysis.Model.Element(CInt(i - 1)).NodeI
                    NodJ = ModelAndAnalysis.Model.Element(CInt(i - 1)).NodeJ

                    ptelementInitial.X = ModelAndAnalysis.Model.Node(CInt(NodI - 1)).X
                    ptelementInitial.Y = ModelAndAnalysis.Model.Node(CInt(NodI - 1)).Y
                    ptelementFin.X = ModelAndAnalysis.Model.Node(CInt(NodJ - 1)).X
                    ptelementFin.Y = ModelAndAnalysis.Model.Node(CInt(NodJ - 1)).Y

                    ' The hinge circle diameter is 0.1 × SymbolSize converted to pixels, the same
                    ' fraction used for LengthNF in the load arrows.
                    Dim radio As Integer = CInt(CanvasDrawing.ToDeviceLength(0.1 * view.Results.SymbolSize, view.Transform))

                    Dim X1_I As Integer = CInt(CanvasDrawing.ToDeviceUnits(ptelementInitial.X, view.Transform))
                    Dim Y1_I As Integer = CInt(CanvasDrawing.ToDeviceY(ptelementInitial.Y, view.Transform, g_H))

                    Dim X2_J As Integer = CInt(CanvasDrawing.ToDeviceUnits(ptelementFin.X, view.Transform))
                    Dim Y2_J As Integer = CInt(CanvasDrawing.ToDeviceY(ptelementFin.Y, view.Transform, g_H))

                    Dim mNew As New Matrix
                    Dim VEle As New ComplexNumbers.ComplexNumber(ptelementFin.X - ptelementInitial.X, ptelementFin.Y - ptelementInitial.Y)
                    Dim Hinge2D_Angle As Double

                    If ModelAndAnalysis.Model.Element(CInt(i - 1)).HingeI Then

                        'Rotate along the element at node I
                        Hinge2D_Angle = -NumberFormatter.RadToDeg(VEle.Argument())

                        Dim pt1 As New TwoDPoint(CanvasDrawing.ToDeviceUnits(ptelementInitial.X, view.Transform), CanvasDrawing.ToDeviceY(ptelementInitial.Y, view.Transform, g_H))
                        mNew.RotateAt(CSng(Hinge2D_Angle), CType(pt1, PointF), MatrixOrder.Append)
                        g.Transform = mNew

                        ' The fill in the background colour hides the element line under the
                        ' circle before the outline is drawn.
                        g.FillEllipse(SolBrush5, New Rectangle(X1_I, CInt(Y1_I - radio / 2), radio, radio))
                        g.DrawEllipse(lx, New Rectangle(X1_I, CInt(Y1_I - radio / 2), radio, radio))

                        ' Turning back by the same angle about the same point cancels the
                        ' rotation, so node J's rotation starts from no rotation.
                        mNew.RotateAt(CSng(-Hinge2D_Angle), CType(pt1, PointF))
                        g.Transform = mNew
                    End If

                    ' At node J the angle gets an extra 180°, so the circle reaches back from J
                    ' along the element toward I.
                    If ModelAndAnalysis.Model.Element(CInt(i - 1)).HingeJ Then

                        'Rotate along the element at node J
                        Hinge2D_Angle = -NumberFormatter.RadToDeg(VEle.Argument()) + 180

                        Dim pt2 As New TwoDPoint(CanvasDrawing.ToDeviceUnits(ptelementFin.X, view.Transform), CanvasDrawing.ToDeviceY(ptelementFin.Y, view.Transform, g_H))
                        mNew.RotateAt(CSng(Hinge2D_Angle), CType(pt2, PointF), MatrixOrder.Append)
                        g.Transform = mNew

                        g.FillEllipse(SolBrush5, New Rectangle(X2_J, CInt(Y2_J - radio / 2), radio, radio))
                        g.DrawEllipse(lx, New Rectangle(X2_J, CInt(Y2_J - radio / 2), radio, radio))

                        mNew.RotateAt(CSng(-Hinge2D_Angle), CType(pt2, PointF))
                        g.Transform = mNew
                    End If
                End If
            Next
        End If
    End Sub

    Public Sub DrawGrid(g As Graphics, view As AppState.ViewState)
        'Draws a grid from current zoom point, with a separation of the grid size setting
        Dim GridPen As New Pen(My.Settings().ColorsGeneral_Grid)
        ' The custom dash pattern is 2 px on, 3 px off, in units of pen width.
        GridPen.DashStyle = DashStyle.Custom
        GridPen.DashPattern = {2.0F, 3.0F}
        ' A grid size of zero or less returns before anything else, even when the grid is switched
        ' on.
        If CDbl(My.Settings().DrawGeneral_GridSize) <= 0 Then       'Do not draw
            Return
        End If
        If My.Settings().DrawGeneral_ShowGrid Then
            ' Grid spacing in pixels is the grid size setting times the zoom scale.
            Dim GridSize2 As Double = CDbl(My.Settings().DrawGeneral_GridSize) * view.Transform.Scale
            Dim xc, yc As Single
            ' Taking the origin modulo the spacing shifts the lines so they stay fixed to world
            ' coordinates while the view pans. Example: spacing 50 px, OriginX 120 gives CenterX
            ' 20, so vertical lines at −20, 30, 80, … px.
            Dim CenterX As Double = view.Transform.OriginX Mod GridSize2
            Dim CenterY As Double = view.Transform.OriginY Mod GridSize2

            ' Below 15 px spacing, nothing is drawn and a warning is posted to frmMain's status
            ' label instead; AnimateTransition and AnimateViewFit can clear it afterwards.
            If GridSize2 < 15 Then
                StatusNotifier.ShowNotification(My.Forms.frmMain.lblStatus, StringTable.GetString(-1870176358), StatusNotifier.NotificationKind.Warning, 4.0F)
                Return  'Do not draw
            End If

            ' Looping from 0 to floor(width/spacing) + 1 gives one extra line, so the shifted grid
            ' still reaches the right edge. Sizes come from the shared DrawBitmap rather than from
            ' g, so g is assumed to draw onto that bitmap.
            For i As Integer = 0 To CInt(Int(AppState.DrawBitmap.Width / GridSize2) + 1)
                'Draw vertical lines
                xc = CInt(i * GridSize2 - CenterX)
                g.DrawLine(GridPen, xc, 0.0F, xc, CSng(AppState.DrawBitmap.Height))
            Next

            For i As Integer = 0 To CInt(Int(AppState.DrawBitmap.Height / GridSize2) + 1)
                'Draw horizontal lines
                yc = CInt(AppState.DrawBitmap.Height - i * GridSize2 - CenterY)
                g.DrawLine(GridPen, 0.0F, yc, CSng(AppState.DrawBitmap.Width), yc)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The tool decides the divisor for arrow and arc size: the model view uses the maxima of
    ''' applied loads (False), the reactions view uses GetMax…(True). DrawLoadCase calls this only
    ''' for those two tools. The resultant setting decides between one arrow per component and one
    ''' arrow along the resultant.
    ''' </summary>
    Public Sub DrawNodalLoads(g As Graphics, view As AppState.ViewState, tool As AppState.ExportOptions)
        'Draws forces and moments applied on nodes, with labels with values
        Dim ForcePen As New Pen(My.Settings().ColorsModel_NodalLoads)
        ForcePen.Width = 3.5F
        Dim fPenExtend As New Pen(My.Settings().ColorsModel_NodalLoads)
        fPenExtend.Width = ForcePen.Width / 2
        Dim SolBrush1 As New SolidBrush(My.Settings().ColorsModel_NodalLoads)
        SolBrush1.Color = Color.FromArgb(160, SolBrush1.Color.R, SolBrush1.Color.G, SolBrush1.Color.B)
        Dim fStrfValue_nod As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_NodalLoads))
        Dim SolBrush2 As New SolidBrush(My.Settings().ColorsModel_NodalLoads)
        Dim pt_fm As PointF

        ' Same symbol-size fractions as DrawSupportReactions: 0.5 for the longest arrow, 0.1 and
        ' 0.06 for DrawTriangleSupport, and 0.14 for the moment arc radius.
        Dim LengthN_Q As Integer = CInt(CanvasDrawing.ToDeviceLength(0.5 * view.Results.SymbolSize, view.Transform))
        Dim LengthNF As Integer = CInt(CanvasDrawing.ToDeviceLength(0.1 * view.Results.SymbolSize, view.Transform))
        Dim LengthNI As Integer = CInt(CanvasDrawing.ToDeviceLength(0.06 * view.Results.SymbolSize, view.Transform))
        Dim LengthOI As Double = 3.0
        Dim LengthOF As Double = 2.0
        Dim LengthActMoment As Double = CanvasDrawing.ToDeviceLength(0.14 * view.Results.SymbolSize, view.Transform)

        Dim MaxForce As Double
        Dim MaxMoment As Double
        If tool = AppState.ExportOptions.Model Then
            MaxForce = ModelAndAnalysis.Model.GetMaxNodalForce(False)
            MaxMoment = ModelAndAnalysis.Model.GetMaxNodalMoment(False)
        ElseIf tool = AppState.ExportOptions.Reactions Then
            MaxForce = ModelAndAnalysis.Model.GetMaxNodalForce(True)
            MaxMoment = ModelAndAnalysis.Model.GetMaxNodalMoment(True)
        End If

        Dim angle As Double
        Dim sign As Integer
        Dim LengthScaleVector As Double
        Dim Magnitude As Double
        Dim strForce As String
        Dim nodeX, nodeY As Double
        Dim AbsMomentAngle, MomentAngle As Double
        Dim xc, yc As Double
        Dim X1_I, Y1_I, X2_J, Y2_J As Double
        Dim theta_m As Double
        Dim Rotate_Matrix_Arrow_M As MathMatrix.Matrix1
        Dim Vectorn_M_initial, Vectorn_M_final As MathMatrix.Matrix1
        Dim New_Force_M_Vector, New_Force_M_Vector_final As MathMatrix.Matrix1
        Dim PerVectorM, PerpenVectorrot_M As TwoDPoint

        For i As Integer = 1 To CInt(ModelAndAnalysis.Model.GetNodeCount())
            nodeX = ModelAndAnalysis.Model.Node(i - 1).X
            nodeY = ModelAndAnalysis.Model.Node(i - 1).Y

            ' False draws separate X and Y arrows for each nonzero component; True draws a single
            ' arrow for the combined FX, FY vector. Moments are drawn after this block either way.
            Select Case My.Settings().DrawModel_LoadsResultantForcesOption
                Case False
                    If ModelAndAnalysis.Model.NodalLoad(i - 1).FX <> 0 Then
                        sign = Math.Sign(ModelAndAnalysis.Model.NodalLoad(i - 1).FX)
                        If sign > 0 Then
                            angle = 0
                        Else
                            angle = 180
                        End If
                        ' Example: LengthN_Q 60 px, FX = −10, MaxForce 20 gives 30 px, drawn at
                        ' angle 180.
                        LengthScaleVector = LengthN_Q * Math.Abs(ModelAndAnalysis.Model.NodalLoad(i - 1).FX) / MaxForce
                        If LengthScaleVector < AppState.DecimalPlaces Then
                            LengthScaleVector = AppState.DecimalPlaces
                        End If
                        If My.Settings().DrawModel_LoadsShowNodal Then
                            CanvasDrawing.DrawTriangleSupport(g, view.Transform, ForcePen, fPenExtend, nodeX, nodeY, CInt(-LengthScaleVector), 0, angle, _
                                                              CInt(LengthScaleVector), LengthNF, LengthNI, True, SolBrush1, True)
                        End If
                        If My.Settings().DrawModel_LoadsShowNodalValues Then
                            strForce = NumberFormatter.FormatValue(Math.Abs(ModelAndAnalysis.Model.NodalLoad(i - 1).FX), Convert.ToInt32(My.Settings().Decimals_Force))
                            CanvasDrawing.DrawRotatedText(g, view.Transform, fStrfValue_nod, SolBrush2, nodeX, nodeY, strForce, 0, pt_fm, GetAlignmentForAngle(180 + angle), _
                                                          CInt((0 - sign) * LengthScaleVector), 0)
                        End If
                    End If

                    If ModelAndAnalysis.Model.NodalLoad(i - 1).FY <> 0 Then
                        sign = Math.Sign(ModelAndAnalysis.Model.NodalLoad(i - 1).FY)
                        LengthScaleVector = LengthN_Q * Math.Abs(ModelAndAnalysis.Model.NodalLoad(i - 1).FY) / MaxForce
                        If sign > 0 Then
                            angle = 90
                        Else
                            angle = 270
                        End If
                        If My.Settings().DrawModel_LoadsShowNodal Then
                            CanvasDrawing.DrawTriangleSupport(g, view.Transform, ForcePen, fPenExtend, nodeX, nodeY, CInt(-LengthScaleVector), 0, angle, _
                                                              CInt(LengthScaleVector), LengthNF, LengthNI, True, SolBrush1, True)
                        End If
                        If My.Settings().DrawModel_LoadsShowNodalValues Then
                            strForce = NumberFormatter.FormatValue(Math.Abs(ModelAndAnalysis.Model.NodalLoad(i - 1).FY), Convert.ToInt32(My.Settings().Decimals_Force))
                            CanvasDrawing.DrawRotatedText(g, view.Transform, fStrfValue_nod, SolBrush2, nodeX, nodeY, strForce, 0, pt_fm, GetAlignmentForAngle(180 + angle), _
                                                          0, CInt(sign * LengthScaleVector))
                        End If
                    End If

                Case True
                    ' The resultant takes its direction from the complex argument of FX + i·FY and
                    ' its size from the modulus. Example: FX = 3, FY = 4 gives magnitude 5 at
                    ' about 53.13°; with LengthN_Q 60 and MaxForce 10 the arrow is 30 px.
                    If ModelAndAnalysis.Model.NodalLoad(i - 1).FX <> 0 OrElse ModelAndAnalysis.Model.NodalLoad(i - 1).FY <> 0 Then
                        Dim PerVector As ComplexNumbers.ComplexNumber
                        PerVector.Real = ModelAndAnalysis.Model.NodalLoad(i - 1).FX
                        PerVector.Imaginary = ModelAndAnalysis.Model.NodalLoad(i - 1).FY
                        angle = NumberFormatter.RadToDeg(PerVector.Argument())
                        Magnitude = PerVector.Modulus()
                        LengthScaleVector = LengthN_Q * Magnitude / MaxForce
                        If LengthScaleVector < AppState.DecimalPlaces Then
                            LengthScaleVector = AppState.DecimalPlaces
                        End If
                        If My.Settings().DrawModel_LoadsShowNodal Then
                            CanvasDrawing.DrawTriangleSupport(g, view.Transform, ForcePen, fPenExtend, nodeX, nodeY, CInt(-LengthScaleVector), 0, angle, _
                                                              CInt(LengthScaleVector), LengthNF, LengthNI, True, SolBrush1, True)
                        End If
                        If My.Settings().DrawModel_LoadsShowNodalValues Then
                            strForce = NumberFormatter.FormatValue(Magnitude, Convert.ToInt32(My.Settings().Decimals_Force))
                            ' The label is moved back along the arrow by its length using the
                            ' direction cosines, with x negated: (−L·FX/|F|, L·FY/|F|). The
                            ' component branch does the same with −sign on x and +sign on y.
                            CanvasDrawing.DrawRotatedText(g, view.Transform, fStrfValue_nod, SolBrush2, nodeX, nodeY, strForce, 0, pt_fm, GetAlignmentForAngle(180 + angle), _
                                                          CInt(-LengthScaleVector * PerVector.Real / Magnitude), CInt(LengthScaleVector * PerVector.Imaginary / Magnitude))
                        End If
                    End If
            End Select

            'Check if there is data for Moments
            If ModelAndAnalysis.Model.NodalLoad(i - 1).MZ <> 0 Then
                ' The moment is drawn whatever the resultant setting, on the same arc-and-V-head
                ' pattern as DrawSupportReactions, but with ForcePen for the arc.
                sign = Math.Sign(ModelAndAnalysis.Model.NodalLoad(i - 1).MZ)
                ' Sweep rule: PixelsPerMeter·|MZ|/MaxMoment degrees, so the largest applied moment
                ' sweeps PixelsPerMeter degrees; the signed MomentAngle sets the direction.
                AbsMomentAngle = AppState.PixelsPerMeter * Math.Abs(ModelAndAnalysis.Model.NodalLoad(i - 1).MZ) / MaxMoment
                MomentAngle = AppState.PixelsPerMeter * ModelAndAnalysis.Model.NodalLoad(i - 1).MZ / MaxMoment
                PerVectorM = New TwoDPoint(2, 1)
                Dim rotAngle As Double = -NumberFormatter.DegToRad(MomentAngle)
                PerVectorM.X = LengthActMoment
                PerVectorM.Y = 0
                PerpenVectorrot_M = RotatePoint(PerVectorM, rotAngle)
                xc = PerpenVectorrot_M.X
                yc = PerpenVectorrot_M.Y

                ' The head strokes are turned to 18° short of the arc end and joined to the arc
                ' end (xc, yc), the same way as for reaction moments.
                If My.Settings().DrawModel_LoadsShowNodal Then
                    CanvasDrawing.DrawArcDevice(g, view.Transform, ForcePen, nodeX, nodeY, CInt(LengthActMoment), 0, CSng(MomentAngle))

                    ' Draw moment arrow head
                    theta_m = -NumberFormatter.DegToRad(AbsMomentAngle - 18)
                    Rotate_Matrix_Arrow_M = New MathMatrix.Matrix1(2, 2)
                    Rotate_Matrix_Arrow_M.Item(0, 0) = Math.Cos(theta_m * sign)
                    Rotate_Matrix_Arrow_M.Item(0, 1) = -Math.Sin(theta_m * sign)
                    Rotate_Matrix_Arrow_M.Item(1, 0) = Math.Sin(theta_m * sign)
                    Rotate_Matrix_Arrow_M.Item(1, 1) = Math.Cos(theta_m * sign)

                    Vectorn_M_initial = New MathMatrix.Matrix1(2, 1)
                    Vectorn_M_final = New MathMatrix.Matrix1(2, 1)   ' second arrow head
                    Vectorn_M_initial.Item(0, 0) = LengthActMoment - LengthOF    ' Horizontal X coordinate
                    Vectorn_M_initial.Item(1, 0) = LengthOI * sign   ' Vertical Y coordinate
                    Vectorn_M_final.Item(0, 0) = LengthActMoment + LengthOF    ' Horizontal X coordinate
                    Vectorn_M_final.Item(1, 0) = LengthOI * sign   ' Vertical Y coordinate

                    New_Force_M_Vector = Rotate_Matrix_Arrow_M * Vectorn_M_initial
                    New_Force_M_Vector_final = Rotate_Matrix_Arrow_M * Vectorn_M_final

                    X1_I = New_Force_M_Vector.Item(0, 0)
                    Y1_I = New_Force_M_Vector.Item(1, 0)
                    X2_J = New_Force_M_Vector_final.Item(0, 0)
                    Y2_J = New_Force_M_Vector_final.Item(1, 0)

                    CanvasDrawing.DrawLineWithOffsetPair(g, view.Transform, ForcePen, nodeX, nodeY, CInt(xc), CInt(yc), CInt(X1_I), CInt(Y1_I))
                    CanvasDrawing.DrawLineWithOffsetPair(g, view.Transform, ForcePen, nodeX, nodeY, CInt(xc), CInt(yc), CInt(X2_J), CInt(Y2_J))
                End If

                If My.Settings().DrawModel_LoadsShowNodalValues Then
                    strForce = NumberFormatter.FormatValue(Math.Abs(ModelAndAnalysis.Model.NodalLoad(i - 1).MZ), Convert.ToInt32(My.Settings().Decimals_Moment))
                    CanvasDrawing.DrawRotatedText(g, view.Transform, fStrfValue_nod, SolBrush2, nodeX, nodeY, strForce, 0, pt_fm, _
                                                  GetAlignmentForAngle(MomentAngle + 90 * Math.Sign(MomentAngle)), CInt(xc), CInt(yc))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Node positions are converted to pixels once, and everything after that is in pixels. All
    ''' elements share one divisor, the largest end value of any component, so trapezoid heights can
    ''' be compared across the model. X loads are drawn as trapezoids offset sideways in screen x, Y
    ''' loads as trapezoids offset in screen y.
    ''' </summary>
    Public Sub DrawElementalLoads(g As Graphics, view As AppState.ViewState)
        'Draws distributed loads on elements as filled trapezoids with arrows and, optionally, their values
        Dim ptOrigin As PointF
        Dim g_H As Integer = CInt(g.VisibleClipBounds.Height)
        Dim SolBrushText As New SolidBrush(My.Settings().ColorsModel_ElementalLoads)
        Dim SolBrushFill As New SolidBrush(My.Settings().ColorsModel_ElementalLoads)
        SolBrushFill.Color = Color.FromArgb(50, SolBrushText.Color.R, SolBrushText.Color.G, SolBrushText.Color.B)
        Dim LoadPen As New Pen(My.Settings().ColorsModel_ElementalLoads)
        Dim fStrLoad As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_ElementalLoads))
        Dim sfX As New StringFormat()
        sfX.LineAlignment = StringAlignment.Center
        Dim sfY As New StringFormat()
        sfY.Alignment = StringAlignment.Center
        ' Trapezoid height and arrow size are fractions of SymbolSize (0.4, 0.08, 0.022) converted
        ' to pixels.
        Dim LoadHeight As Double = CanvasDrawing.ToDeviceLength(0.4 * view.Results.SymbolSize, view.Transform)
        Dim ArrowLength As Double = CanvasDrawing.ToDeviceLength(0.08 * view.Results.SymbolSize, view.Transform)
        Dim ArrowHalfWidth As Double = CanvasDrawing.ToDeviceLength(0.022 * view.Results.SymbolSize, view.Transform)

        'Largest load of the model
        Dim MaxLoad As Double = 0
        ' MaxLoad stays 0 only when every load is zero. Such elements are skipped by the Continue
        ' For below, so the divisions by MaxLoad only run once MaxLoad is positive.
        Dim MaxX, MaxY, MaxXY As Double
        For i As Integer = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            MaxX = Math.Max(Math.Abs(ModelAndAnalysis.Model.ElementalLoad(i - 1).fXi), Math.Abs(ModelAndAnalysis.Model.ElementalLoad(i - 1).fXj))
            MaxY = Math.Max(Math.Abs(ModelAndAnalysis.Model.ElementalLoad(i - 1).fYi), Math.Abs(ModelAndAnalysis.Model.ElementalLoad(i - 1).fYj))
            MaxXY = Math.Max(MaxX, MaxY)
            If MaxXY > MaxLoad Then
                MaxLoad = MaxXY
            End If
        Next

        Dim x1, y1, x2, y2 As Double
        Dim fXi, fXj, fYi, fYj As Double
        Dim pixLen As Double
        Dim nDiv As Integer
        Dim stepX, stepY As Double
        Dim offI, offJ As Double
        Dim endI, endJ As Double
        Dim offMid As Single
        Dim strLoad As String
        Dim pts As PointF()
        Dim path As GraphicsPath

        For i As Integer = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            If ModelAndAnalysis.Model.ElementalLoad(i - 1).fXi = 0 AndAlso ModelAndAnalysis.Model.ElementalLoad(i - 1).fXj = 0 AndAlso _
               ModelAndAnalysis.Model.ElementalLoad(i - 1).fYi = 0 AndAlso ModelAndAnalysis.Model.ElementalLoad(i - 1).fYj = 0 Then
                Continue For
            End If
            ' Element ends are converted to device pixels; y is flipped by ToDeviceY with the
            ' visible height.
            x1 = CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(i - 1).NodeI - 1)).X, view.Transform)
            y1 = CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(i - 1).NodeI - 1)).Y, view.Transform, g_H)
            x2 = CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(i - 1).NodeJ - 1)).X, view.Transform)
            y2 = CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(i - 1).NodeJ - 1)).Y, view.Transform, g_H)
            fXi = ModelAndAnalysis.Model.ElementalLoad(i - 1).fXi
            fXj = ModelAndAnalysis.Model.ElementalLoad(i - 1).fXj
            fYi = ModelAndAnalysis.Model.ElementalLoad(i - 1).fYi
            fYj = ModelAndAnalysis.Model.ElementalLoad(i - 1).fYj
            pixLen = Math.Sqrt((x1 - x2) ^ 2 + (y1 - y2) ^ 2)
            ' About one division every 30 px, between 1 and 5. Example: a 100 px element gives 3
            ' divisions and interior arrows at 1/3 and 2/3.
            nDiv = CInt(Int(pixLen / 30))
            If nDiv < 1 Then
                nDiv = 1
            End If
            If nDiv > 5 Then
                nDiv = 5
            End If
            ' The pixel step between interior arrows along the element; with nDiv = 1 there are no
            ' interior arrows.
            stepX = (x2 - x1) / nDiv
            stepY = (y2 - y1) / nDiv

            'Loads along X
            If fXi <> 0 OrElse fXj <> 0 Then
                ' X offsets are negated, so a positive X load puts the trapezoid's outer edge left
                ' of the element, with arrows pushing right. Example: LoadHeight 40, fXi = 5,
                ' MaxLoad 10 gives offI = −20 px.
                offI = -fXi / MaxLoad * LoadHeight
                offJ = -fXj / MaxLoad * LoadHeight
                endI = x1 + offI
                endJ = x2 + offJ
                If My.Settings().DrawModel_LoadsShowElementalValues Then
                    ' Equal end values get one label at the middle of the outer edge; unequal
                    ' values get one label at each end. Positive loads are right-aligned (Far) so
                    ' the text ends at the outer edge on the left side.
                    If fXi = fXj Then
                        strLoad = NumberFormatter.FormatValue(Math.Abs(fXi), Convert.ToInt32(My.Settings().Decimals_Force))
                        If fXi > 0 Then
                            sfX.Alignment = StringAlignment.Far
                        Else
                            sfX.Alignment = StringAlignment.Near
                        End If
                        CanvasDrawing.DrawRotatedTextAt(g, fStrLoad, SolBrushText, (x1 + x2 + offI + offJ) / 2, (y1 + y2) / 2, strLoad, 0, ptOrigin, sfX, 0, 0)
                    Else
                        strLoad = NumberFormatter.FormatValue(Math.Abs(fXi), Convert.ToInt32(My.Settings().Decimals_Force))
                        If fXi > 0 Then
                            sfX.Alignment = StringAlignment.Far
                        Else
                            sfX.Alignment = StringAlignment.Near
                        End If
                        CanvasDrawing.DrawRotatedTextAt(g, fStrLoad, SolBrushText, x1 + offI, y1, strLoad, 0, ptOrigin, sfX, 0, 0)
                        strLoad = NumberFormatter.FormatValue(Math.Abs(fXj), Convert.ToInt32(My.Settings().Decimals_Force))
                        If fXj > 0 Then
                            sfX.Alignment = StringAlignment.Far
                        Else
                            sfX.Alignment = StringAlignment.Near
                        End If
                        CanvasDrawing.DrawRotatedTextAt(g, fStrLoad, SolBrushText, x2 + offJ, y2, strLoad, 0, ptOrigin, sfX, 0, 0)
                    End If
                End If

                If My.Settings().DrawModel_LoadsShowElemental Then
                    ' The four points are element end I, outer edge I, outer edge J, element end
                    ' J. The fill at alpha 50 closes the shape, but DrawLines leaves the element
                    ' side open.
                    pts = New PointF(3) {}
                    pts(0) = New PointF(CSng(x1), CSng(y1))
                    pts(1) = New PointF(CSng(endI), CSng(y1))
                    pts(2) = New PointF(CSng(endJ), CSng(y2))
                    pts(3) = New PointF(CSng(x2), CSng(y2))
                    path = New GraphicsPath(FillMode.Alternate)
                    path.AddLines(pts)
                    path.CloseFigure()
                    g.FillPath(SolBrushFill, path)
                    g.DrawLines(LoadPen, pts)
                    ' End arrow heads: two strokes from each element end, ArrowLength back against
                    ' the load sign and ±ArrowHalfWidth to the side, so each head points into the
                    ' element.
                    CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x1), CInt(y1), CInt(-ArrowLength * Math.Sign(fXi)), CInt(ArrowHalfWidth))
                    CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x1), CInt(y1), CInt(-ArrowLength * Math.Sign(fXi)), CInt(-ArrowHalfWidth))
                    CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x2), CInt(y2), CInt(-ArrowLength * Math.Sign(fXj)), CInt(ArrowHalfWidth))
                    CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x2), CInt(y2), CInt(-ArrowLength * Math.Sign(fXj)), CInt(-ArrowHalfWidth))
                    ' Interior shafts grow linearly from offI to offJ. They get a head only when
                    ' longer than ArrowLength, so short shafts stay plain lines.
                    For j As Integer = 1 To nDiv - 1
                        offMid = CSng(offI + (offJ - offI) * j / nDiv)
                        CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x1 + j * stepX), CInt(y1 + j * stepY), CInt(offMid), 0)
                        If Math.Abs(offMid) > ArrowLength Then
                            CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x1 + j * stepX), CInt(y1 + j * stepY), CInt(ArrowLength * Math.Sign(offI + (offJ - offI) * j / nDiv)), CInt(ArrowHalfWidth))
                            CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x1 + j * stepX), CInt(y1 + j * stepY), CInt(ArrowLength * Math.Sign(offI + (offJ - offI) * j / nDiv)), CInt(-ArrowHalfWidth))
                        End If
                    Next
                End If
            End If

            'Loads along Y
            If fYi <> 0 OrElse fYj <> 0 Then
                ' Y offsets are not negated. Device y points down, so a positive Y load puts the
                ' outer edge below the element with arrows pushing up, mirroring the X case.
                offI = fYi / MaxLoad * LoadHeight
                offJ = fYj / MaxLoad * LoadHeight
                endI = y1 + offI
                endJ = y2 + offJ
                If My.Settings().DrawModel_LoadsShowElementalValues Then
                    If fYi = fYj Then
                        strLoad = NumberFormatter.FormatValue(Math.Abs(fYi), Convert.ToInt32(My.Settings().Decimals_Force))
                        ' Positive loads use Near line alignment so the text hangs below the outer
                        ' edge; negative ones use Far and sit above it.
                        If fYi > 0 Then
                            sfY.LineAlignment = StringAlignment.Near
                        Else
                            sfY.LineAlignment = StringAlignment.Far
                        End If
                        CanvasDrawing.DrawRotatedTextAt(g, fStrLoad, SolBrushText, (x1 + x2) / 2, (y1 + offI + y2 + offJ) / 2, strLoad, 0, ptOrigin, sfY, 0, 0)
                    Else
                        strLoad = NumberFormatter.FormatValue(Math.Abs(fYi), Convert.ToInt32(My.Settings().Decimals_Force))
                        If fYi > 0 Then
                            sfY.LineAlignment = StringAlignment.Near
                        Else
                            sfY.LineAlignment = StringAlignment.Far
                        End If
                        CanvasDrawing.DrawRotatedTextAt(g, fStrLoad, SolBrushText, x1, y1 + offI, strLoad, 0, ptOrigin, sfY, 0, 0)
                        strLoad = NumberFormatter.FormatValue(Math.Abs(fYj), Convert.ToInt32(My.Settings().Decimals_Force))
                        If fYj > 0 Then
                            sfY.LineAlignment = StringAlignment.Near
                        Else
                            sfY.LineAlignment = StringAlignment.Far
                        End If
                        CanvasDrawing.DrawRotatedTextAt(g, fStrLoad, SolBrushText, x2, y2 + offJ, strLoad, 0, ptOrigin, sfY, 0, 0)
                    End If
                End If

                If My.Settings().DrawModel_LoadsShowElemental Then
                    pts = New PointF(3) {}
                    pts(0) = New PointF(CSng(x1), CSng(y1))
                    pts(1) = New PointF(CSng(x1), CSng(endI))
                    pts(2) = New PointF(CSng(x2), CSng(endJ))
                    pts(3) = New PointF(CSng(x2), CSng(y2))
                    path = New GraphicsPath(FillMode.Alternate)
                    path.AddLines(pts)
                    path.CloseFigure()
                    g.FillPath(SolBrushFill, path)
                    g.DrawLines(LoadPen, pts)
                    ' Y heads are the X heads with axes swapped: ±ArrowHalfWidth sideways and
                    ' ArrowLength along screen y with the load's sign.
                    CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x1), CInt(y1), CInt(ArrowHalfWidth), CInt(ArrowLength * Math.Sign(fYi)))
                    CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x1), CInt(y1), CInt(-ArrowHalfWidth), CInt(ArrowLength * Math.Sign(fYi)))
                    CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x2), CInt(y2), CInt(ArrowHalfWidth), CInt(ArrowLength * Math.Sign(fYj)))
                    CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x2), CInt(y2), CInt(-ArrowHalfWidth), CInt(ArrowLength * Math.Sign(fYj)))
                    For j As Integer = 1 To nDiv - 1
                        offMid = CSng(offI + (offJ - offI) * j / nDiv)
                        CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x1 + j * stepX), CInt(y1 + j * stepY), 0, CInt(offMid))
                        If Math.Abs(offMid) > ArrowLength Then
                            CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x1 + j * stepX), CInt(y1 + j * stepY), CInt(ArrowHalfWidth), CInt(ArrowLength * Math.Sign(offMid)))
                            CanvasDrawing.DrawLineSpan(g, LoadPen, CInt(x1 + j * stepX), CInt(y1 + j * stepY), CInt(-ArrowHalfWidth), CInt(ArrowLength * Math.Sign(offMid)))
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' For each element, nDiv + 1 points are sampled between its ends. At each one the axial force
    ''' is computed and drawn as an offset perpendicular to the element. The loads fed to the
    ''' formula include self weight (density·area·acceleration). The closed outline is filled and
    ''' stroked, with optional labels at the ends, at every fourth point, at zero crossings and at
    ''' the extremum.
    ''' </summary>
    Public Sub DrawAxialForceDiagram(g As Graphics, view As AppState.ViewState)
        'Draws the axial force diagram of every element
        Dim ptI, ptJ As PointF
        Dim g_H As Integer = CInt(g.VisibleClipBounds.Height)
        Dim txtBrush As New SolidBrush(My.Settings().ColorsNVM_AxialForce)
        Dim fillBrush As New SolidBrush(My.Settings().ColorsNVM_AxialForce)
        ' Alpha is (100 − transparency percent)·2.55, so 0% gives 255 (opaque) and 100% gives 0.
        ' Example: 60% gives 102.
        fillBrush.Color = Color.FromArgb(CInt(2.55 * Convert.ToDouble(100 - My.Settings().ColorsNVM_FillTransparencyAxialForce)), txtBrush.Color.R, txtBrush.Color.G, txtBrush.Color.B)
        Dim dashPen As New Pen(My.Settings().ColorsNVM_AxialForce)
        dashPen.DashStyle = DashStyle.Custom
        dashPen.DashPattern = {3.0F, 6.0F}
        Dim outlinePen As New Pen(My.Settings().ColorsNVM_AxialForce)
        outlinePen.Width = 1.6F
        Dim markerPen As New Pen(My.Settings().ColorsNVM_AxialForce)
        markerPen.Width = 1.0F
        markerPen.EndCap = LineCap.RoundAnchor
        Dim fontNodal As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_NVMNodalValues))
        Dim fontInter As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_NVMIntermediateValues))
        Dim sf As New StringFormat()
        ' signConv sets the sign convention of the printed values; fiberSign sets which side of
        ' the element the diagram lies on. The drawing side depends on their product, while the
        ' labels use only signConv.
        Dim signConv, fiberSign As Double
        If My.Settings().DrawNVM_AxialPositiveInTension Then
            signConv = 1
        Else
            signConv = -1
        End If
        If My.Settings().DrawNVM_ALLPositiveDirectionBottomFiber Then
            fiberSign = 1
        Else
            fiberSign = -1
        End If

        Dim nodI, nodJ As Long
        Dim L, density, area As Double
        Dim angleRad As Single
        Dim NI As Double
        Dim x1, y1, x2, y2 As Double
        Dim qxi, qxj, qyi, qyj As Double
        Dim pixLen As Single
        Dim nDiv As Integer
        Dim stepX, stepY As Single
        Dim diagScale As Double
        Dim pts As PointF()
        Dim angleDeg As Double
        Dim dxModel, dyModel As Double
        Dim posL, posX, posY As Double
        Dim value As Double
        Dim ptOff, ptOffRot, ptLabel As PointF
        Dim strValue As String
        Dim zeros As Double()
        Dim pos As Double
        Dim path As GraphicsPath

        ' Element numbers c start at 1; model lookups use c − 1, and the zero and extremum queries
        ' below take c itself.
        For c As Long = 1 To ModelAndAnalysis.Model.NumELEMENTS
            nodI = ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI
            nodJ = ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ
            ptI.X = CSng(ModelAndAnalysis.Model.Node(CInt(nodI - 1)).X)
            ptI.Y = CSng(ModelAndAnalysis.Model.Node(CInt(nodI - 1)).Y)
            ptJ.X = CSng(ModelAndAnalysis.Model.Node(CInt(nodJ - 1)).X)
            ptJ.Y = CSng(ModelAndAnalysis.Model.Node(CInt(nodJ - 1)).Y)
            L = Distance(CType(ptI, TwoDPoint), CType(ptJ, TwoDPoint))
            ' Density and area are read only to build the self-weight load below.
            density = ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).Material - 1)).Density
            area = ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).Section - 1)).Area
            Dim VEle As New ComplexNumbers.ComplexNumber(ptJ.X - ptI.X, ptJ.Y - ptI.Y)
            angleRad = CSng(VEle.Argument())
            ' Column 0 of the element's local end forces is the axial force at end I, passed to
            ' BeamFormulas.AxialForceAt as the starting value.
            NI = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(CInt(c - 1), 0)
            x1 = CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).X, view.Transform)
            y1 = CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).Y, view.Transform, g_H)
            x2 = CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).X, view.Transform)
            y2 = CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).Y, view.Transform, g_H)
            ' Self weight is added as a uniform density·area·acceleration to both ends of each
            ' direction. Example: density 2, area 0.5, AccelerationY −10 adds −10 to qyi and qyj.
            qxi = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fXi + density * area * ModelAndAnalysis.Model.AccelerationX
            qxj = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fXj + density * area * ModelAndAnalysis.Model.AccelerationX
            qyi = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fYi + density * area * ModelAndAnalysis.Model.AccelerationY
            qyj = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fYj + density * area * ModelAndAnalysis.Model.AccelerationY
            pixLen = CSng(Math.Sqrt((x1 - x2) ^ 2 + (y1 - y2) ^ 2))
            ' About one division per 12 px, rounded by FloorMultiple to a multiple of 4 and
            ' clamped to 8..32; both limits are multiples of 4. Example: 200 px gives 16 divisions
            ' and 450 px gives 37 → 36 → 32. With a multiple of 4, the k Mod 4 labels also land on
            ' the middle of the element.
            nDiv = CInt(Int(pixLen / 12.0F))
            nDiv = CInt(NumberFormatter.FloorMultiple(nDiv, 4))
            If nDiv < 8 Then
                nDiv = 8
            End If
            If nDiv > 32 Then
                nDiv = 32
            End If
            stepX = CSng((x2 - x1) / nDiv)
            stepY = CSng((y2 - y1) / nDiv)
            diagScale = view.Transform.Scale * view.Results.AxialScale
            ' pts holds nDiv + 3 points: element end I, the nDiv + 1 ordinate points, element end
            ' J. Closing the figure then runs back along the element so the fill covers the area
            ' between element and curve.
            pts = New PointF(nDiv + 2) {}
            pts(0).X = CSng(x1)
            pts(0).Y = CSng(y1)
            pts(nDiv + 2).X = CSng(x2)
            pts(nDiv + 2).Y = CSng(y2)
            sf.Alignment = StringAlignment.Center
            angleDeg = NumberFormatter.RadToDeg(angleRad)
            dxModel = ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).X - ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).X
            dyModel = ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).Y - ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).Y

            ' posL is the distance along the element; posX and posY are the matching
            ' model-coordinate offsets from node I. All three go to the force formula.
            For k As Integer = 0 To nDiv
                posL = k / nDiv * L
                posX = k / nDiv * dxModel
                posY = k / nDiv * dyModel
                Dim ptBase As New PointF(CSng(x1 + k * stepX), CSng(y1 + k * stepY))
                value = BeamFormulas.AxialForceAt(NI, qxi, qxj, qyi, qyj, posX, posY, L, posL)
                ' The offset is built along local −y and turned by −angle into screen axes (y
                ' down), so it stays perpendicular to the element. Example: a horizontal element
                ' with diagScale 2, value 10 and both signs 1 gives 20 px straight up.
                ptOff = New PointF(0, CSng(-diagScale * value * signConv * fiberSign))
                ptOffRot = CType(RotatePoint(CType(ptOff, TwoDPoint), -angleRad), PointF)
                pts(k + 1).X = ptBase.X + ptOffRot.X
                pts(k + 1).Y = ptBase.Y + ptOffRot.Y
                ' The printed value is −value·signConv, formatted with force decimals; it ignores
                ' fiberSign.
                strValue = NumberFormatter.FormatValue(-value * signConv, Convert.ToInt32(My.Settings().Decimals_Force))
                ptLabel = New PointF(ptBase.X + ptOffRot.X, ptBase.Y + ptOffRot.Y)
                ' When the offset falls on the local −y side, Far line alignment puts the text
                ' beyond the curve point; otherwise Near does, so labels stay outside the filled
                ' area.
                If value * signConv * fiberSign >= 0 Then
                    sf.LineAlignment = StringAlignment.Far
                Else
                    sf.LineAlignment = StringAlignment.Near
                End If
                ' End values appear only at k = 0 and k = nDiv. Dashed ordinate lines are drawn at
                ' every second point and interior values at every fourth point, ends excluded.
                If k = 0 OrElse k = nDiv Then
                    If My.Settings().DrawNVM_ShowNodalValues Then
                        CanvasDrawing.DrawRotatedTextAt(g, fontNodal, txtBrush, ptLabel.X, ptLabel.Y, strValue, CSng(angleDeg), ptLabel, sf, 0, 0)
                    End If
                End If
                ' The dashed line runs from the point on the element to the curve point by the
                ' rotated offset.
                If k Mod 2 = 0 AndAlso My.Settings().DrawNVM_ShowIntermediateLines Then
                    CanvasDrawing.DrawLineSpan(g, dashPen, CInt(ptBase.X), CInt(ptBase.Y), CInt(ptOffRot.X), CInt(ptOffRot.Y))
                End If
                If k Mod 4 = 0 AndAlso k <> 0 AndAlso k <> nDiv AndAlso My.Settings().DrawNVM_ShowIntermediateValues Then
                    CanvasDrawing.DrawRotatedTextAt(g, fontInter, txtBrush, ptLabel.X, ptLabel.Y, strValue, CSng(angleDeg), ptLabel, sf, 0, 0)
                End If
            Next

            'Positions of zero axial force
            If My.Settings().DrawNVM_ShowZeroValues Then
                ' Zero positions are only looked up when at least one load intensity, self weight
                ' included, is nonzero.
                If qxi <> 0 OrElse qxj <> 0 OrElse qyi <> 0 OrElse qyj <> 0 Then
                    ' AxialZeroPositions returns at least two entries, with NaN meaning none. The
                    ' second is skipped when it equals the first, and positions at either end (0
                    ' or L) are skipped because the end labels already show those values.
                    zeros = ModelAndAnalysis.Model.AxialZeroPositions(c)
                    For j As Integer = 0 To 1
                        If Not Double.IsNaN(zeros(j)) Then
                            If j = 1 And zeros(1) = zeros(0) Then
                                Continue For
                            End If
                            pos = zeros(j)
                            If pos <> 0 Then
                                If pos = L Then
                                    Continue For
                                End If
                                Dim zx As Double = pos / L * dxModel
                                Dim zy As Double = pos / L * dyModel
                                stepX = CSng(pos / L * (x2 - x1))
                                stepY = CSng(pos / L * (y2 - y1))
                                Dim zValue As Double = BeamFormulas.AxialForceAt(NI, qxi, qxj, qyi, qyj, zx, zy, L, pos)
                                sf.LineAlignment = StringAlignment.Far
                                Dim ptZero As New PointF(CSng(x1 + stepX), CSng(y1 + stepY))
                                If pos <> 0 AndAlso pos <> L Then
                                    Dim ptZeroLabel As New PointF(ptZero.X, ptZero.Y)
                                    ' The zero label is the formatted value, a fixed separator and
                                    ' the position along the element with length decimals. It sits
                                    ' on the element itself (Far alignment) with no ordinate line.
                                    Dim strZero As String = NumberFormatter.FormatValue(zValue * signConv, Convert.ToInt32(My.Settings().Decimals_Force)) + _
                                        StringTable.GetString(-1870176441) + NumberFormatter.FormatValue(CDbl(pos.ToString()), Convert.ToInt32(My.Settings().Decimals_Length))
                                    CanvasDrawing.DrawRotatedTextAt(g, fontNodal, txtBrush, ptZeroLabel.X, ptZeroLabel.Y, strZero, CSng(angleDeg), ptZeroLabel, sf, 0, 0)
                                End If
                            End If
                        End If
                    Next
                End If
            End If

            'Position of the extreme axial force
            If My.Settings().DrawNVM_ShowMinMaxValues Then
                ' AxialExtremumPosition(c) gives one position along the element, or NaN when there
                ' is none.
                Dim posMax As Double = ModelAndAnalysis.Model.AxialExtremumPosition(c)
                If Not Double.IsNaN(posMax) Then
                    Dim mx As Double = posMax / L * dxModel
                    Dim my As Double = posMax / L * dyModel
                    Dim mdx As Double = posMax / L * (x2 - x1)
                    Dim mdy As Double = posMax / L * (y2 - y1)
                    Dim maxValue As Double = BeamFormulas.AxialForceAt(NI, qxi, qxj, qyi, qyj, mx, my, L, posMax)
                    If maxValue * signConv * fiberSign >= 0 Then
                        sf.LineAlignment = StringAlignment.Far
                    Else
                        sf.LineAlignment = StringAlignment.Near
                    End If
                    Dim ptMax As New PointF(CSng(x1 + mdx), CSng(y1 + mdy))
                    ' The extremum gets a round-anchored marker from the element to its ordinate,
                    ' plus a value-and-position label at the marker's end. Positions at either end
                    ' are skipped.
                    Dim ptMaxOff As New PointF(0, CSng(-diagScale * maxValue * signConv * fiberSign))
                    Dim ptMaxOffRot As PointF = CType(RotatePoint(CType(ptMaxOff, TwoDPoint), -angleRad), PointF)
                    If posMax <> 0 AndAlso posMax <> L Then
                        CanvasDrawing.DrawLineSpan(g, markerPen, CInt(ptMax.X), CInt(ptMax.Y), CInt(ptMaxOffRot.X), CInt(ptMaxOffRot.Y))
                        Dim ptMaxLabel As New PointF(ptMax.X + ptMaxOffRot.X, ptMax.Y + ptMaxOffRot.Y)
                        Dim strMax As String = NumberFormatter.FormatValue(-maxValue * signConv, Convert.ToInt32(MySettingsProperty.Settings().Decimals_Force)) + _
                            StringTable.GetString(-1870176441) + NumberFormatter.FormatValue(CDbl(posMax.ToString()), Convert.ToInt32(MySettingsProperty.Settings().Decimals_Length))
                        CanvasDrawing.DrawRotatedTextAt(g, fontNodal, txtBrush, ptMaxLabel.X, ptMaxLabel.Y, strMax, CSng(angleDeg), ptMaxLabel, sf, 0, 0)
                    End If
                End If
            End If

            ' A new path is built for each element after all labels, so the fill and outline are
            ' drawn over the element's labels and markers.
            path = New GraphicsPath(FillMode.Alternate)
            path.AddLines(pts)
            path.CloseFigure()
            If My.Settings().DrawNVM_ShowFill Then
                g.FillPath(fillBrush, path)
            End If
            g.DrawLines(outlinePen, pts)
            ' The shared StringFormat is reset to the defaults that the next element's first label
            ' expects.
            sf.LineAlignment = StringAlignment.Far
            sf.Alignment = StringAlignment.Center
        Next
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same layout as the axial diagram, starting from the end shear VI (column 1 of the
    ''' local forces). The ordinate is the negated result of BeamFormulas.ShearForceAt. Here the
    ''' zero and extremum labels follow DrawNVM_ShowNodalValues, not the zero or min/max options.
    ''' </summary>
    Public Sub DrawShearForceDiagram(g As Graphics, view As AppState.ViewState)
        'Draws the shear force diagram of every element
        Dim ptI, ptJ As PointF
        Dim g_H As Integer = CInt(g.VisibleClipBounds.Height)
        Dim txtBrush As New SolidBrush(My.Settings().ColorsNVM_ShearForce)
        Dim fillBrush As New SolidBrush(My.Settings().ColorsNVM_ShearForce)
        fillBrush.Color = Color.FromArgb(CInt(2.55 * Convert.ToDouble(100 - My.Settings().ColorsNVM_FillTransparencyShearForce)), txtBrush.Color.R, txtBrush.Color.G, txtBrush.Color.B)
        Dim dashPen As New Pen(My.Settings().ColorsNVM_ShearForce)
        dashPen.DashStyle = DashStyle.Custom
        dashPen.DashPattern = {3.0F, 6.0F}
        Dim outlinePen As New Pen(My.Settings().ColorsNVM_ShearForce)
        outlinePen.Width = 1.6F
        Dim markerPen As New Pen(My.Settings().ColorsNVM_ShearForce)
        markerPen.Width = 1.0F
        markerPen.EndCap = LineCap.RoundAnchor
        Dim fontNodal As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_NVMNodalValues))
        Dim fontInter As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_NVMIntermediateValues))
        Dim sf As New StringFormat()
        Dim signConv, fiberSign As Double
        ' For shear, signConv comes from the clockwise-positive setting; fiberSign uses the same
        ' setting as all three diagrams.
        If My.Settings().DrawNVM_ShearPositiveClockwise Then
            signConv = 1
        Else
            signConv = -1
        End If
        If My.Settings().DrawNVM_ALLPositiveDirectionBottomFiber Then
            fiberSign = 1
        Else
            fiberSign = -1
        End If

        Dim nodI, nodJ As Long
        Dim L, density, area As Double
        Dim angleRad As Single
        Dim VI As Double
        Dim x1, y1, x2, y2 As Double
        Dim qxi, qxj, qyi, qyj As Double
        Dim pixLen As Single
        Dim nDiv As Integer
        Dim stepX, stepY As Single
        Dim diagScale As Double
        Dim pts As PointF()
        Dim angleDeg As Double
        Dim dxModel, dyModel As Double
        Dim posL, posX, posY As Double
        Dim value As Double
        Dim ptOff, ptOffRot, ptLabel As PointF
        Dim strValue As String
        Dim zeros As Double()
        Dim pos As Double
        Dim path As GraphicsPath

        For c As Long = 1 To ModelAndAnalysis.Model.NumELEMENTS
            nodI = ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI
            nodJ = ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ
            ptI.X = CSng(ModelAndAnalysis.Model.Node(CInt(nodI - 1)).X)
            ptI.Y = CSng(ModelAndAnalysis.Model.Node(CInt(nodI - 1)).Y)
            ptJ.X = CSng(ModelAndAnalysis.Model.Node(CInt(nodJ - 1)).X)
            ptJ.Y = CSng(ModelAndAnalysis.Model.Node(CInt(nodJ - 1)).Y)
            L = Distance(CType(ptI, TwoDPoint), CType(ptJ, TwoDPoint))
            density = ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).Material - 1)).Density
            area = ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).Section - 1)).Area
            Dim VEle As New ComplexNumbers.ComplexNumber(ptJ.X - ptI.X, ptJ.Y - ptI.Y)
            angleRad = CSng(VEle.Argument())
            ' Column 1 of the local end forces is the shear at end I.
            VI = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(CInt(c - 1), 1)
            x1 = CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).X, view.Transform)
            y1 = CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).Y, view.Transform, g_H)
            x2 = CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).X, view.Transform)
            y2 = CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).Y, view.Transform, g_H)
            qxi = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fXi + density * area * ModelAndAnalysis.Model.AccelerationX
            qxj = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fXj + density * area * ModelAndAnalysis.Model.AccelerationX
            qyi = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fYi + density * area * ModelAndAnalysis.Model.AccelerationY
            qyj = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fYj + density * area * ModelAndAnalysis.Model.AccelerationY
            pixLen = CSng(Math.Sqrt((x1 - x2) ^ 2 + (y1 - y2) ^ 2))
            ' Here the count is clamped before being rounded to a multiple of 4, which gives the
            ' same count as the axial order. Example: 130 px gives 10, which clamps to 10 and
            ' rounds to 8; the axial order rounds 10 to 8 and keeps it.
            nDiv = CInt(Int(pixLen / 12.0F))
            If nDiv < 8 Then
                nDiv = 8
            End If
            If nDiv > 32 Then
                nDiv = 32
            End If
            nDiv = CInt(NumberFormatter.FloorMultiple(nDiv, 4))
            stepX = CSng((x2 - x1) / nDiv)
            stepY = CSng((y2 - y1) / nDiv)
            diagScale = view.Transform.Scale * view.Results.ShearScale
            pts = New PointF(nDiv + 2) {}
            pts(0).X = CSng(x1)
            pts(0).Y = CSng(y1)
            pts(nDiv + 2).X = CSng(x2)
            pts(nDiv + 2).Y = CSng(y2)
            sf.Alignment = StringAlignment.Center
            dxModel = ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).X - ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).X
            dyModel = ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).Y - ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).Y
            angleDeg = NumberFormatter.RadToDeg(angleRad)

            For k As Integer = 0 To nDiv
                posL = k / nDiv * L
                posX = k / nDiv * dxModel
                posY = k / nDiv * dyModel
                Dim ptBase As New PointF(CSng(x1 + k * stepX), CSng(y1 + k * stepY))
                ' The ordinate is the negated ShearForceAt, so the printed −value·signConv equals
                ' ShearForceAt·signConv.
                value = -BeamFormulas.ShearForceAt(VI, qxi, qxj, qyi, qyj, posX, posY, L, posL)
                ptOff = New PointF(0, CSng(-diagScale * value * signConv * fiberSign))
                ptOffRot = CType(RotatePoint(CType(ptOff, TwoDPoint), -angleRad), PointF)
                strValue = NumberFormatter.FormatValue(-value * signConv, Convert.ToInt32(My.Settings().Decimals_Force))
                ptLabel = New PointF(ptBase.X + ptOffRot.X, ptBase.Y + ptOffRot.Y)
                If value * signConv * fiberSign >= 0 Then
                    sf.LineAlignment = StringAlignment.Far
                Else
                    sf.LineAlignment = StringAlignment.Near
                End If
                pts(k + 1).X = ptBase.X + ptOffRot.X
                pts(k + 1).Y = ptBase.Y + ptOffRot.Y
                If k = 0 OrElse k = nDiv Then
                    If My.Settings().DrawNVM_ShowNodalValues Then
                        CanvasDrawing.DrawRotatedTextAt(g, fontNodal, txtBrush, ptLabel.X, ptLabel.Y, strValue, CSng(angleDeg), ptLabel, sf, 0, 0)
                    End If
                End If
                If k Mod 2 = 0 AndAlso My.Settings().DrawNVM_ShowIntermediateLines Then
                    CanvasDrawing.DrawLineSpan(g, dashPen, CInt(ptBase.X), CInt(ptBase.Y), CInt(ptOffRot.X), CInt(ptOffRot.Y))
                End If
                If k Mod 4 = 0 AndAlso k <> 0 AndAlso k <> nDiv AndAlso My.Settings().DrawNVM_ShowIntermediateValues Then
                    CanvasDrawing.DrawRotatedTextAt(g, fontInter, txtBrush, ptLabel.X, ptLabel.Y, strValue, CSng(angleDeg), ptLabel, sf, 0, 0)
                End If
            Next

            'Positions of zero shear force
            If qxi <> 0 OrElse qxj <> 0 OrElse qyi <> 0 OrElse qyj <> 0 Then
                ' ShearZeroPositions(c) is read whenever a load intensity is nonzero. The
                ' same-as-first and end-position skips as in the axial diagram apply.
                zeros = ModelAndAnalysis.Model.ShearZeroPositions(c)
                For j As Integer = 0 To 1
                    If Not Double.IsNaN(zeros(j)) Then
                        If j = 1 And zeros(1) = zeros(0) Then
                            Continue For
                        End If
                        pos = zeros(j)
                        If pos <> 0 Then
                            If pos = L Then
                                Continue For
                            End If
                            Dim zx As Double = pos / L * dxModel
                            Dim zy As Double = pos / L * dyModel
                            stepX = CSng(pos / L * (x2 - x1))
                            stepY = CSng(pos / L * (y2 - y1))
                            ' The zero label's value is ShearForceAt·signConv, without the
                            ' ordinate's negation, so it matches the sign convention of the other
                            ' shear labels.
                            Dim zValue As Double = BeamFormulas.ShearForceAt(VI, qxi, qxj, qyi, qyj, zx, zy, L, pos)
                            sf.LineAlignment = StringAlignment.Far
                            Dim ptZero As New PointF(CSng(x1 + stepX), CSng(y1 + stepY))
                            If My.Settings().DrawNVM_ShowNodalValues AndAlso pos <> 0 AndAlso pos <> L Then
                                Dim ptZeroLabel As New PointF(ptZero.X, ptZero.Y)
                                Dim strZero As String = NumberFormatter.FormatValue(zValue * signConv, Convert.ToInt32(My.Settings().Decimals_Force)) + _
                                    StringTable.GetString(-1870176441) + NumberFormatter.FormatValue(CDbl(pos.ToString()), Convert.ToInt32(My.Settings().Decimals_Length))
                                CanvasDrawing.DrawRotatedTextAt(g, fontNodal, txtBrush, ptZeroLabel.X, ptZeroLabel.Y, strZero, CSng(angleDeg), ptZeroLabel, sf, 0, 0)
                            End If
                        End If
                    End If
                Next
            End If

            'Position of the extreme shear force
            Dim posMax As Double = ModelAndAnalysis.Model.ShearExtremumPosition(c)
            ' ShearExtremumPosition(c) is used whatever the min/max setting; NaN means no interior
            ' extremum.
            If Not Double.IsNaN(posMax) Then
                Dim mx As Double = posMax / L * dxModel
                Dim my As Double = posMax / L * dyModel
                Dim mdx As Double = posMax / L * (x2 - x1)
                Dim mdy As Double = posMax / L * (y2 - y1)
                ' The extremum value is negated like the ordinates, so the marker and its label
                ' agree with the plotted curve.
                Dim maxValue As Double = -BeamFormulas.ShearForceAt(VI, qxi, qxj, qyi, qyj, mx, my, L, posMax)
                If maxValue * signConv * fiberSign >= 0 Then
                    sf.LineAlignment = StringAlignment.Far
                Else
                    sf.LineAlignment = StringAlignment.Near
                End If
                Dim ptMax As New PointF(CSng(x1 + mdx), CSng(y1 + mdy))
                Dim ptMaxOff As New PointF(0, CSng(-diagScale * maxValue * signConv * fiberSign))
                Dim ptMaxOffRot As PointF = CType(RotatePoint(CType(ptMaxOff, TwoDPoint), -angleRad), PointF)
                If MySettingsProperty.Settings().DrawNVM_ShowNodalValues AndAlso posMax <> 0 AndAlso posMax <> L Then
                    CanvasDrawing.DrawLineSpan(g, markerPen, CInt(ptMax.X), CInt(ptMax.Y), CInt(ptMaxOffRot.X), CInt(ptMaxOffRot.Y))
                    Dim ptMaxLabel As New PointF(ptMax.X + ptMaxOffRot.X, ptMax.Y + ptMaxOffRot.Y)
                    Dim strMax As String = NumberFormatter.FormatValue(-maxValue * signConv, Convert.ToInt32(MySettingsProperty.Settings().Decimals_Force)) + _
                        StringTable.GetString(-1870176441) + NumberFormatter.FormatValue(CDbl(posMax.ToString()), Convert.ToInt32(MySettingsProperty.Settings().Decimals_Length))
                    CanvasDrawing.DrawRotatedTextAt(g, fontNodal, txtBrush, ptMaxLabel.X, ptMaxLabel.Y, strMax, CSng(angleDeg), ptMaxLabel, sf, 0, 0)
                End If
            End If

            path = New GraphicsPath(FillMode.Alternate)
            path.AddLines(pts)
            path.CloseFigure()
            If My.Settings().DrawNVM_ShowFill Then
                g.FillPath(fillBrush, path)
            End If
            g.DrawLines(outlinePen, pts)
            sf.LineAlignment = StringAlignment.Far
            sf.Alignment = StringAlignment.Center
        Next
        txtBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same layout as the axial diagram. The ordinate comes from
    ''' BeamFormulas.MomentAt, fed with end moment MI (column 2) and end shear VI
    ''' (column 1). Values use Decimals_Moment.
    ''' </summary>
    Public Sub DrawBendingMomentDiagram(g As Graphics, view As AppState.ViewState)
        'Draws the bending moment diagram of every element
        Dim ptI, ptJ As PointF
        Dim g_H As Integer = CInt(g.VisibleClipBounds.Height)
        Dim txtBrush As New SolidBrush(My.Settings().ColorsNVM_BendingMoment)
        Dim fillBrush As New SolidBrush(My.Settings().ColorsNVM_BendingMoment)
        fillBrush.Color = Color.FromArgb(CInt(2.55 * Convert.ToDouble(100 - My.Settings().ColorsNVM_FillTransparencyBendingMoment)), txtBrush.Color.R, txtBrush.Color.G, txtBrush.Color.B)
        Dim dashPen As New Pen(My.Settings().ColorsNVM_BendingMoment)
        dashPen.DashStyle = DashStyle.Custom
        dashPen.DashPattern = {3.0F, 6.0F}
        Dim outlinePen As New Pen(My.Settings().ColorsNVM_BendingMoment)
        outlinePen.Width = 1.6F
        Dim markerPen As New Pen(My.Settings().ColorsNVM_BendingMoment)
        markerPen.Width = 1.0F
        markerPen.EndCap = LineCap.RoundAnchor
        Dim fontNodal As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_NVMNodalValues))
        Dim fontInter As New Font(StringTable.GetString(-1870176573), Convert.ToSingle(My.Settings().FontSize_NVMIntermediateValues))
        Dim sf As New StringFormat()
        Dim signConv, fiberSign As Double
        ' For moments, signConv comes from the bottom-fibre-tension-positive setting.
        If My.Settings().DrawNVM_MomentPositiveBottomFiberTension Then
            signConv = 1
        Else
            signConv = -1
        End If
        If My.Settings().DrawNVM_ALLPositiveDirectionBottomFiber Then
            fiberSign = 1
        Else
            fiberSign = -1
        End If

        Dim nodI, nodJ As Long
        Dim L, density, area As Double
        Dim angleRad As Single
        Dim angleDeg As Double
        Dim MI, VI As Double
        Dim x1, y1, x2, y2 As Double
        Dim qxi, qxj, qyi, qyj As Double
        Dim pixLen As Single
        Dim nDiv As Integer
        Dim stepX, stepY As Single
        Dim diagScale As Double
        Dim pts As PointF()
        Dim dxModel, dyModel As Double
        Dim posL, posX, posY As Double
        Dim value As Double
        Dim ptOff, ptOffRot, ptLabel As PointF
        Dim strValue As String
        Dim extremes As Double()
        Dim zeros As Double()
        Dim pos As Double
        Dim path As GraphicsPath

        For c As Long = 1 To ModelAndAnalysis.Model.NumELEMENTS
            nodI = ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI
            nodJ = ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ
            ptI.X = CSng(ModelAndAnalysis.Model.Node(CInt(nodI - 1)).X)
            ptI.Y = CSng(ModelAndAnalysis.Model.Node(CInt(nodI - 1)).Y)
            ptJ.X = CSng(ModelAndAnalysis.Model.Node(CInt(nodJ - 1)).X)
            ptJ.Y = CSng(ModelAndAnalysis.Model.Node(CInt(nodJ - 1)).Y)
            L = Distance(CType(ptI, TwoDPoint), CType(ptJ, TwoDPoint))
            density = ModelAndAnalysis.Model.Material(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).Material - 1)).Density
            area = ModelAndAnalysis.Model.Section(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).Section - 1)).Area
            Dim VEle As New ComplexNumbers.ComplexNumber(ptJ.X - ptI.X, ptJ.Y - ptI.Y)
            angleRad = CSng(VEle.Argument())
            angleDeg = NumberFormatter.RadToDeg(angleRad)
            ' Column 2 is the end-I moment and column 1 the end-I shear; MomentAt takes both.
            MI = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(CInt(c - 1), 2)
            VI = ModelAndAnalysis.Model.RESULTSElementLocalForcesMAT.Item(CInt(c - 1), 1)
            x1 = CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).X, view.Transform)
            y1 = CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).Y, view.Transform, g_H)
            x2 = CanvasDrawing.ToDeviceUnits(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).X, view.Transform)
            y2 = CanvasDrawing.ToDeviceY(ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).Y, view.Transform, g_H)
            qxi = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fXi + density * area * ModelAndAnalysis.Model.AccelerationX
            qxj = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fXj + density * area * ModelAndAnalysis.Model.AccelerationX
            qyi = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fYi + density * area * ModelAndAnalysis.Model.AccelerationY
            qyj = ModelAndAnalysis.Model.ElementalLoad(CInt(c - 1)).fYj + density * area * ModelAndAnalysis.Model.AccelerationY
            pixLen = CSng(Math.Sqrt((x1 - x2) ^ 2 + (y1 - y2) ^ 2))
            nDiv = CInt(Int(pixLen / 12.0F))
            nDiv = CInt(NumberFormatter.FloorMultiple(nDiv, 4))
            If nDiv < 8 Then
                nDiv = 8
            End If
            If nDiv > 32 Then
                nDiv = 32
            End If
            stepX = CSng((x2 - x1) / nDiv)
            stepY = CSng((y2 - y1) / nDiv)
            ' The moment ordinate uses MomentScale times zoom, which FitViewToPoints and
            ' ClampViewState set.
            diagScale = view.Transform.Scale * view.Results.MomentScale
            pts = New PointF(nDiv + 2) {}
            pts(0).X = CSng(x1)
            pts(0).Y = CSng(y1)
            pts(nDiv + 2).X = CSng(x2)
            pts(nDiv + 2).Y = CSng(y2)
            sf.Alignment = StringAlignment.Center
            dxModel = ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).X - ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).X
            dyModel = ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeJ - 1)).Y - ModelAndAnalysis.Model.Node(CInt(ModelAndAnalysis.Model.Element(CInt(c - 1)).NodeI - 1)).Y

            For k As Integer = 0 To nDiv
                posL = k / nDiv * L
                posX = k / nDiv * dxModel
                posY = k / nDiv * dyModel
                Dim ptBase As New PointF(CSng(x1 + k * stepX), CSng(y1 + k * stepY))
                ' Unlike shear, the moment value is plotted as returned, so the printed
                ' −value·signConv is the opposite of MomentAt when signConv is 1.
                value = BeamFormulas.MomentAt(MI, VI, qxi, qxj, qyi, qyj, posX, posY, L, posL)
                ptOff = New PointF(0, CSng(-diagScale * value * signConv * fiberSign))
                ptOffRot = CType(RotatePoint(CType(ptOff, TwoDPoint), -angleRad), PointF)
                pts(k + 1).X = ptBase.X + ptOffRot.X
                pts(k + 1).Y = ptBase.Y + ptOffRot.Y
                ptLabel = New PointF(ptBase.X + ptOffRot.X, ptBase.Y + ptOffRot.Y)
                strValue = NumberFormatter.FormatValue(-value * signConv, Convert.ToInt32(My.Settings().Decimals_Moment))
                If value * signConv * fiberSign >= 0 Then
                    sf.LineAlignment = StringAlignment.Far
                Else
                    sf.LineAlignment = StringAlignment.Near
                End If
                If k = 0 OrElse k = nDiv Then
                    If My.Settings().DrawNVM_ShowNodalValues Then
                        CanvasDrawing.DrawRotatedTextAt(g, fontNodal, txtBrush, ptLabel.X, ptLabel.Y, strValue, CSng(angleDeg), ptLabel, sf, 0, 0)
                    End If
                End If
                If k Mod 2 = 0 AndAlso My.Settings().DrawNVM_ShowIntermediateLines Then
                    CanvasDrawing.DrawLineSpan(g, dashPen, CInt(ptBase.X), CInt(ptBase.Y), CInt(ptOffRot.X), CInt(ptOffRot.Y))
                End If
                If k Mod 4 = 0 AndAlso k <> 0 AndAlso k <> nDiv AndAlso My.Settings().DrawNVM_ShowIntermediateValues Then
                    CanvasDrawing.DrawRotatedTextAt(g, fontInter, txtBrush, ptLabel.X, ptLabel.Y, strValue, CSng(angleDeg), ptLabel, sf, 0, 0)
                End If
            Next

            'Extreme moments, where the shear force is zero
            If My.Settings().DrawNVM_ShowMinMaxValues Then
                ' Moment extremes are looked for where the shear is zero, so this reuses
                ' ShearZeroPositions(c). It only runs with a nonzero load intensity and with the
                ' min/max setting on.
                If qxi <> 0 OrElse qxj <> 0 OrElse qyi <> 0 OrElse qyj <> 0 Then
                    extremes = ModelAndAnalysis.Model.ShearZeroPositions(c)
                    For j As Integer = 0 To 1
                        If Not Double.IsNaN(extremes(j)) Then
                            If j = 1 And extremes(1) = extremes(0) Then
                                Continue For
                            End If
                            pos = extremes(j)
                            If pos <> 0 Then
                                If pos = L Then
                                    Continue For
                                End If
                                Dim mx As Double = pos / L * dxModel
                                Dim my As Double = pos / L * dyModel
                                stepX = CSng(pos / L * (x2 - x1))
                                stepY = CSng(pos / L * (y2 - y1))
                                ' The moment at each interior shear zero gets an ordinate marker
                                ' and a value-and-position label, placed on the outside by the
                                ' same sign test as the sampled points.
                                Dim maxValue As Double = BeamFormulas.MomentAt(MI, VI, qxi, qxj, qyi, qyj, mx, my, L, pos)
                                If maxValue * signConv * fiberSign >= 0 Then
                                    sf.LineAlignment = StringAlignment.Far
                                Else
                                    sf.LineAlignment = StringAlignment.Near
                                End If
                                Dim ptMax As New PointF(CSng(x1 + stepX), CSng(y1 + stepY))
                                Dim ptMaxOff As New PointF(0, CSng(-diagScale * maxValue * signConv * fiberSign))
                                Dim ptMaxOffRot As PointF = CType(RotatePoint(CType(ptMaxOff, TwoDPoint), -angleRad), PointF)
                                If pos <> 0 AndAlso pos <> L Then
                                    CanvasDrawing.DrawLineSpan(g, markerPen, CInt(ptMax.X), CInt(ptMax.Y), CInt(ptMaxOffRot.X), CInt(ptMaxOffRot.Y))
                                    Dim ptMaxLabel As New PointF(ptMax.X + ptMaxOffRot.X, ptMax.Y + ptMaxOffRot.Y)
                                    Dim strMax As String = NumberFormatter.FormatValue(-maxValue * signConv, Convert.ToInt32(MySettingsProperty.Settings().Decimals_Moment)) + _
                                        StringTable.GetString(-1870176441) + NumberFormatter.FormatValue(CDbl(pos.ToString()), Convert.ToInt32(MySettingsProperty.Settings().Decimals_Length))
                                    CanvasDrawing.DrawRotatedTextAt(g, fontNodal, txtBrush, ptMaxLabel.X, ptMaxLabel.Y, strMax, CSng(angleDeg), ptMaxLabel, sf, 0, 0)
                                End If
                            End If
                        End If
                    Next
                End If
            End If

            'Positions of zero bending moment
            If My.Settings().DrawNVM_ShowZeroValues Then
                ' MomentZeroPositions(c) may return Nothing or an array of any length. NaN entries
                ' and positions 0 and L are skipped, but repeated positions are not, unlike the
                ' two-entry shear and axial arrays.
                zeros = ModelAndAnalysis.Model.MomentZeroPositions(c)
                If zeros IsNot Nothing Then
                    For p As Integer = 0 To zeros.Length - 1
                        If Double.IsNaN(zeros(p)) Then
                            Continue For
                        End If
                        pos = zeros(p)
                        If pos <> 0 Then
                            If pos = L Then
                                Continue For
                            End If
                            Dim zx As Double = pos / L * dxModel
                            Dim zy As Double = pos / L * dyModel
                            stepX = CSng(pos / L * (x2 - x1))
                            stepY = CSng(pos / L * (y2 - y1))
                            Dim zValue As Double = BeamFormulas.MomentAt(MI, VI, qxi, qxj, qyi, qyj, zx, zy, L, pos)
                            sf.LineAlignment = StringAlignment.Far
                            Dim ptZero As New PointF(CSng(x1 + stepX), CSng(y1 + stepY))
                            If pos <> 0 AndAlso pos <> L Then
                                Dim ptZeroLabel As New PointF(ptZero.X, ptZero.Y)
                                ' The zero label prints −zValue·signConv, the same sign rule as
                                ' the sampled moment labels.
                                Dim strZero As String = NumberFormatter.FormatValue(-zValue * signConv, Convert.ToInt32(My.Settings().Decimals_Moment)) + _
                                    StringTable.GetString(-1870176441) + NumberFormatter.FormatValue(CDbl(pos.ToString()), Convert.ToInt32(My.Settings().Decimals_Length))
                                CanvasDrawing.DrawRotatedTextAt(g, fontNodal, txtBrush, ptZeroLabel.X, ptZeroLabel.Y, strZero, CSng(angleDeg), ptZeroLabel, sf, 0, 0)
                            End If
                        End If
                    Next
                End If
            End If

            path = New GraphicsPath(FillMode.Alternate)
            path.AddLines(pts)
            path.CloseFigure()
            If My.Settings().DrawNVM_ShowFill Then
                g.FillPath(fillBrush, path)
            End If
            g.DrawLines(outlinePen, pts)
            sf.LineAlignment = StringAlignment.Far
            sf.Alignment = StringAlignment.Center
        Next
    End Sub

    ''' <summary>
    ''' For each element, 33 points at equal steps are placed. At each, GetDeflectionAt(c, position)
    ''' is turned from element axes into world axes, multiplied by DeformationScale and added to the
    ''' undeformed position; only then is the point converted to pixels. The points form one
    ''' polyline per element, so the drawn shape follows zoom and DeformationScale together.
    ''' </summary>
    Public Sub DrawDeformedShape(g As Graphics, view As AppState.ViewState)
        'Draws the deformed shape of every element, scaled by the deformation scale
        Dim g_H As Integer = CInt(g.VisibleClipBounds.Height)
        Dim DeformedPen As New Pen(My.Settings().ColorsD_DeformedModel)
        DeformedPen.Width = 3.0F

        Dim nodI, nodJ As Long
        Dim ptI, ptJ As PointF
        Dim L As Double
        Dim angleRad As Single
        Dim nDiv As Double
        Dim pts As PointF()
        Dim posL As Double
        Dim localDisp, globalDisp As TwoDPoint
        Dim dispX, dispY As Double
        Dim baseX, baseY As Object
        Dim worldX, worldY As Double
        Dim devX, devY As Object

        For c As Integer = 1 To CInt(ModelAndAnalysis.Model.NumELEMENTS)
            nodI = ModelAndAnalysis.Model.Element(c - 1).NodeI
            nodJ = ModelAndAnalysis.Model.Element(c - 1).NodeJ
            ptI.X = CSng(ModelAndAnalysis.Model.Node(CInt(nodI - 1)).X)
            ptI.Y = CSng(ModelAndAnalysis.Model.Node(CInt(nodI - 1)).Y)
            ptJ.X = CSng(ModelAndAnalysis.Model.Node(CInt(nodJ - 1)).X)
            ptJ.Y = CSng(ModelAndAnalysis.Model.Node(CInt(nodJ - 1)).Y)
            L = Distance(CType(ptI, TwoDPoint), CType(ptJ, TwoDPoint))
            Dim VEle As New ComplexNumbers.ComplexNumber(ptJ.X - ptI.X, ptJ.Y - ptI.Y)
            angleRad = CSng(VEle.Argument())

            ' A fixed 32 divisions, whatever the element length, unlike the 8..32 pixel-based
            ' count of the force diagrams.
            nDiv = 32
            pts = New PointF(CInt(nDiv)) {}
            For s As Double = 0 To nDiv
                posL = s / nDiv * L
                ' The displacement is read in the element's own axes; the world-axis rotation
                ' happens a few steps later.
                localDisp = ModelAndAnalysis.Model.GetDeflectionAt(CLng(c), posL)
                dispX = localDisp.X
                dispY = localDisp.Y
                ' The undeformed point is interpolated between the two nodes in world units, with
                ' posL/L = s/nDiv.
                baseX = ptI.X + posL / L * (ptJ.X - ptI.X)
                baseY = ptI.Y + posL / L * (ptJ.Y - ptI.Y)
                ' Rotating by +angle in world axes (y up) contrasts with the diagrams, which
                ' rotate pixel offsets by −angle.
                globalDisp = RotatePoint(New TwoDPoint(dispX, dispY), angleRad)
                ' Example: DeformationScale 100 and a displacement of 0.002 move the point 0.2
                ' world units.
                worldX = CDbl(baseX + globalDisp.X * view.Results.DeformationScale)
                worldY = CDbl(baseY + globalDisp.Y * view.Results.DeformationScale)
                devX = CanvasDrawing.ToDeviceUnits(worldX, view.Transform)
                devY = CanvasDrawing.ToDeviceY(worldY, view.Transform, g_H)
                pts(CInt(s)).X = CSng(devX)
                pts(CInt(s)).Y = CSng(devY)
            Next
            g.DrawLines(DeformedPen, pts)
        Next
    End Sub

    ''' <summary>
    ''' After normalising, each 45° sector around a compass direction picks alignments that put the
    ''' text on that side of the anchor, with angles counted counterclockwise from +x in world terms
    ''' (90 means above). Example: 0° gives Near/Center (text to the right); −90° becomes 270° and
    ''' gives Center/Near (text below). A new StringFormat is returned on every call.
    ''' </summary>
    Public Function GetAlignmentForAngle(num As Double) As StringFormat
        'This function returns the position of a string in reference to a point, according to the angle
        'num, using StringFormat class.

        Dim ST As New StringFormat()

        ' Subtracting FloorMultiple(num, 360) leaves a remainder, and any negative remainder gets
        ' 360 added. Example: −90 ends up at 270 whether FloorMultiple gives −360 or 0.
        num -= NumberFormatter.FloorMultiple(num, 360)
        If num < 0 Then
            num += 360
        End If
        ' The ranges share their limits, and VB uses the first Case that matches, so 22.5 falls in
        ' the first sector and 67.5 in the second.
        Select Case num
            Case 0 To 22.5
                ST.Alignment = StringAlignment.Near
                ST.LineAlignment = StringAlignment.Center
            Case 22.5 To 67.5
                ST.Alignment = StringAlignment.Near
                ST.LineAlignment = StringAlignment.Far
            Case 67.5 To 112.5
                ST.Alignment = StringAlignment.Center
                ST.LineAlignment = StringAlignment.Far
            Case 112.5 To 157.5
                ST.Alignment = StringAlignment.Far
                ST.LineAlignment = StringAlignment.Far
            Case 157.5 To 202.5
                ST.Alignment = StringAlignment.Far
                ST.LineAlignment = StringAlignment.Center
            Case 202.5 To 247.5
                ST.Alignment = StringAlignment.Far
                ST.LineAlignment = StringAlignment.Near
            Case 247.5 To 292.5
                ST.Alignment = StringAlignment.Center
                ST.LineAlignment = StringAlignment.Near
            Case 292.5 To 337.5
                ST.Alignment = StringAlignment.Near
                ST.LineAlignment = StringAlignment.Near
            Case 337.5 To 360
                ST.Alignment = StringAlignment.Near
                ST.LineAlignment = StringAlignment.Center
        End Select

        Return ST

    End Function

    ''' <summary>
    ''' The target is computed once from the starting view. Animated fits take eight linear steps
    ''' with a full redraw after each; otherwise the target is applied and drawn once. Only the
    ''' result scale for the current tool is moved; the other scales keep their values. view is
    ''' ByRef, so the caller's state ends at the target.
    ''' </summary>
    Public Sub AnimateTransition(pic As PictureBox, ByRef view As AppState.ViewState, animate As Boolean, clearStatus As Boolean, tool As AppState.ExportOptions)
        'Moves the view to the automatic viewport of the model, in 8 steps when animated
        Dim fraction As Double
        ' The result scales in target come from FitViewToPoints only when the model has two or
        ' more nodes; otherwise ComputeViewport keeps them from view.
        Dim target As AppState.ViewState = ComputeViewport(pic, view, tool)
        If animate Then
            ' Start values are copied first because view is changed on each step.
            Dim scale0 As Double = view.Transform.Scale
            Dim offsetX0 As Double = view.Transform.OriginX
            Dim offsetY0 As Double = view.Transform.OriginY
            Dim symbol0 As Double = view.Results.SymbolSize
            Dim axial0 As Double = view.Results.AxialScale
            Dim shear0 As Double = view.Results.ShearScale
            Dim moment0 As Double = view.Results.MomentScale
            Dim deformation0 As Double = view.Results.DeformationScale
            For stepIndex As Integer = 1 To 8
                ' The fraction runs 1/8 to 8/8, so the last step lands on the target. Example:
                ' scale 10 → 50 passes 15, 20, 25, … 50.
                fraction = stepIndex / 8
                view.Transform.Scale = scale0 + (target.Transform.Scale - scale0) * fraction
                ' Origins are rounded to whole pixels at each step, so panning moves in whole
                ' pixels.
                view.Transform.OriginX = CInt(offsetX0 + (target.Transform.OriginX - offsetX0) * fraction)
                view.Transform.OriginY = CInt(offsetY0 + (target.Transform.OriginY - offsetY0) * fraction)
                view.Results.SymbolSize = symbol0 + (target.Results.SymbolSize - symbol0) * fraction
                ' Only the scale that the current tool shows is interpolated; the model and
                ' reactions views move only zoom, origin and symbol size.
                Select Case tool
                    Case AppState.ExportOptions.AxialForce
                        view.Results.AxialScale = axial0 + (target.Results.AxialScale - axial0) * fraction
                    Case AppState.ExportOptions.ShearForce
                        view.Results.ShearScale = shear0 + (target.Results.ShearScale - shear0) * fraction
                    Case AppState.ExportOptions.BendingMoment
                        view.Results.MomentScale = moment0 + (target.Results.MomentScale - moment0) * fraction
                    Case AppState.ExportOptions.DeformedShape
                        view.Results.DeformationScale = deformation0 + (target.Results.DeformationScale - deformation0) * fraction
                End Select
                RenderPicture(pic, view, tool)
            Next
        Else
            ' Without animation the same fields are copied straight from target, then drawn once.
            view.Transform.Scale = target.Transform.Scale
            view.Transform.OriginX = target.Transform.OriginX
            view.Transform.OriginY = target.Transform.OriginY
            view.Results.SymbolSize = target.Results.SymbolSize
            Select Case tool
                Case AppState.ExportOptions.AxialForce
                    view.Results.AxialScale = target.Results.AxialScale
                Case AppState.ExportOptions.ShearForce
                    view.Results.ShearScale = target.Results.ShearScale
                Case AppState.ExportOptions.BendingMoment
                    view.Results.MomentScale = target.Results.MomentScale
                Case AppState.ExportOptions.DeformedShape
                    view.Results.DeformationScale = target.Results.DeformationScale
            End Select
            RenderPicture(pic, view, tool)
        End If
        ' clearStatus can hide a notification, such as the small-grid warning DrawGrid posts
        ' during the redraws.
        If clearStatus Then
            StatusNotifier.HideNotification()
        End If
    End Sub

    ''' <summary>
    ''' Unlike AnimateTransition, all four result scales are moved, and the notification is always
    ''' hidden at the end. withMargin both sets the margin and is passed as scaleResults, so without
    ''' a margin the result scales stay as they were.
    ''' </summary>
    Public Sub AnimateViewFit(pic As PictureBox, ByRef view As AppState.ViewState, p1 As TwoDPoint, p2 As TwoDPoint, tool As AppState.ExportOptions, withMargin As Boolean, animate As Boolean)
        'Fits the view to the rectangle defined by p1 and p2, in 8 steps when animated
        Dim fraction As Double
        Dim picWidth As Double = pic.Width
        Dim picHeight As Double = pic.Height
        ' Margin is a tenth of the picture diagonal. Example: 800 × 600 gives a 1000 px diagonal
        ' and a 100 px margin.
        Dim diagonal As Double = Math.Sqrt(picWidth ^ 2 + picHeight ^ 2)
        Dim margin As Double
        If withMargin Then
            margin = diagonal / 10
        Else
            margin = 0
        End If
        Dim scale0 As Double = view.Transform.Scale
        Dim offsetX0 As Double = view.Transform.OriginX
        Dim offsetY0 As Double = view.Transform.OriginY
        Dim symbol0 As Double = view.Results.SymbolSize
        Dim axial0 As Double = view.Results.AxialScale
        Dim shear0 As Double = view.Results.ShearScale
        Dim moment0 As Double = view.Results.MomentScale
        Dim deformation0 As Double = view.Results.DeformationScale
        ' FitViewToPoints receives the current view so that, when it cannot fit (both points the
        ' same), the target equals the start and nothing moves.
        Dim target As AppState.ViewState = FitViewToPoints(pic, p1, p2, CInt(margin), view, withMargin, tool)
        Dim scale1 As Double = target.Transform.Scale
        Dim offsetX1 As Double = target.Transform.OriginX
        Dim offsetY1 As Double = target.Transform.OriginY
        Dim symbol1 As Double = target.Results.SymbolSize
        Dim axial1 As Double = target.Results.AxialScale
        Dim shear1 As Double = target.Results.ShearScale
        Dim moment1 As Double = target.Results.MomentScale
        Dim deformation1 As Double = target.Results.DeformationScale
        ' Without animation, origins are rounded with CInt like the animated steps.
        If Not animate Then
            view.Transform.Scale = scale1
            view.Transform.OriginX = CInt(offsetX1)
            view.Transform.OriginY = CInt(offsetY1)
            view.Results.SymbolSize = symbol1
            view.Results.AxialScale = axial1
            view.Results.ShearScale = shear1
            view.Results.MomentScale = moment1
            view.Results.DeformationScale = deformation1
            RenderPicture(pic, view, tool)
        Else
            ' Each of the eight steps moves all eight fields by the same fraction and redraws.
            For stepIndex As Integer = 1 To 8
                fraction = stepIndex / 8
                view.Transform.Scale = scale0 + (scale1 - scale0) * fraction
                view.Transform.OriginX = CInt(offsetX0 + (offsetX1 - offsetX0) * fraction)
                view.Transform.OriginY = CInt(offsetY0 + (offsetY1 - offsetY0) * fraction)
                view.Results.SymbolSize = symbol0 + (symbol1 - symbol0) * fraction
                view.Results.AxialScale = axial0 + (axial1 - axial0) * fraction
                view.Results.ShearScale = shear0 + (shear1 - shear0) * fraction
                view.Results.MomentScale = moment0 + (moment1 - moment0) * fraction
                view.Results.DeformationScale = deformation0 + (deformation1 - deformation0) * fraction
                RenderPicture(pic, view, tool)
            Next
        End If
        ' Also clears any notification posted by DrawGrid during the redraws.
        StatusNotifier.HideNotification()
    End Sub

    Public Function ComputeViewport(pic As PictureBox, view As AppState.ViewState, tool As AppState.ExportOptions) As AppState.ViewState
        'Computes the view state that shows the whole model
        Dim picWidth As Double = pic.Width
        Dim picHeight As Double = pic.Height
        Dim diagonal As Double = Math.Sqrt(picWidth ^ 2 + CDbl(pic.Height) ^ 2)
        ' The margin is a tenth of the diagonal, the same rule as AnimateViewFit with a margin.
        Dim margin As Double = diagonal / 10
        Dim count As Long = ModelAndAnalysis.Model.GetNodeCount()
        ' Only the case with two or more nodes goes through FitViewToPoints. The other cases set
        ' only the Transform fields of result and keep the result scales of view.
        Dim result As AppState.ViewState = view
        ' With no nodes the origin is set to fixed pixel values (−100, 100) at the current zoom.
        If count = 0 Then
            result.Transform.Scale = view.Transform.Scale
            result.Transform.OriginX = -100
            result.Transform.OriginY = 100
        ElseIf count = 1 Then
            result.Transform.Scale = view.Transform.Scale
            ' With one node, the zoom stays and the origin is moved so the node's pixel position
            ' lands at the middle of the picture.
            result.Transform.OriginX = CInt(CanvasDrawing.ToDeviceLength(ModelAndAnalysis.Model.Node(0).X, view.Transform) - picWidth / 2)
            result.Transform.OriginY = CInt(picHeight - CanvasDrawing.ToDeviceLength(ModelAndAnalysis.Model.Node(0).Y, view.Transform) - picHeight / 2)
        ElseIf count >= 2 Then
            ' GetBoundingBox puts the minimum corner at index 0 and the maximum at 1;
            ' FitViewToPoints puts them in order again anyway.
            Dim bounds As TwoDPoint() = ModelAndAnalysis.Model.GetBoundingBox()
            Dim pMax As TwoDPoint
            Dim pMin As TwoDPoint = bounds(0)
            pMax = bounds(1)
            result = FitViewToPoints(pic, pMin, pMax, CInt(margin), view, True, tool)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Starts from a copy of view. The zoom is the smaller of the two axis fits; the fitted axis
    ''' gets the margin and the other axis is centred. For result tools the scale of the matching
    ''' diagram is then set so its largest value spans margin − 20 px (deformation 30 px). Finally
    ''' ClampViewState limits everything.
    ''' </summary>
    Public Function FitViewToPoints(pic As PictureBox, p1 As TwoDPoint, p2 As TwoDPoint, margin As Integer, view As AppState.ViewState, scaleResults As Boolean, tool As AppState.ExportOptions) As AppState.ViewState
        'Computes the view state that fits the rectangle defined by p1 and p2 into the picture box
        Dim scaleX, scaleY, maxDisplacement, maxMoment, maxAxial, maxShear As Double
        Dim result As AppState.ViewState
        ' Copying each field means that every path that does not set a value, including the early
        ' return, keeps the caller's value.
        result.Transform.Scale = view.Transform.Scale
        result.Transform.OriginX = view.Transform.OriginX
        result.Transform.OriginY = view.Transform.OriginY
        result.Results.SymbolSize = view.Results.SymbolSize
        result.Results.AxialScale = view.Results.AxialScale
        result.Results.ShearScale = view.Results.ShearScale
        result.Results.MomentScale = view.Results.MomentScale
        result.Results.DeformationScale = view.Results.DeformationScale

        Dim usableWidth, usableHeight As Integer
        Dim pMin, pMax As TwoDPoint
        ' Ordering the corners lets the caller pass the two points in any order, such as a drag
        ' from bottom right to top left.
        pMin.X = Math.Min(p1.X, p2.X)
        pMin.Y = Math.Min(p1.Y, p2.Y)
        pMax.X = Math.Max(p1.X, p2.X)
        pMax.Y = Math.Max(p1.Y, p2.Y)
        ' A single point has no extent to fit, so the copied view values are returned unchanged.
        If pMin.X = pMax.X AndAlso pMin.Y = pMax.Y Then
            Return result
        End If
        ' When twice the margin does not fit, the whole width is used. Example: width 800, margin
        ' 100 and a box 10 units wide give a usable 600 px and scaleX 60.
        If pMax.X - pMin.X <> 0 Then
            If pic.Width > 2 * margin Then
                usableWidth = pic.Width - 2 * margin
            Else
                usableWidth = pic.Width
            End If
            scaleX = usableWidth / (pMax.X - pMin.X)
        End If
        If pMax.Y - pMin.Y <> 0 Then
            If pic.Height > 2 * margin Then
                usableHeight = pic.Height - 2 * margin
            Else
                usableHeight = pic.Height
            End If
            scaleY = usableHeight / (pMax.Y - pMin.Y)
        End If
        ' A box with zero height, or one whose X fit is the tighter, uses scaleX: pMin.X goes one
        ' margin from the left edge and the box is centred vertically. Example: a 10 × 2 box in
        ' 800 × 600 with margin 100 gives scaleX 60 and scaleY 200, so X is chosen.
        If pMax.Y = pMin.Y OrElse (scaleX <= scaleY AndAlso scaleX > 0) Then
            result.Transform.Scale = scaleX
            result.Transform.OriginX = CInt(CanvasDrawing.ToDeviceLength(pMin.X, result.Transform) - margin)
            ' Vertical centring: the space left above and below the box, H − box height in pixels,
            ' is split in half, measured from the pixel position of pMax.Y.
            result.Transform.OriginY = CInt(pic.Height - CanvasDrawing.ToDeviceLength(pMax.Y, result.Transform) - (pic.Height - CanvasDrawing.ToDeviceLength(pMax.Y - pMin.Y, result.Transform)) / 2)
        ElseIf pMax.X = pMin.X OrElse (scaleX > scaleY AndAlso scaleY > 0) Then
            ' The Y-fit branch mirrors the X branch: pMax.Y goes one margin from the top and the
            ' box is centred horizontally.
            result.Transform.Scale = scaleY
            result.Transform.OriginX = CInt(CanvasDrawing.ToDeviceLength(pMin.X, result.Transform) - (pic.Width - CanvasDrawing.ToDeviceLength(pMax.X - pMin.X, result.Transform)) / 2)
            result.Transform.OriginY = CInt(pic.Height - CanvasDrawing.ToDeviceLength(pMax.Y, result.Transform) - margin)
        End If

        ' The largest diagram value is meant to take the margin less 20 px. Example: margin 100
        ' gives 80 px; at scale 60 with a largest moment of 40, MomentScale = 80/60/40 ≈ 0.0333,
        ' and 60·0.0333·40 = 80 px.
        Dim diagramHeight As Double = margin - 20
        Dim deformationHeight As Double = 30
        Dim maxima As Double()
        ' Element maxima (axial, shear and moment at indexes 0–2) and the largest deflection are
        ' read only for result views.
        If tool <> AppState.ExportOptions.Model Then
            maxima = ModelAndAnalysis.Model.GetMaxElementForces()
            maxAxial = maxima(0)
            maxShear = maxima(1)
            maxMoment = maxima(2)
            maxDisplacement = ModelAndAnalysis.Model.GetMaxDeflection()
        End If
        If scaleResults Then
            Select Case tool
                Case AppState.ExportOptions.Model, AppState.ExportOptions.Reactions
                    ' Model and reactions views set the symbol size to ten times the world length
                    ' of AppState.DefaultFontSize pixels, so symbols keep the same pixel size at
                    ' any zoom.
                    result.Results.SymbolSize = CanvasDrawing.ToWorldLength(AppState.DefaultFontSize, result.Transform) * 10
                Case AppState.ExportOptions.AxialForce
                    ' Maxima of 1e-10 or less leave the previous scale in place instead of
                    ' dividing by almost nothing.
                    If Math.Abs(maxAxial) > 0.0000000001 Then
                        result.Results.AxialScale = diagramHeight / result.Transform.Scale / maxAxial
                    End If
                Case AppState.ExportOptions.ShearForce
                    If Math.Abs(maxShear) > 0.0000000001 Then
                        result.Results.ShearScale = diagramHeight / result.Transform.Scale / maxShear
                    End If
                Case AppState.ExportOptions.BendingMoment
                    If Math.Abs(maxMoment) > 0.0000000001 Then
                        result.Results.MomentScale = diagramHeight / result.Transform.Scale / maxMoment
                    End If
                Case AppState.ExportOptions.DeformedShape
                    ' The largest deflection is drawn 30 px long; a zero deflection keeps the
                    ' previous scale.
                    If maxDisplacement <> 0 Then
                        result.Results.DeformationScale = deformationHeight / result.Transform.Scale / maxDisplacement
                    End If
            End Select
        End If
        ' The clamp applies to the newly computed values, so a fit never returns a zoom or scale
        ' outside the drawable limits.
        ClampViewState(result)
        Return result
    End Function

    ''' <summary>
    ''' Zoom is kept between 5e-7 and 2e6. For an analysed model, each result scale is capped so its
    ''' largest value maps to at most 10000 px. Example: Scale 50, AxialScale 10 and a largest axial
    ''' force of 100 give 50000 px, so AxialScale becomes 10000/100/50 = 2.
    ''' </summary>
    Public Sub ClampViewState(ByRef view As AppState.ViewState)
        'Keeps the zoom and the diagram scales within drawable limits
        If view.Transform.Scale > 2000000.0 Then
            view.Transform.Scale = 2000000.0
        ElseIf view.Transform.Scale < 0.0000005 Then
            view.Transform.Scale = 0.0000005
        End If
        ' Element and deflection maxima are only read once the model is analysed; before that the
        ' result scales are left alone.
        If ModelAndAnalysis.Model.Analyzed Then
            Dim maxDisplacement As Double
            Dim maxima As Double() = ModelAndAnalysis.Model.GetMaxElementForces()
            maxDisplacement = ModelAndAnalysis.Model.GetMaxDeflection()
            ' A maximum of zero makes the product zero, the test fails, and the division below
            ' never runs with a zero divisor.
            If view.Transform.Scale * view.Results.AxialScale * maxima(0) > 10000 Then
                view.Results.AxialScale = 10000 / maxima(0) / view.Transform.Scale
            End If
            If view.Transform.Scale * view.Results.ShearScale * maxima(1) > 10000 Then
                view.Results.ShearScale = 10000 / maxima(1) / view.Transform.Scale
            End If
            If view.Transform.Scale * view.Results.MomentScale * maxima(2) > 10000 Then
                view.Results.MomentScale = 10000 / maxima(2) / view.Transform.Scale
            End If
            If view.Transform.Scale * view.Results.DeformationScale * maxDisplacement > 10000 Then
                view.Results.DeformationScale = 10000 / maxDisplacement / view.Transform.Scale
            End If
        End If
    End Sub

End Module
