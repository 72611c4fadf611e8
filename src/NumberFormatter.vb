''' <summary>
''' Number formatting, rounding, angle conversion and the small root finders the model uses.
''' </summary>
Public Module NumberFormatter

    Public Delegate Function ScalarFunction(x As Double) As Double

    Private ReadOnly _random As New Random()

    ''' <summary>
    ''' The value with the given number of decimals, in the current culture.
    ''' </summary>
    Public Function FormatValue(value As Double, decimals As Integer) As String
        Return value.ToString("F" & Math.Max(0, decimals))
    End Function

    Public Function FormatDecimals(value As Double, decimals As Integer) As String
        Return FormatValue(value, decimals)
    End Function

    Public Function RoundOffString(value As Double, decimals As Integer) As String
        Return FormatValue(value, decimals)
    End Function

    Public Function RadToDeg(angle As Double) As Double
        Return angle * 180 / Math.PI
    End Function

    Public Function ToDegrees(angle As Double) As Double
        Return RadToDeg(angle)
    End Function

    Public Function DegToRad(angle As Double) As Double
        Return angle * Math.PI / 180
    End Function

    Public Function ToRadians(angle As Double) As Double
        Return DegToRad(angle)
    End Function

    ''' <summary>
    ''' The largest multiple of stepSize that is not above value.
    ''' </summary>
    Public Function FloorMultiple(value As Double, stepSize As Double) As Double
        Return Math.Floor(value / stepSize) * stepSize
    End Function

    ''' <summary>
    ''' The multiple of stepSize nearest to value (the snap grid).
    ''' </summary>
    Public Function RoundToMultiple(value As Double, stepSize As Double) As Double
        If stepSize = 0 Then Return value
        Return Math.Round(value / stepSize) * stepSize
    End Function

    ''' <summary>
    ''' Cuts value to the given number of decimals without rounding.
    ''' </summary>
    Public Function TruncateDecimal(value As Double, decimals As Integer) As Double
        Dim factor As Double = 10 ^ decimals
        Return Math.Truncate(value * factor) / factor
    End Function

    ''' <summary>
    ''' A random number from low to high; whole numbers only when wholeNumbers is True.
    ''' </summary>
    Public Function RandomNumber(low As Double, high As Double, wholeNumbers As Boolean) As Double
        If wholeNumbers Then Return _random.Next(CInt(low), CInt(high) + 1)
        Return low + _random.NextDouble() * (high - low)
    End Function

    ''' <summary>
    ''' Non-zero is True.
    ''' </summary>
    Public Function ToFlag(value As Byte) As Boolean
        Return value <> 0
    End Function

    ''' <summary>
    ''' 1 for True and 0 for False, as the model file stores flags.
    ''' </summary>
    Public Function FlagToInt(flag As Boolean) As Integer
        Return If(flag, 1, 0)
    End Function

    ''' <summary>
    ''' Rounds value to the given number of decimals.
    ''' </summary>
    Public Function RoundTo(value As Double, decimals As Integer) As Double
        Return Math.Round(value, decimals)
    End Function

    ''' <summary>
    ''' The two roots of a.x² + b.x + c, NaN where there is none; with a = 0 the one root of the
    ''' line comes first.
    ''' </summary>
    Public Function QuadraticRoots(a As Double, b As Double, c As Double) As Double()
        Dim roots() As Double = {Double.NaN, Double.NaN}
        If a = 0 Then
            If b <> 0 Then roots(0) = -c / b
            Return roots
        End If
        Dim discriminant As Double = b * b - 4 * a * c
        If discriminant < 0 Then Return roots
        roots(0) = (-b - Math.Sqrt(discriminant)) / (2 * a)
        roots(1) = (-b + Math.Sqrt(discriminant)) / (2 * a)
        Return roots
    End Function

    ''' <summary>
    ''' The roots of fn between low and high: the range is cut into divisions parts and every
    ''' part whose ends differ in sign is halved up to iterations times. Nothing when there is none.
    ''' </summary>
    Public Function FindRoots(fn As ScalarFunction, low As Double, high As Double, divisions As Integer, iterations As Integer) As Double()
        Dim roots As New List(Of Double)
        Dim width As Double = (high - low) / divisions
        For i As Integer = 0 To divisions - 1
            Dim a As Double = low + i * width
            Dim b As Double = a + width
            Dim fa As Double = fn(a)
            Dim fb As Double = fn(b)
            If fa = 0 Then
                roots.Add(a)
            ElseIf fa * fb < 0 Then
                For k As Integer = 1 To iterations
                    Dim m As Double = (a + b) / 2
                    Dim fm As Double = fn(m)
                    If fa * fm <= 0 Then
                        b = m
                    Else
                        a = m : fa = fm
                    End If
                    If b - a < 0.000000000001 * (high - low) Then Exit For
                Next
                roots.Add((a + b) / 2)
            End If
        Next
        If fn(high) = 0 Then roots.Add(high)
        If roots.Count = 0 Then Return Nothing
        Return roots.ToArray()
    End Function

End Module
