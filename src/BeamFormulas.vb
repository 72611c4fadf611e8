''' <summary>
''' Internal forces and the deflected shape along one element, from its end results and its
''' linearly varying load. The loads qx, qy are per unit length in global directions at the I and J
''' ends; xPart and yPart are the global offsets of the point at distance x from I (x.cos a and
''' x.sin a), so the local axial load times x is qx.xPart + qy.yPart and the local transverse load
''' times x is qy.xPart - qx.yPart.
''' </summary>
Public Module BeamFormulas

    ''' <summary>
    ''' Axial force at x: N_I + p_I.x + (p_J - p_I).x²/(2L), with N_I the axial end force at I.
    ''' </summary>
    Public Function AxialForceAt(axialI As Double, qxI As Double, qxJ As Double, qyI As Double, qyJ As Double, xPart As Double, yPart As Double, length As Double, x As Double) As Double
        Dim loadI As Double = qxI * xPart + qyI * yPart
        Dim loadStep As Double = (qxJ - qxI) * xPart + (qyJ - qyI) * yPart
        Return axialI + loadI + loadStep * x / (2 * length)
    End Function

    ''' <summary>
    ''' Shear at x: V_I + q_I.x + (q_J - q_I).x²/(2L), with V_I the transverse end force at I.
    ''' </summary>
    Public Function ShearForceAt(shearI As Double, qxI As Double, qxJ As Double, qyI As Double, qyJ As Double, xPart As Double, yPart As Double, length As Double, x As Double) As Double
        Dim loadI As Double = qyI * xPart - qxI * yPart
        Dim loadStep As Double = (qyJ - qyI) * xPart - (qxJ - qxI) * yPart
        Return shearI + loadI + loadStep * x / (2 * length)
    End Function

    ''' <summary>
    ''' Moment at x: M_I - V_I.x - q_I.x²/2 - (q_J - q_I).x³/(6L). It gives M_I at 0 and minus the
    ''' end moment at J at L, as GetMomentAt does.
    ''' </summary>
    Public Function MomentAt(momentI As Double, shearI As Double, qxI As Double, qxJ As Double, qyI As Double, qyJ As Double, xPart As Double, yPart As Double, length As Double, x As Double) As Double
        Dim loadI As Double = qyI * xPart - qxI * yPart
        Dim loadStep As Double = (qyJ - qyI) * xPart - (qxJ - qxI) * yPart
        Return momentI - shearI * x - loadI * x / 2 - loadStep * x ^ 2 / (6 * length)
    End Function

    ''' <summary>
    ''' Local displacement (u along the element, v across it) at x. Global end displacements and
    ''' loads are turned into local ones here. v is the cubic through the end values and rotations
    ''' plus the deflection of the element fixed at both ends under its load (EI.v'''' = q); u is
    ''' linear between the ends plus the fixed-fixed response to the axial load (EA.u'' = -p).
    ''' </summary>
    Public Function ComputeNodeDisplacement(EA As Double, EI As Double, x As Double, dx As Double, dy As Double, length As Double, dispI As MathGeometry.TwoDPoint, dispJ As MathGeometry.TwoDPoint, rotationI As Double, rotationJ As Double, loadI As MathGeometry.TwoDPoint, loadJ As MathGeometry.TwoDPoint) As MathGeometry.TwoDPoint
        Dim c As Double = dx / length
        Dim s As Double = dy / length
        Dim L As Double = length

        Dim uI As Double = c * dispI.X + s * dispI.Y
        Dim vI As Double = -s * dispI.X + c * dispI.Y
        Dim uJ As Double = c * dispJ.X + s * dispJ.Y
        Dim vJ As Double = -s * dispJ.X + c * dispJ.Y
        Dim pI As Double = c * loadI.X + s * loadI.Y
        Dim qI As Double = -s * loadI.X + c * loadI.Y
        Dim pJ As Double = c * loadJ.X + s * loadJ.Y
        Dim qJ As Double = -s * loadJ.X + c * loadJ.Y

        Dim r As Double = x / L
        Dim v As Double = (1 - 3 * r ^ 2 + 2 * r ^ 3) * vI + (x - 2 * x * r + x * r ^ 2) * rotationI _
            + (3 * r ^ 2 - 2 * r ^ 3) * vJ + (x * r ^ 2 - x * r) * rotationJ
        If qI <> 0 OrElse qJ <> 0 Then
            v += (qI * (3 * L ^ 3 * x ^ 2 - 7 * L ^ 2 * x ^ 3 + 5 * L * x ^ 4 - x ^ 5) _
                + qJ * (2 * L ^ 3 * x ^ 2 - 3 * L ^ 2 * x ^ 3 + x ^ 5)) / (120 * EI * L)
        End If

        Dim u As Double = uI + (uJ - uI) * r
        If pI <> 0 OrElse pJ <> 0 Then
            u += (pI * (2 * L ^ 2 * x - 3 * L * x ^ 2 + x ^ 3) + pJ * (L ^ 2 * x - x ^ 3)) / (6 * EA * L)
        End If

        Return New MathGeometry.TwoDPoint(u, v)
    End Function

End Module
