''' <summary>
''' Tests the statistics code: a regression on exactly generated data must return its coefficients,
''' and MatLib.Inv must add a ridge to the diagonal of a singular matrix, report it through its
''' ByRef correction argument and leave an invertible matrix uncorrected.
''' </summary>
Public Class MatLibTests

    <Fact>
    Public Sub RegressionRecoversKnownCoefficients()
        ' y = 1 + 2x + 3m + 0.5xm exactly, so least squares must give these coefficients back.
        Dim x() As Double = {1, 2, 3, 4, 5, 6, 7, 8}
        ' These moderator values are not a linear function of x, so the columns 1, x, m and xm are
        ' independent and the fit is unique.
        Dim mo() As Double = {2, 1, 4, 3, 6, 5, 8, 9}
        OnUi(Sub()
                 ' The regression works on shared globals, so it runs on the UI thread like the
                 ' form tests.
                 Variable.NumberOfCases = x.Length
                 Var = New Variable() {New Variable("y", 0, 8, 0), New Variable("x", 0, 8, 0), New Variable("m", 0, 8, 0), New Variable("xm", 0, 8, 0)}
                 For i As Integer = 0 To x.Length - 1
                     Var(0)(i) = 1 + 2 * x(i) + 3 * mo(i) + 0.5 * x(i) * mo(i)
                     Var(1)(i) = x(i)
                     Var(2)(i) = mo(i)
                     Var(3)(i) = x(i) * mo(i)
                 Next
                 Var(2).Measure = VARIABLEMEASURE_SCALE
                 DependentIndex = 0 : IndependentIndex = 1 : ModeratorIndex = 2
                 InteractionIndex = New Integer() {3}
                 CovariateIndex = Nothing
                 ' Four slots, 0 to 3: intercept, x, m and xm, in the order of the expected values
                 ' below.
                 ReDim RegressionValue(3)
                 ComputeMeansAndSums()
                 DoInitialStatisticalComputations()
                 Dim expected() As Double = {1, 2, 3, 0.5}
                 For k As Integer = 0 To 3
                     ' Compared to 6 decimal places.
                     Assert.Equal(expected(k), RegressionValue(k), 6)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub InvOfSingularMatrixAddsRidge()
        ' The second row is twice the first, so the determinant is 1 * 4 - 2 * 2 = 0.
        Dim a(,) As Double = {{1, 2}, {2, 4}}
        Dim correction As Double = 0
        Dim inverse(,) As Double = MatLib.Inv(a, correction)
        Assert.True(correction > 0)
        ' The result inverts the matrix with the ridge on its diagonal.
        Dim adjusted(,) As Double = {{1 + correction, 2}, {2, 4 + correction}}
        Dim product(,) As Double = MatLib.Multiply(adjusted, inverse)
        For i As Integer = 0 To 1
            For j As Integer = 0 To 1
                Assert.False(Double.IsNaN(inverse(i, j)) Or Double.IsInfinity(inverse(i, j)))
                Assert.Equal(If(i = j, 1.0, 0.0), product(i, j), 6)
            Next
        Next
        correction = 0
        ' The determinant is 2 * 1 - 1 * 1 = 1, so no ridge is needed and correction stays 0.
        MatLib.Inv(New Double(,) {{2, 1}, {1, 1}}, correction)
        Assert.Equal(0.0, correction)
    End Sub

End Class
