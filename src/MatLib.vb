Namespace Interaction
''' <summary>
''' The matrix routines modStats uses for the regression. Matrices are zero-based Double(,) arrays.
''' </summary>
Module MatLib

    ''' <summary>
    ''' Builds T with A's bounds swapped, so an m-by-n array gives an n-by-m result, and element (i,
    ''' j) moves to (j, i).
    ''' </summary>
    Public Function Transpose(ByVal A(,) As Double) As Double(,)
        Dim i, j As Integer
        Dim T(A.GetUpperBound(1), A.GetUpperBound(0)) As Double
        For i = 0 To A.GetUpperBound(0)
            For j = 0 To A.GetUpperBound(1)
                T(j, i) = A(i, j)
            Next j
        Next i
        Return T
    End Function

    ''' <summary>
    ''' P takes A's row count and B's column count, and k runs over A's columns, so B needs at least
    ''' that many rows or the indexing throws; a 2x3 times a 3x1 gives a 2x1.
    ''' </summary>
    Public Function Multiply(ByVal A(,) As Double, ByVal B(,) As Double) As Double(,)
        Dim i, j, k As Integer
        Dim P(A.GetUpperBound(0), B.GetUpperBound(1)) As Double
        For i = 0 To A.GetUpperBound(0)
            For j = 0 To B.GetUpperBound(1)
                For k = 0 To A.GetUpperBound(1)
                    P(i, j) += A(i, k) * B(k, j)
                Next k
            Next j
        Next i
        Return P
    End Function

    ''' <summary>
    ''' The result's shape comes from A, and B is read at the same indices, so B must be at least as
    ''' large as A.
    ''' </summary>
    Public Function Subtract(ByVal A(,) As Double, ByVal B(,) As Double) As Double(,)
        Dim i, j As Integer
        Dim D(A.GetUpperBound(0), A.GetUpperBound(1)) As Double
        For i = 0 To A.GetUpperBound(0)
            For j = 0 To A.GetUpperBound(1)
                D(i, j) = A(i, j) - B(i, j)
            Next j
        Next i
        Return D
    End Function

    Public Function ScalarMultiply(ByVal s As Double, ByVal A(,) As Double) As Double(,)
        Dim i, j As Integer
        Dim P(A.GetUpperBound(0), A.GetUpperBound(1)) As Double
        For i = 0 To A.GetUpperBound(0)
            For j = 0 To A.GetUpperBound(1)
                P(i, j) = s * A(i, j)
            Next j
        Next i
        Return P
    End Function

    ''' <summary>
    ''' Gauss-Jordan inversion with partial pivoting. A singular (or numerically singular) matrix
    ''' gets the smallest ridge on its diagonal, growing tenfold from a tiny start, that lets it
    ''' invert; Correction returns that ridge, or 0 when none was needed.
    ''' </summary>
    Public Function Inv(ByVal A(,) As Double, ByRef Correction As Double) As Double(,)
        Dim n As Integer = A.GetLength(0)
        Dim W(,), R(,) As Double
        Dim i, j, k, p As Integer
        Dim scale, ridge, f As Double
        Dim singular As Boolean

        ' scale is the largest absolute entry of A; the pivot tolerance and the first ridge are
        ' both taken relative to it, so they follow the magnitude of A.
        For i = 0 To n - 1
            For j = 0 To n - 1
                scale = Math.Max(scale, Math.Abs(A(i, j)))
            Next j
        Next i
        ' With scale 0 the first ridge would also be 0 and no attempt could succeed; scale 1 gives
        ' a tolerance of 1e-12 and a first ridge of 1e-10.
        If scale = 0.0 Then scale = 1.0

        Do
            ' Each attempt starts again from A plus the current ridge, with R reset to the
            ' identity, because a failed attempt leaves both partly reduced.
            ReDim W(n - 1, n - 1)
            ReDim R(n - 1, n - 1)
            For i = 0 To n - 1
                For j = 0 To n - 1
                    W(i, j) = A(i, j)
                Next j
                W(i, i) += ridge
                R(i, i) = 1.0
            Next i
            singular = False
            For k = 0 To n - 1
                'pick the largest pivot in column k
                p = k
                For i = k + 1 To n - 1
                    If Math.Abs(W(i, k)) > Math.Abs(W(p, k)) Then p = i
                Next i
                ' Abandoning the column at once also avoids the division by a near-zero pivot
                ' below.
                If Math.Abs(W(p, k)) <= scale * 0.000000000001 Then
                    singular = True
                    Exit For
                End If
                For j = 0 To n - 1
                    f = W(k, j) : W(k, j) = W(p, j) : W(p, j) = f
                    f = R(k, j) : R(k, j) = R(p, j) : R(p, j) = f
                Next j
                f = W(k, k)
                For j = 0 To n - 1
                    W(k, j) /= f
                    R(k, j) /= f
                Next j
                For i = 0 To n - 1
                    If i <> k And W(i, k) <> 0.0 Then
                        f = W(i, k)
                        For j = 0 To n - 1
                            W(i, j) -= f * W(k, j)
                            R(i, j) -= f * R(k, j)
                        Next j
                    End If
                Next i
            Next k
            If Not singular Then Exit Do
            ' Example: A = [[1,1],[1,1]] has scale 1; the first pass finds a zero second pivot,
            ' the ridge becomes 1e-10, the second pivot is then about 2e-10, which passes the
            ' 1e-12 test, and Correction is 1e-10.
            If ridge = 0.0 Then ridge = scale * 0.0000000001 Else ridge *= 10.0
        Loop

        Correction = ridge
        Return R
    End Function

End Module
End Namespace
