''' <summary>
''' Plane points and the small geometry the model, the renderer and the result tables share.
''' </summary>
Public Module MathGeometry

    <Serializable()>
    Public Structure TwoDPoint
        Public X As Double
        Public Y As Double

        Public Sub New(x As Double, y As Double)
            Me.X = x
            Me.Y = y
        End Sub

        Public Shared Widening Operator CType(p As TwoDPoint) As PointF
            Return New PointF(CSng(p.X), CSng(p.Y))
        End Operator

        Public Shared Widening Operator CType(p As PointF) As TwoDPoint
            Return New TwoDPoint(p.X, p.Y)
        End Operator
    End Structure

    Public Function Distance(p As TwoDPoint, q As TwoDPoint) As Double
        Return Math.Sqrt((q.X - p.X) ^ 2 + (q.Y - p.Y) ^ 2)
    End Function

    Public Function Distance(p As PointF, q As PointF) As Double
        Return Distance(CType(p, TwoDPoint), CType(q, TwoDPoint))
    End Function

    ''' <summary>
    ''' Turns p counter-clockwise about the origin by angle radians.
    ''' </summary>
    Public Function RotatePoint(p As TwoDPoint, angle As Double) As TwoDPoint
        Return New TwoDPoint(p.X * Math.Cos(angle) - p.Y * Math.Sin(angle), p.X * Math.Sin(angle) + p.Y * Math.Cos(angle))
    End Function

    ''' <summary>
    ''' Total of a load varying linearly from q1 to q2 over length L.
    ''' </summary>
    Public Function TrapezoidalResultant(q1 As Double, q2 As Double, L As Double) As Double
        Return (q1 + q2) * L / 2
    End Function

    ''' <summary>
    ''' Distance of that total from the q1 end. A load whose total is zero gives L / 2.
    ''' </summary>
    Public Function TrapezoidalCentroid(q1 As Double, q2 As Double, L As Double) As Double
        If q1 + q2 = 0 Then Return L / 2
        Return L * (q1 + 2 * q2) / (3 * (q1 + q2))
    End Function

End Module
