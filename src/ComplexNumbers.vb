''' <summary>
''' Defines a complex-number value type with arithmetic and comparison operators, conversions to and
''' from Double, polar helpers and a text form. Each operator builds a new value from the operands'
''' Real and Imaginary fields, so calls share no state. The power operator uses Argument for the
''' base's angle.
''' </summary>
Friend Module ComplexNumbers

    Partial Public Structure ComplexNumber
        'Комплексные числа, которыми оперирует мат.часть
        Public Real As Double
        Public Imaginary As Double

        Public Sub New(ByVal aa As Double, ByVal bb As Double)
            Real = aa
            Imaginary = bb
        End Sub

        Public Shared Widening Operator CType(ByVal a As Double) As ComplexNumber
            Return New ComplexNumber(a, 0)
        End Operator

        ''' <summary>
        ''' This explicit conversion keeps only Real and drops Imaginary, so converting 3+4i gives
        ''' 3.
        ''' </summary>
        Public Shared Narrowing Operator CType(ByVal a As ComplexNumber) As Double
            Return a.Real
        End Operator

        Public Shared Operator +(ByVal a As ComplexNumber, ByVal b As ComplexNumber) As ComplexNumber
            Dim c As ComplexNumber
            c.Real = a.Real + b.Real
            c.Imaginary = a.Imaginary + b.Imaginary
            Return c
        End Operator

        Public Shared Operator -(ByVal a As ComplexNumber, ByVal b As ComplexNumber) As ComplexNumber
            Dim c As ComplexNumber
            c.Real = a.Real - b.Real
            c.Imaginary = a.Imaginary - b.Imaginary
            Return c
        End Operator

        Public Shared Operator *(ByVal a As ComplexNumber, ByVal b As ComplexNumber) As ComplexNumber
            Dim c As ComplexNumber
            c.Real = a.Real * b.Real - a.Imaginary * b.Imaginary
            c.Imaginary = a.Real * b.Imaginary + a.Imaginary * b.Real
            Return c
        End Operator

        Public Shared Operator /(ByVal a As ComplexNumber, ByVal b As ComplexNumber) As ComplexNumber
            Dim z As Double = a.Real, y As Double = a.Imaginary
            Dim x As Double = b.Real, w As Double = b.Imaginary
            Dim dyx, dxy, m1, m2 As Double
            Dim res As ComplexNumber

            ' Divides through by the larger of the divisor's two parts, so the squares of the
            ' parts are never formed directly. For (1+2i)/(3+4i), |3| < |4| picks the second
            ' branch: dxy = 0.75 and m2 = 6.25, giving 0.44+0.08i.
            If w <> 0 Then
                dxy = x / w
                m2 = w + x * dxy
            End If
            If x <> 0 Then
                dyx = w / x
                m1 = x + w * dyx
            End If
            ' For a zero divisor neither ratio is set, so m1 stays 0 and the result follows Double
            ' rules to NaN or infinity.
            If (System.Math.Abs(x) >= Math.Abs(w)) Then
                res.Real = (z + y * dyx) / m1
                res.Imaginary = (y - z * dyx) / m1
            Else
                res.Real = (y + z * dxy) / m2
                res.Imaginary = (-z + y * dxy) / m2
            End If
            Return res
        End Operator

        Public Shared Operator ^(ByVal a As ComplexNumber, ByVal b As ComplexNumber) As ComplexNumber
            Dim y As Double = a.Real 'Re(a)
            Dim x As Double = a.Imaginary 'Im(a)
            Dim p As Double = b.Real 'Re(b)
            Dim q As Double = b.Imaginary 'Im(b)
            Dim ab As Double = a.Argument()
            ' Computes a^b as |a|^p·e^(-q·arg a) at angle p·arg a + q·ln|a|, raising the squared
            ' modulus to p/2. Here y holds the real part and x the imaginary part. For i^2, ab =
            ' pi/2, max_f = 1 and f_a = pi, giving -1 with a tiny rounding residue in Imaginary.
            Dim max_f As Double = Math.Pow(Math.Pow(y, 2) + Math.Pow(x, 2), p / 2) * Math.Exp(-q * ab)
            Dim f_a As Double = p * ab + (1 / 2) * q * Math.Log(Math.Pow(y, 2) + Math.Pow(x, 2))
            Dim ff As ComplexNumber
            ff.Real = max_f * Math.Cos(f_a)
            ff.Imaginary = max_f * Math.Sin(f_a)
            Return ff
        End Operator

        Public Shared Operator =(ByVal a As ComplexNumber, ByVal b As ComplexNumber) As Boolean
            ' Double.Equals treats NaN as equal to NaN, so a value holding NaN equals itself.
            If a.Real.Equals(b.Real) And a.Imaginary.Equals(b.Imaginary) Then Return True Else Return False
        End Operator

        Public Shared Operator <>(ByVal a As ComplexNumber, ByVal b As ComplexNumber) As Boolean
            If a.Real.Equals(b.Real) And a.Imaginary.Equals(b.Imaginary) Then Return False Else Return True
        End Operator

        ''' <summary>
        ''' Angle from the positive real axis, in radians (-pi to pi).
        ''' </summary>
        Public Function Argument() As Double
            Return Math.Atan2(Imaginary, Real)
        End Function

        Public Function Modulus() As Double
            Return Math.Sqrt(Real * Real + Imaginary * Imaginary)
        End Function

        Public Overrides Function ToString() As String
            Dim a As Double = Me.Real
            Dim b As Double = Me.Imaginary
            ' Str puts a leading space before a non-negative number, so 3-4i prints as "( 3 -4i)".
            Dim s As String = "(" + Str(a)
            ' A NaN imaginary part passes only the IsNaN test, so it prints with a plus sign.
            If b > 0 OrElse Double.IsNaN(b) Then s += " +" & b & "i)"
            If b = 0 Then s += ")"
            If b < 0 Then s += " -" & Math.Abs(b) & "i)"
            Return s
        End Function
    End Structure

End Module
