''' <summary>
''' Helpers that map model coordinates to pixels through a ScaleTransform. x maps to value*Scale -
''' OriginX and y maps to height - value*Scale - OriginY, so larger model y values appear higher on
''' screen.
''' </summary>
Friend Module CanvasDrawing
    ''' <summary>
    ''' Get a linear scale value from a double.
    ''' </summary>
    ''' <param name="val">The scale value, in user units.</param>
    ''' <param name="tmpScale">A <see cref="AppState.ScaleTransform"/> instance on which
    ''' the scaling is based.</param>
    ''' <returns>The scaled value, in pixel units.</returns>
    Function ToDeviceUnits(ByVal val As Double, ByVal tmpScale As AppState.ScaleTransform) As Long
        ' Example: with Scale 290, OriginX 10 and val 2.0, the result is 580 - 10 = 570 pixels.
        ' CLng rounds halves to the even integer.
        Return CLng(val * tmpScale.Scale - tmpScale.OriginX)
    End Function

    ''' <summary>
    ''' Get a linear scale value from a double for the y-axis.  Note that the y scale
    ''' runs 0 &gt; _size .
    ''' </summary>
    ''' <param name="val">The scale value, in user units.</param>
    ''' <param name="tmpScale">A <see cref="AppState.ScaleTransform"/> instance on which
    ''' the scaling is based.</param>
    ''' <param name="height">The height of the drawing area, in pixel units.</param>
    ''' <returns>The scaled value, in pixel units.</returns>
    Function ToDeviceY(ByVal val As Double, ByVal tmpScale As AppState.ScaleTransform, ByVal height As Integer) As Long
        ' Subtracting from height flips the axis. With height 400, Scale 100, OriginY 0 and val
        ' 1.5, the point lands at 400 - 150 = 250.
        Return CLng(height - val * tmpScale.Scale - tmpScale.OriginY)
    End Function

    ''' <summary>
    ''' Reverse-engineer the <see cref="ToDeviceUnits">ToDeviceUnits</see> method to determine
    ''' the user unit value given the pixel position.
    ''' </summary>
    ''' <param name="val">The pixel unit value.</param>
    ''' <param name="tmpScale">A <see cref="AppState.ScaleTransform"/> instance on which
    ''' the scaling is based.</param>
    ''' <returns>The unscaled value, in user units.</returns>
    Function ToWorldUnits(ByVal val As Integer, ByVal tmpScale As AppState.ScaleTransform) As Double
        ' Inverse of ToDeviceUnits, apart from the rounding lost there. This is floating-point
        ' division, so a Scale of zero gives infinity or NaN instead of an exception.
        Return (val + tmpScale.OriginX) / tmpScale.Scale
    End Function

    ''' <summary>
    ''' Reverse-engineer the <see cref="ToDeviceY">ToDeviceY</see> method to determine
    ''' the user unit value given the pixel position, for the y axis.  Note that the y
    ''' scale runs 0 &gt; _size.
    ''' </summary>
    ''' <param name="val">The pixel unit value.</param>
    ''' <param name="tmpScale">A <see cref="AppState.ScaleTransform"/> instance on which
    ''' the scaling is based.</param>
    ''' <param name="height">The height of the drawing area, in pixel units.</param>
    ''' <returns>The unscaled value, in user units.</returns>
    Function ToWorldY(ByVal val As Integer, ByVal tmpScale As AppState.ScaleTransform, ByVal height As Integer) As Double
        ' Inverse of ToDeviceY only for the same height. Passing a different height shifts the
        ' result by the difference divided by Scale.
        Return (height - val - tmpScale.OriginY) / tmpScale.Scale
    End Function

    ''' <summary>
    ''' Get a linear scale width from a double.
    ''' </summary>
    ''' <param name="val">The scale width, in user units.</param>
    ''' <param name="tmpScale">A <see cref="AppState.ScaleTransform"/> instance on which
    ''' the scaling is based.</param>
    ''' <returns>The scaled width, in pixel units.</returns>
    Function ToDeviceLength(ByVal val As Double, ByVal tmpScale As AppState.ScaleTransform) As Long
        ' Lengths ignore the origin, so this fits sizes and radii but not positions.
        Return CLng(val * tmpScale.Scale)
    End Function

    ''' <summary>
    ''' Reverse-engineer the <see cref="ToDeviceLength">ToDeviceLength</see> method to determine
    ''' the user unit width given the pixel width.
    ''' </summary>
    ''' <param name="val">The pixel unit width.</param>
    ''' <param name="tmpScale">A <see cref="AppState.ScaleTransform"/> instance on which
    ''' the scaling is based.</param>
    ''' <returns>The unscaled width, in user units.</returns>
    Function ToWorldLength(ByVal val As Integer, ByVal tmpScale As AppState.ScaleTransform) As Double
        Return val / tmpScale.Scale
    End Function

    ''' <summary>
    ''' Draw a line between two points given in user units.
    ''' </summary>
    ''' <param name="g">A graphic device object to be drawn into.  This is normally e.Graphics from the
    '''          PaintEventArgs argument to the Paint() method.</param>
    ''' <param name="scale">The <see cref="AppState.ScaleTransform"/> object that defines the axis.</param>
    ''' <param name="pen">A pen object that is used to draw the line</param>
    ''' <param name="x1">The X position for the first line endpoint, in user units</param>
    ''' <param name="y1">The Y position for the first line endpoint, in user units</param>
    ''' <param name="x2">The X position for the second line endpoint, in user units</param>
    ''' <param name="y2">The Y position for the second line endpoint, in user units</param>
    Sub DrawLineWorld(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal pen As Pen, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
        ' Both endpoints use the clip height of g at call time, so clipping or a transform on g
        ' changes where y values land.
        g.DrawLine(pen, CSng(ToDeviceUnits(x1, scale)), CSng(ToDeviceY(y1, scale, CInt(g.VisibleClipBounds.Height))), CSng(ToDeviceUnits(x2, scale)), CSng(ToDeviceY(y2, scale, CInt(g.VisibleClipBounds.Height))))
    End Sub

    ''' <summary>
    ''' Draws from (x, y) to (x + dx, y + dy), with all four values in model units.
    ''' </summary>
    Sub DrawLineWithSpan(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal pen As Pen, ByVal x As Double, ByVal y As Double, ByVal dx As Double, ByVal dy As Double)
        g.DrawLine(pen, CSng(ToDeviceUnits(x, scale)), CSng(ToDeviceY(y, scale, CInt(g.VisibleClipBounds.Height))), CSng(ToDeviceUnits(x + dx, scale)), CSng(ToDeviceY(y + dy, scale, CInt(g.VisibleClipBounds.Height))))
    End Sub

    ''' <summary>
    ''' Only the start is in model units; dx and dy are pixel offsets, and a positive dy goes down
    ''' the screen.
    ''' </summary>
    Sub DrawLineOffset(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal pen As Pen, ByVal x As Double, ByVal y As Double, ByVal dx As Integer, ByVal dy As Integer)
        Dim startX As Integer = CInt(ToDeviceUnits(x, scale))
        Dim startY As Integer = CInt(ToDeviceY(y, scale, CInt(g.VisibleClipBounds.Height)))
        g.DrawLine(pen, startX, startY, startX + dx, startY + dy)
    End Sub

    Sub DrawLineDevice(ByVal g As Graphics, ByVal pen As Pen, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        g.DrawLine(pen, x1, y1, x2, y2)
    End Sub

    ''' <summary>
    ''' dx and dy are relative to the start, so the end is (x + dx, y + dy) in pixels.
    ''' </summary>
    Sub DrawLineSpan(ByVal g As Graphics, ByVal pen As Pen, ByVal x As Integer, ByVal y As Integer, ByVal dx As Integer, ByVal dy As Integer)
        g.DrawLine(pen, x, y, x + dx, y + dy)
    End Sub

    ''' <summary>
    ''' The start is the mapped point shifted by offsetX, offsetY pixels, and the end lies a further
    ''' dx, dy pixels on.
    ''' </summary>
    Sub DrawLineWithOffsets(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal pen As Pen, ByVal x As Double, ByVal y As Double, ByVal offsetX As Integer, ByVal offsetY As Integer, ByVal dx As Integer, ByVal dy As Integer)
        g.DrawLine(pen, CSng(ToDeviceUnits(x, scale) + offsetX), CSng(ToDeviceY(y, scale, CInt(g.VisibleClipBounds.Height)) + offsetY), CSng(ToDeviceUnits(x, scale) + offsetX + dx), CSng(ToDeviceY(y, scale, CInt(g.VisibleClipBounds.Height)) + offsetY + dy))
    End Sub

    ''' <summary>
    ''' Both ends are pixel offsets from one model point, so the line keeps its length at any Scale.
    ''' </summary>
    Sub DrawLineWithOffsetPair(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal pen As Pen, ByVal x As Double, ByVal y As Double, ByVal startOffsetX As Integer, ByVal startOffsetY As Integer, ByVal endOffsetX As Integer, ByVal endOffsetY As Integer)
        g.DrawLine(pen, CSng(ToDeviceUnits(x, scale) + startOffsetX), CSng(ToDeviceY(y, scale, CInt(g.VisibleClipBounds.Height)) + startOffsetY), CSng(ToDeviceUnits(x, scale) + endOffsetX), CSng(ToDeviceY(y, scale, CInt(g.VisibleClipBounds.Height)) + endOffsetY))
    End Sub


    ''' <summary>
    ''' Draw a circle given the user coordinates and radius.
    ''' </summary>
    ''' <param name="g">A graphic device object to be drawn into.  This is normally e.Graphics from the
    '''          PaintEventArgs argument to the Paint() method.</param>
    ''' <param name="scale">The <see cref="AppState.ScaleTransform"/> object that defines the axes.</param>
    ''' <param name="pen">A pen object that is used to draw the circle</param>
    ''' <param name="xCenter">Circle center point X coordinate in user units</param>
    ''' <param name="yCenter">Circle center point Y coordinate in user units</param>
    ''' <param name="radius">The radius of the circle in user units</param>
    Sub DrawCircle(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal pen As Pen, ByVal xCenter As Double, ByVal yCenter As Double, ByVal radius As Double)
        ' The rectangle starts at the screen position of the circle's lowest model point and gets
        ' a negative height, because screen y grows downward.
        g.DrawEllipse(pen, CInt(ToDeviceUnits(xCenter - radius, scale)), CInt(ToDeviceY(yCenter - radius, scale, CInt(g.VisibleClipBounds.Height))), CInt(ToDeviceLength(2 * radius, scale)), CInt(-ToDeviceLength(2 * radius, scale)))
    End Sub

    ''' <summary>
    ''' Same rectangle as DrawCircle, filled with brush.
    ''' </summary>
    Sub FillCircle(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal brush As Brush, ByVal xCenter As Double, ByVal yCenter As Double, ByVal radius As Double)
        g.FillEllipse(brush, CInt(ToDeviceUnits(xCenter - radius, scale)), CInt(ToDeviceY(yCenter - radius, scale, CInt(g.VisibleClipBounds.Height))), CInt(ToDeviceLength(2 * radius, scale)), CInt(-ToDeviceLength(2 * radius, scale)))
    End Sub


    ''' <summary>
    ''' Draw a small circle at the specified location.  The size of the circle is given in
    ''' pixel units, and the circle is centered at ( x, y ).  This circle is normally used for
    ''' symbol type marking in graphs and maps.
    ''' </summary>
    ''' <param name="g">A graphic device object to be drawn into.  This is normally e.Graphics from the
    '''          PaintEventArgs argument to the Paint() method.</param>
    ''' <param name="scale">The <see cref="AppState.ScaleTransform"/> object that defines the axes.</param>
    ''' <param name="pen">A pen object that is used to draw the symbol.</param>
    ''' <param name="x">The X location for center of the circle, in user units.</param>
    ''' <param name="y">The Y location for center of the circle, in user units.</param>
    ''' <param name="size">The size (radius) of the symbol, in pixel units.</param>
    Sub DrawCircleOffset(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal pen As Pen, ByVal x As Double, ByVal y As Double, ByVal size As Integer)
        ' size is in pixels, so the symbol keeps its screen size at any Scale. Example: size 4
        ' gives a box 8 pixels across.
        g.DrawEllipse(pen, CInt(ToDeviceUnits(x, scale) - size), CInt(ToDeviceY(y, scale, CInt(g.VisibleClipBounds.Height)) + size), 2 * size, -2 * size)
    End Sub

    ''' <summary>
    ''' Pixel-only variant: x and y are already screen coordinates and no scale is applied.
    ''' </summary>
    Sub DrawCircleDevice(ByVal g As Graphics, ByVal pen As Pen, ByVal x As Double, ByVal y As Double, ByVal size As Integer)
        g.DrawEllipse(pen, New Rectangle(CInt(x - size), CInt(y + size), 2 * size, CInt(-2 * size)))
    End Sub

    ''' <summary>
    ''' Here radius is in pixels, unlike DrawCircle, even though it is a Double.
    ''' </summary>
    Sub FillCircleOffset(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal brush As Brush, ByVal x As Double, ByVal y As Double, ByVal radius As Double)
        g.FillEllipse(brush, CInt(ToDeviceUnits(x, scale) - radius), CInt(ToDeviceY(y, scale, CInt(g.VisibleClipBounds.Height)) + radius), CInt(2 * radius), CInt(-2 * radius))
    End Sub

    ''' <summary>
    ''' Draw an arc at the specified location.  The arc is centered at ( x, y ).
    ''' </summary>
    ''' <param name="g">A graphic device object to be drawn into.  This is normally e.Graphics from the
    '''          PaintEventArgs argument to the Paint() method.</param>
    ''' <param name="scale">The <see cref="AppState.ScaleTransform"/> object that defines the axes.</param>
    ''' <param name="pen">A pen object that is used to draw the arc.</param>
    ''' <param name="x">The X location for center of the arc, in user units.</param>
    ''' <param name="y">The Y location for center of the arc, in user units.</param>
    ''' <param name="radius">The radius of the arc, in user units.</param>
    ''' <param name="startAngle">start angle of the arc in degree.</param>
    ''' <param name="sweepAngle">sweep angle of the arc in degree.</param>
    Sub DrawArcWorld(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal pen As Pen, ByVal x As Double, ByVal y As Double, ByVal radius As Double, ByVal startAngle As Single, ByVal sweepAngle As Single)

        ' The top edge comes from y + radius because that maps to the smaller screen y. Width and
        ' height are both positive here, unlike DrawCircle.
        Dim rect As Rectangle = New Rectangle(CInt(ToDeviceUnits(x - radius, scale)), CInt(ToDeviceY(y + radius, scale, CInt(g.VisibleClipBounds.Height))), CInt(ToDeviceLength(2 * radius, scale)), CInt(ToDeviceLength(2 * radius, scale)))
        ' Angles are negated because GDI+ measures them clockwise on a y-down screen. A startAngle
        ' of 90 therefore begins at the top of the circle, as it would in model space.
        g.DrawArc(pen, rect, -startAngle, -sweepAngle)
    End Sub


    Sub DrawArcDevice(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal pen As Pen, ByVal x As Double, ByVal y As Double, ByVal size As Integer, ByVal startAngle As Single, ByVal sweepAngle As Single)
        ' size is a pixel radius around the mapped centre, and the box corner sits size pixels up
        ' and left of it.
        Dim rect As Rectangle = New Rectangle(CInt(ToDeviceUnits(x, scale) - size), CInt(ToDeviceY(y, scale, CInt(g.VisibleClipBounds.Height)) - size), 2 * size, 2 * size)
        ' A size of zero or less draws nothing.
        If rect.Height > 0 AndAlso rect.Width > 0 Then g.DrawArc(pen, rect, -startAngle, -sweepAngle)
    End Sub


    Sub DrawEllipseCentered(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal pen As Pen, ByVal x As Double, ByVal y As Double, ByVal radiusX As Double, ByVal radiusY As Double)
        ' radiusX and radiusY are scaled separately, so the shape is a circle on screen only when
        ' they are equal.
        g.DrawEllipse(pen, CInt(ToDeviceUnits(x - radiusX, scale)), CInt(ToDeviceY(y - radiusY, scale, CInt(g.VisibleClipBounds.Height))), CInt(ToDeviceLength(2 * radiusX, scale)), CInt(-ToDeviceLength(2 * radiusY, scale)))
    End Sub

    Sub FillEllipseCentered(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal brush As Brush, ByVal x As Double, ByVal y As Double, ByVal radiusX As Double, ByVal radiusY As Double)
        ' Filled counterpart of DrawEllipseCentered, using the same rectangle.
        g.FillEllipse(brush, CInt(ToDeviceUnits(x - radiusX, scale)), CInt(ToDeviceY(y - radiusY, scale, CInt(g.VisibleClipBounds.Height))), CInt(ToDeviceLength(2 * radiusX, scale)), CInt(-ToDeviceLength(2 * radiusY, scale)))
    End Sub


    ''' <summary>
    ''' Draw rotated text at the specified location given in user units.
    ''' </summary>
    ''' <param name="g">A graphic device object to be drawn into.  This is normally e.Graphics from the
    '''          PaintEventArgs argument to the Paint() method.</param>
    ''' <param name="scale">The <see cref="AppState.ScaleTransform"/> object that defines the axes.</param>
    ''' <param name="font">The font object to be used for drawing the text.</param>
    ''' <param name="brush">The brush to be used for drawing the text (foreground color)</param>
    ''' <param name="x">The X location of the text, in user units.</param>
    ''' <param name="y">The Y location of the text, in user units.</param>
    ''' <param name="text">The text string to be drawn.</param>
    ''' <param name="angle">The angle, in degrees, for the text.</param>
    ''' <param name="rotationPoint">The point of rotation, in user units; zero uses the text location.</param>
    ''' <param name="format">The string format; Nothing uses near alignment.</param>
    ''' <param name="horShift">horizontal and vertical shifts.</param>
    ''' <param name="verShift"></param>
    Sub DrawRotatedText(ByVal g As Graphics, ByVal scale As AppState.ScaleTransform, ByVal font As Font, ByVal brush As Brush, ByVal x As Double, ByVal y As Double, ByVal text As String, ByVal angle As Single, ByVal rotationPoint As PointF, ByVal format As StringFormat, ByVal horShift As Integer, ByVal verShift As Integer)
        ' The height is read once, so the rotation point and the text position use the same value.
        Dim yPix As Integer = CInt(g.VisibleClipBounds.Height)
        Dim myMatrix As New System.Drawing.Drawing2D.Matrix
        Dim sf As StringFormat
        ' A caller's format is used as given; only a missing one gets near/near alignment.
        If format Is Nothing Then
            sf = New StringFormat
            sf.LineAlignment = StringAlignment.Near
            sf.Alignment = StringAlignment.Near
        Else
            sf = format
        End If
        'If user wants to place the text in the position where angle of rotation
        'is applied, then pass the rotation point as zero and the function itself will take care of 
        'the rest

        If rotationPoint.X = 0 AndAlso rotationPoint.Y = 0 Then
            ' A rotation point of exactly (0, 0) cannot be requested, because it means "use the
            ' text location". The point is still in model units here and is converted below like
            ' the text.
            rotationPoint.X = CSng(x)
            rotationPoint.Y = CSng(y)
        End If
        'If user gives a point here
        Dim ls As PointF = New PointF(CSng(ToDeviceUnits(CDbl(rotationPoint.X), scale)), CSng(ToDeviceY(CDbl(rotationPoint.Y), scale, yPix)))

        ' The angle is negated so a positive value turns the text counterclockwise on screen. The
        ' new matrix replaces g.Transform rather than combining with it.
        myMatrix.RotateAt(-angle, ls, System.Drawing.Drawing2D.MatrixOrder.Append)
        g.Transform = myMatrix
        ' horShift and verShift are pixels added before the rotation applies, so they move along
        ' the rotated text direction.
        g.DrawString(text, font, brush, CSng(ToDeviceUnits(x, scale) + horShift), CSng(ToDeviceY(y, scale, yPix) + verShift), sf)
        ' Rotating back by +angle about the same point returns the matrix to identity, within
        ' float rounding. g is left unrotated for later drawing.
        myMatrix.RotateAt(angle, ls)
        g.Transform = myMatrix
        myMatrix.Dispose()
        If format Is Nothing Then sf.Dispose()
    End Sub

    ''' <summary>
    ''' Draw rotated text at the specified location given in pixel units.
    ''' </summary>
    ''' <param name="g">A graphic device object to be drawn into.  This is normally e.Graphics from the
    '''          PaintEventArgs argument to the Paint() method.</param>
    ''' <param name="font">The font object to be used for drawing the text.</param>
    ''' <param name="brush">The brush to be used for drawing the text (foreground color)</param>
    ''' <param name="x">The X location of the text, in pixel units.</param>
    ''' <param name="y">The Y location of the text, in pixel units.</param>
    ''' <param name="text">The text string to be drawn.</param>
    ''' <param name="angle">The angle, in degrees, for the text.</param>
    ''' <param name="rotationPoint">The point of rotation, in pixel units; zero uses the text location.</param>
    ''' <param name="format">The string format; Nothing uses near alignment.</param>
    ''' <param name="horShift">horizontal and vertical shifts.</param>
    ''' <param name="verShift"></param>
    Sub DrawRotatedTextAt(ByVal g As Graphics, ByVal font As Font, ByVal brush As Brush, ByVal x As Double, ByVal y As Double, ByVal text As String, ByVal angle As Single, ByVal rotationPoint As PointF, ByVal format As StringFormat, ByVal horShift As Integer, ByVal verShift As Integer)
        ' Pixel-unit twin of DrawRotatedText: position, rotation point and shifts get no scale
        ' conversion.
        Dim myMatrix As New System.Drawing.Drawing2D.Matrix
        Dim sf As StringFormat
        If format Is Nothing Then
            sf = New StringFormat
            sf.LineAlignment = StringAlignment.Near
            sf.Alignment = StringAlignment.Near
        Else
            sf = format
        End If
        ' The same (0, 0) rule applies: such a rotation point falls back to the text location.
        If rotationPoint.X = 0 AndAlso rotationPoint.Y = 0 Then
            rotationPoint.X = CSng(x)
            rotationPoint.Y = CSng(y)
        End If
        'If user gives a point here
        Dim ls As PointF = New PointF(rotationPoint.X, rotationPoint.Y)
        myMatrix.RotateAt(-angle, ls, System.Drawing.Drawing2D.MatrixOrder.Append)
        g.Transform = myMatrix
        g.DrawString(text, font, brush, CSng(x + horShift), CSng(y + verShift), sf)
        ' Resets the transform to identity, as in DrawRotatedText.
        myMatrix.RotateAt(angle, ls)
        g.Transform = myMatrix
        myMatrix.Dispose()
        If format Is Nothing Then sf.Dispose()
    End Sub


    ''' <summary>
    ''' Draws a support symbol in pixels around the mapped (XX, YY) and rotates it counterclockwise
    ''' by angle degrees about that point. thick, height and the cap sizes are pixels.
    ''' </summary>
    Sub DrawTriangleSupport(ByVal gr As Graphics, ByVal scale As AppState.ScaleTransform, ByVal pen As Pen, ByVal tpen As Pen, ByVal XX As Double, ByVal YY As Double, ByVal thick As Integer, ByVal height As Integer, ByVal angle As Double, ByVal capLength As Integer, ByVal capDepth As Integer, _
    ByVal capWidth As Integer, ByVal filled As Boolean, ByVal tBrush As Brush, ByVal begEndCapShift As Boolean)
        Dim drawLines As Boolean = True
        ' capLength is at least 1 from here on, so the ratio below never divides by zero.
        If capLength = 0 Then capLength = 1


        'transform point
        Dim trX As Integer = CInt(ToDeviceUnits(XX, scale))
        Dim [trY] As Integer = CInt(ToDeviceY(YY, scale, CInt(gr.VisibleClipBounds.Height)))
        Dim lamdOpLeft As Integer
        Dim lamdOpRight As Integer
        Dim lamdOpY As Integer
        Dim lamdCXLeft As Integer
        Dim lamdCYLeft As Integer
        Dim lamdCYRight As Integer
        Dim lamdBXLeft As Integer
        Dim lamdBYLeft As Integer
        Dim lamdBXRight As Integer
        Dim lamdBYRight As Integer
        'reference for new coord system

        lamdOpLeft = trX + thick
        ' The base starts thick pixels right of the mapped point and height pixels above it.
        lamdOpY = [trY] - height
        ' Example: capLength 20 and capDepth 8 put the triangle's back edge 12 pixels after the
        ' base start and the tip at 20.
        lamdOpRight = lamdOpLeft + capLength - capDepth

        lamdCYRight = lamdOpY
        lamdBXLeft = lamdOpRight
        ' The back edge is centred on the base line. Example: capWidth 10 puts its ends 5 pixels
        ' either side.
        lamdBYLeft = CInt(lamdCYRight - capWidth / 2)

        lamdCXLeft = lamdOpLeft + capLength
        lamdCYLeft = lamdCYRight

        lamdBXRight = lamdBXLeft
        lamdBYRight = CInt(lamdCYRight + capWidth / 2)

        ' When the cap is shorter than its depth, the back edge moves to the base start and its
        ' width shrinks by capDepth / capLength. Example: capLength 5, capDepth 10 and capWidth 12
        ' give ends 3 pixels either side instead of 6.
        If begEndCapShift AndAlso capLength < capDepth Then
            Dim ratio As Double = capDepth / capLength
            lamdOpRight = lamdOpLeft
            lamdCYRight = lamdOpY
            lamdBXLeft = lamdOpRight
            lamdBYLeft = CInt(lamdCYRight - capWidth / 2 / ratio)

            lamdBXRight = lamdBXLeft
            lamdBYRight = CInt(lamdCYRight + capWidth / 2 / ratio)
        End If


        'Save the current translation
        Dim myMatrix As New System.Drawing.Drawing2D.Matrix
        'Rotate 

        Dim foundation As ZalroVio.MathGeometry.TwoDPoint = New ZalroVio.MathGeometry.TwoDPoint(trX, [trY])
        ' The matrix is built fresh, so any transform already on gr is replaced during the
        ' drawing.
        myMatrix.RotateAt(CSng(-angle), foundation, System.Drawing.Drawing2D.MatrixOrder.Append)
        gr.Transform = myMatrix

        'Relative point will be given as follow 
        Dim pts() As PointF = New PointF(2) {}


        ' The points run back-edge end, tip, then the other back-edge end.
        pts(0).X = lamdBXLeft
        pts(0).Y = lamdBYLeft

        pts(1).X = lamdCXLeft
        pts(1).Y = lamdCYLeft

        pts(2).X = lamdBXRight
        pts(2).Y = lamdBYRight

        Dim arrowPath As New System.Drawing.Drawing2D.GraphicsPath(System.Drawing.Drawing2D.FillMode.Alternate)
        arrowPath.StartFigure()
        arrowPath.AddLines(pts)
        ' Outline form: a line from the base start to the tip, plus the two open sides drawn with
        ' tpen.
        If Not filled Then
            'draw foundation
            DrawLineDevice(gr, pen, lamdOpLeft, lamdOpY, lamdCXLeft, lamdCYLeft)

            gr.DrawPath(tpen, arrowPath)
        ElseIf filled = drawLines Then
            ' drawLines never changes, so this branch runs for every filled symbol. It draws the
            ' shaft to the back edge, then fills the closed triangle and outlines it.
            DrawLineDevice(gr, pen, lamdOpLeft, lamdOpY, lamdOpRight, lamdCYRight)
            arrowPath.CloseFigure()
            gr.FillPath(tBrush, arrowPath)
            gr.DrawPath(tpen, arrowPath)
        End If
        'restore translation
        myMatrix.RotateAt(CSng(angle), foundation)


        ' The matrix has been rotated back to identity, within float rounding, before it is
        ' assigned.
        gr.Transform = myMatrix
        myMatrix.Dispose()
        arrowPath.Dispose()
    End Sub

    ''' <summary>
    ''' Alpha is always 255 in the result. Example: (10, 200, 255) becomes (245, 55, 0).
    ''' </summary>
    Function InvertColor(ByVal col As Color) As Color
        Return Color.FromArgb(255 - col.R, 255 - col.G, 255 - col.B)
    End Function
End Module
