Namespace MathMatrix

    ''' <summary>
    ''' Dense matrix of Doubles, indexed from 0 by Item(row, col). New(n, -1) makes an n by n zero
    ''' matrix. Serializable so that DeepCopy can copy a model that holds results.
    ''' </summary>
    <Serializable()>
    Public Class Matrix1
        ''' <summary>
        ''' The array reference is fixed at construction, but its entries change through Item,
        ''' Solve's result and the operators.
        ''' </summary>
        Private ReadOnly _values(,) As Double

        Public Sub New(rows As Integer, cols As Integer)
            ' A column count of -1 asks for a square matrix, so New(3, -1) gives 3 by 3.
            If cols = -1 Then cols = rows
            ' ReDim takes upper bounds, hence each size minus one; a size of 0 gives an empty
            ' dimension.
            ReDim _values(rows - 1, cols - 1)
        End Sub

        ''' <summary>
        ''' Indexes are 0-based, unlike Submatrix; an index outside the bounds throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Default Public Property Item(row As Integer, col As Integer) As Double
            Get
                Return _values(row, col)
            End Get
            Set(value As Double)
                _values(row, col) = value
            End Set
        End Property

        Public ReadOnly Property Rows As Integer
            Get
                Return _values.GetLength(0)
            End Get
        End Property

        Public ReadOnly Property Cols As Integer
            Get
                Return _values.GetLength(1)
            End Get
        End Property

        ''' <summary>
        ''' Rows r1 to r2 and columns c1 to c2, 1-based and inclusive. r2 = r1 - 1 gives no rows.
        ''' </summary>
        Public Function Submatrix(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Matrix1
            ' Result indexes are 0-based while r1 and c1 are 1-based, so Submatrix(2, 1, 3, 2)
            ' copies array rows 1 and 2, columns 0 and 1.
            Dim result As New Matrix1(r2 - r1 + 1, c2 - c1 + 1)
            For r As Integer = 0 To r2 - r1
                For c As Integer = 0 To c2 - c1
                    result._values(r, c) = _values(r1 - 1 + r, c1 - 1 + c)
                Next
            Next
            Return result
        End Function

        Public Function Transpose() As Matrix1
            ' Rows and Cols swap, so a 2 by 3 matrix gives 3 by 2.
            Dim result As New Matrix1(Cols, Rows)
            For r As Integer = 0 To Rows - 1
                For c As Integer = 0 To Cols - 1
                    result._values(c, r) = _values(r, c)
                Next
            Next
            Return result
        End Function

        ''' <summary>
        ''' Solves Me.x = b by Gaussian elimination with partial pivoting. Throws
        ''' InvalidOperationException when the matrix is singular.
        ''' </summary>
        Public Function Solve(b As Matrix1) As Matrix1
            Dim n As Integer = Rows
            ' Elimination runs on clones, so Me and b keep their values; b must have at least n
            ' rows, and Me is treated as n by n.
            Dim a(,) As Double = CType(_values.Clone(), Double(,))
            Dim x As New Matrix1(n, b.Cols)
            Dim rhs(,) As Double = CType(b._values.Clone(), Double(,))
            ' The singular test is relative to the largest absolute entry: with largest 1e6, a
            ' pivot of 1e-6 or less throws. An all-zero matrix throws at the first column.
            Dim largest As Double = 0
            For Each v As Double In a
                largest = Math.Max(largest, Math.Abs(v))
            Next
            For col As Integer = 0 To n - 1
                ' The row at or below the diagonal with the largest absolute value in this column
                ' becomes the pivot, which limits round-off growth.
                Dim pivot As Integer = col
                For r As Integer = col + 1 To n - 1
                    If Math.Abs(a(r, col)) > Math.Abs(a(pivot, col)) Then pivot = r
                Next
                If Math.Abs(a(pivot, col)) <= largest * 0.000000000001 Then Throw New InvalidOperationException("Singular matrix")
                ' Rows of a and rhs swap together, so each equation keeps its own right-hand side.
                If pivot <> col Then
                    For c As Integer = 0 To n - 1
                        Dim t As Double = a(col, c) : a(col, c) = a(pivot, c) : a(pivot, c) = t
                    Next
                    For c As Integer = 0 To b.Cols - 1
                        Dim t As Double = rhs(col, c) : rhs(col, c) = rhs(pivot, c) : rhs(pivot, c) = t
                    Next
                End If
                For r As Integer = col + 1 To n - 1
                    Dim f As Double = a(r, col) / a(col, col)
                    ' A zero factor leaves the row unchanged, so the updates are skipped.
                    If f = 0 Then Continue For
                    ' Columns left of col are already zero in these rows, so the update starts at
                    ' col.
                    For c As Integer = col To n - 1
                        a(r, c) -= f * a(col, c)
                    Next
                    For c As Integer = 0 To b.Cols - 1
                        rhs(r, c) -= f * rhs(col, c)
                    Next
                Next
            Next
            ' Back substitution, last row first, solves each column of b separately against the
            ' upper triangle left in a.
            For c As Integer = 0 To b.Cols - 1
                For r As Integer = n - 1 To 0 Step -1
                    Dim s As Double = rhs(r, c)
                    For k As Integer = r + 1 To n - 1
                        s -= a(r, k) * x._values(k, c)
                    Next
                    x._values(r, c) = s / a(r, r)
                Next
            Next
            Return x
        End Function

        Public Shared Operator +(a As Matrix1, b As Matrix1) As Matrix1
            ' The result takes a's size; b is read at the same indexes, so a smaller b throws.
            Dim result As New Matrix1(a.Rows, a.Cols)
            For r As Integer = 0 To a.Rows - 1
                For c As Integer = 0 To a.Cols - 1
                    result._values(r, c) = a._values(r, c) + b._values(r, c)
                Next
            Next
            Return result
        End Operator

        Public Shared Operator -(a As Matrix1, b As Matrix1) As Matrix1
            Dim result As New Matrix1(a.Rows, a.Cols)
            For r As Integer = 0 To a.Rows - 1
                For c As Integer = 0 To a.Cols - 1
                    result._values(r, c) = a._values(r, c) - b._values(r, c)
                Next
            Next
            Return result
        End Operator

        Public Shared Operator *(a As Matrix1, b As Matrix1) As Matrix1
            ' The result is a.Rows by b.Cols, and k runs over a.Cols, so b needs at least a.Cols
            ' rows.
            Dim result As New Matrix1(a.Rows, b.Cols)
            For r As Integer = 0 To a.Rows - 1
                For c As Integer = 0 To b.Cols - 1
                    Dim s As Double = 0
                    For k As Integer = 0 To a.Cols - 1
                        s += a._values(r, k) * b._values(k, c)
                    Next
                    result._values(r, c) = s
                Next
            Next
            Return result
        End Operator
    End Class

End Namespace
