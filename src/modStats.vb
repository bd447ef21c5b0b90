Namespace Interaction
Module modStats

    Public StartTime As DateTime
    Dim SS() As Double
    Dim SSwithoutIntTerm() As Double
    Dim B(,) As Double
    Dim MSE As Double
    Dim StandardErrors() As Double
    Dim SB(,) As Double

    ''' <summary>
    ''' This must run before GenerateOutput. It fills SS, SSwithoutIntTerm, B, MSE, StandardErrors
    ''' and SB, which GenerateOutput reads without checking.
    ''' </summary>
    Public Sub DoInitialStatisticalComputations()

        SB = GetCovarianceMatrixOfRegressionCoefficients(StandardErrors, SS, MSE, Variable.NumberOfCases, B)

    End Sub

    ''' <summary>
    ''' After this reset, GenerateOutput cannot run until DoInitialStatisticalComputations has
    ''' refilled the module state. Assigning Nothing to MSE sets it to 0.
    ''' </summary>
    Public Sub ResetAllGlobalVariables()

        Var = Nothing
        VarTemp = Nothing
        DependentIndex = 0
        IndependentIndex = 0
        ModeratorIndex = 0
        InteractionIndex = Nothing
        DummyIndex = Nothing
        CovariateIndex = Nothing
        RegressionValue = Nothing
        UseScale = False

        SS = Nothing
        SSwithoutIntTerm = Nothing
        B = Nothing
        MSE = Nothing
        StandardErrors = Nothing
        SB = Nothing

    End Sub

    Public Sub GenerateOutput()

        ' Lets pending window messages run before the long report build.
        System.Windows.Forms.Application.DoEvents()

        Dim i, df, CurrentRegressor, regressorIndex As Integer
        Dim lowerBound, upperBound As Double
        Dim StatsOutput As String
        Dim Span As TimeSpan
        Dim ElapsedTime As String
        Dim t, pValue, sset, tdist, slope, intercept, ModeratorValue As Double
        Dim R, RSquare, RSquareAdj, RSquareWithoutInteraction, OneMinusRSquare As Double
        Dim PredictorCount, PredictorCountStar, MeanSquareRegression, dfReg, dfResid, F, Sig, SE As Double
        Dim f2, lambda, F_Critical, NonCentralF, ObservedPower, Beta As Double
        Dim varB1, covB1B3, varB3, bX1, bLast As Double
        Dim CorMatBeforeComputations(,) As Double
        ' GetSS fills the array in the order SSE, SSR, SST, n.
        Dim SSResid As Double = SS(0)
        Dim SSReg As Double = SS(1)
        Dim SSTotal As Double = SS(2)
        Dim ValidCaseCount As Double = SS(3)

        RSquare = SSReg / SSTotal
        ' The reduced model's R² is used here, so the difference reported below is the R² gained
        ' by adding the interaction term(s).
        RSquareWithoutInteraction = SSwithoutIntTerm(1) / SSwithoutIntTerm(2)
        R = Math.Sqrt(RSquare)
        OneMinusRSquare = 1.0 - RSquare
        PredictorCount = GetPredictorCount()
        PredictorCountStar = GetPredictorCountStar()
        ' Adjusted R² = R² − (1 − R²)·p / (n − p*). With R² = 0.30, p = 3, n = 50 and p* = 4 this
        ' gives 0.30 − 0.70·3/46 ≈ 0.2543.
        RSquareAdj = RSquare - (1.0 - RSquare) * PredictorCount / (ValidCaseCount - PredictorCountStar)
        MeanSquareRegression = GetMeanSquareRegression(SSReg, PredictorCount)
        dfReg = PredictorCount
        dfResid = ValidCaseCount - PredictorCountStar
        F = MeanSquareRegression / MSE
        Sig = GetPval(F, dfReg, dfResid)
        ' Flooring at 1E-9 keeps a p of zero out of the report. It prints as 0.000000001 once cut
        ' to 11 characters.
        If Sig < 0.000000001 Then Sig = 0.000000001
        SE = GetStandardErrorOfTheEstimate(MSE)
        CorMatBeforeComputations = GetCorrelationMatrix(ValidCaseCount)
        ' Because of the one-step offset in SB, SB(0, 0) is var(B1). B3, the interaction term, is
        ' the last column of X (after any covariates), so its variance and its covariance with B1
        ' sit in SB's last row and column.
        varB1 = SB(0, 0)
        covB1B3 = SB(0, SB.GetUpperBound(0))
        varB3 = SB(SB.GetUpperBound(0), SB.GetUpperBound(0))
        bX1 = RegressionValue(1)
        bLast = RegressionValue(RegressionValue.Length - 1)

        ' ******************* Post Hoc Power Analysis for F Test
        f2 = RSquare / OneMinusRSquare
        ' f² = R² / (1 − R²) and λ = f²·N. With R² = 0.2 and N = 100, f² = 0.25 and λ = 25.
        lambda = f2 * ValidCaseCount
        ' The observed significance, not a fixed alpha, sets the critical F, so the power follows
        ' the significance floor set above.
        F_Critical = GetFcritical(dfReg, dfResid, Sig)
        NonCentralF = GetNonCentralF(dfReg, dfResid, lambda, F_Critical)
        ObservedPower = GetAreaUnderNormalCurve(NonCentralF)
        Beta = 1.0 - ObservedPower

        ' ******************* Generate Model Summary Section of Output
        StatsOutput = "########################## BEGIN INTERACTION ANALYSIS ##########################" & vbCrLf & vbCrLf
        StatsOutput = StatsOutput & FormatDateTime(Date.Now, DateFormat.LongDate) & "  " & FormatDateTime(Date.Now, DateFormat.LongTime) & vbCrLf & vbCrLf
        StatsOutput += "Output generated by Interaction version " & Application.ProductVersion.Substring(0, Application.ProductVersion.LastIndexOf(".")) & vbCrLf
        StatsOutput += "Download the latest version at: http://www.interaction-stats.example/Interaction" & vbCrLf
        StatsOutput += "Copyright (c) 2006-2012 by Alex M. Sample, Ph.D. All Rights Reserved." & vbCrLf & vbCrLf & vbCrLf
        StatsOutput += "******************************** MODEL SUMMARY *********************************" & vbCrLf & vbCrLf
        ' FormatNumber with 12 decimals and no digit grouping always gives at least 14 characters,
        ' so Substring(0, 11) is a fixed-width field. It truncates rather than rounds:
        ' 0.123456789987 prints as 0.123456789.
        StatsOutput += "                                               R: " & FormatNumber(R, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        StatsOutput += "                                        R Square: " & FormatNumber(RSquare, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        StatsOutput += "                               R Square Adjusted: " & FormatNumber(RSquareAdj, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        StatsOutput += "                  Standard Error of the Estimate: " & FormatNumber(SE, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        StatsOutput += "R Square Contribution of the Interaction Term(s): " & FormatNumber(RSquare - RSquareWithoutInteraction, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf & vbCrLf
        StatsOutput += "                              RESEARCH MODEL: Y = B1X1" & vbCrLf

        If Var(ModeratorIndex).Measure = 2 Then

            StatsOutput += "                                                + B2X2" & vbCrLf
            StatsOutput += "                                                + B3X1X2" & vbCrLf
            CurrentRegressor = 4

        Else

            CurrentRegressor = 2

            For i = 1 To DummyIndex.Length
                StatsOutput = StatsOutput & "                                                + B" & CurrentRegressor.ToString & "D" & i.ToString & vbCrLf
                CurrentRegressor += 1
            Next i

            For i = 1 To InteractionIndex.Length
                StatsOutput = StatsOutput & "                                                + B" & CurrentRegressor.ToString & "X1D" & i.ToString & vbCrLf
                CurrentRegressor += 1
            Next i

        End If

        If Not CovariateIndex Is Nothing Then
            For i = 1 To CovariateIndex.Length
                StatsOutput = StatsOutput & "                                                + B" & CurrentRegressor.ToString & "C" & i.ToString & vbCrLf
                CurrentRegressor += 1
            Next i
        End If

        StatsOutput += "                                                + B0" & vbCrLf & vbCrLf

        StatsOutput += "                                       WHERE: Y = " & Var(DependentIndex).Name & vbCrLf
        StatsOutput += "                                             X1 = " & Var(IndependentIndex).Name & vbCrLf

        If Var(ModeratorIndex).Measure = 2 Then
            StatsOutput += "                                             X2 = " & Var(ModeratorIndex).Name & vbCrLf
        Else
            For i = 0 To DummyIndex.Length - 1
                StatsOutput = StatsOutput & "                                             D" & i + 1 & " = Dummy variable " & i + 1 & vbCrLf
            Next i
        End If

        If Not CovariateIndex Is Nothing Then
            For i = 0 To CovariateIndex.Length - 1
                StatsOutput = StatsOutput & "                                             C" & i + 1 & " = " & Var(CovariateIndex(i)).Name & vbCrLf
            Next i
        End If

        StatsOutput += "                                             B0 = Regression constant" & vbCrLf & vbCrLf
        StatsOutput += "****************************** END MODEL SUMMARY *******************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf

        ' ******************* Generate ANOVA Section of Output
        StatsOutput += "************************** MODEL ANALYSIS OF VARIANCE **************************" & vbCrLf & vbCrLf
        StatsOutput += "              Sum of       Degrees      Mean" & vbCrLf
        StatsOutput += "              Squares      of Freedom   Square       F            Significance" & vbCrLf
        StatsOutput += "              ------------ ------------ ------------ ------------ ------------" & vbCrLf
        StatsOutput += "  Regression: " & GetAnovaOutputLine(1, SSReg, dfReg, MeanSquareRegression, F, Sig) & vbCrLf
        StatsOutput += "    Residual: " & GetAnovaOutputLine(2, SSResid, dfResid, MSE, 0.0, 0.0) & vbCrLf
        ' n − p* + p is n − 1 when the constant is in the model.
        StatsOutput += "       Total: " & GetAnovaOutputLine(3, SSTotal, ValidCaseCount - PredictorCountStar + PredictorCount, 0.0, 0.0, 0.0) & vbCrLf & vbCrLf
        StatsOutput += "********************************** END ANOVA ***********************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf

        StatsOutput += "***************************** MODEL POWER ANALYSIS *****************************" & vbCrLf & vbCrLf
        StatsOutput += "            Effect Size (f Square): " & FormatNumber(f2, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        StatsOutput += "  Noncentrality Parameter (Lambda): " & FormatNumber(lambda, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        StatsOutput += "                        Critical F: " & FormatNumber(F_Critical, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        StatsOutput += "                      Noncentral F: " & FormatNumber(NonCentralF, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        StatsOutput += "         Beta (Type II Error Rate): " & FormatNumber(Beta, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        StatsOutput += "                    Observed Power: " & FormatNumber(ObservedPower, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf & vbCrLf
        StatsOutput += "****************************** END POWER ANALYSIS ******************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf

        ' ******************* Generate Model Coefficients Section of Output
        StatsOutput += "****************************** MODEL COEFFICIENTS ******************************" & vbCrLf & vbCrLf
        StatsOutput += "                          B            Std Error    t            Significance" & vbCrLf
        StatsOutput += "                          ------------ ------------ ------------ ------------" & vbCrLf
        StatsOutput += GetModelCoefficientOutputLine(0, "(Regression constant)", StandardErrors, B, CorMatBeforeComputations, ValidCaseCount) & vbCrLf
        StatsOutput += GetModelCoefficientOutputLine(IndependentIndex, Var(IndependentIndex).Name, StandardErrors, B, CorMatBeforeComputations, ValidCaseCount) & vbCrLf

        If Var(ModeratorIndex).Measure = 2 Then
            StatsOutput += GetModelCoefficientOutputLine(ModeratorIndex, Var(ModeratorIndex).Name, StandardErrors, B, CorMatBeforeComputations, ValidCaseCount) & vbCrLf
            StatsOutput += GetModelCoefficientOutputLine(InteractionIndex(0), "Interaction term", StandardErrors, B, CorMatBeforeComputations, ValidCaseCount) & vbCrLf
            If Not CovariateIndex Is Nothing Then
                For Each ri As Integer In CovariateIndex
                    StatsOutput += GetModelCoefficientOutputLine(ri, Var(ri).Name, StandardErrors, B, CorMatBeforeComputations, ValidCaseCount) & vbCrLf
                Next ri
            End If
        Else
            For i = 0 To DummyIndex.Length - 1
                ' Positions are shifted down by one because the moderator's column was skipped
                ' when X was built for a nominal moderator. The continuous branch passes indices
                ' unchanged.
                StatsOutput += GetModelCoefficientOutputLine(DummyIndex(i) - 1, "Dummy variable " & i + 1, StandardErrors, B, CorMatBeforeComputations, ValidCaseCount) & vbCrLf
            Next i
            For i = 0 To InteractionIndex.Length - 1
                StatsOutput += GetModelCoefficientOutputLine(InteractionIndex(i) - 1, "Interaction term " & i + 1, StandardErrors, B, CorMatBeforeComputations, ValidCaseCount) & vbCrLf
            Next i
            If Not CovariateIndex Is Nothing Then
                For Each ri As Integer In CovariateIndex
                    StatsOutput += GetModelCoefficientOutputLine(ri - 1, Var(ri).Name, StandardErrors, B, CorMatBeforeComputations, ValidCaseCount) & vbCrLf
                Next ri
            End If
        End If

        StatsOutput += vbCrLf & "                          95% CONFIDENCE INTERVALS" & vbCrLf
        StatsOutput += "                          Lower Bound  Upper Bound" & vbCrLf
        StatsOutput += "                          ------------ ------------" & vbCrLf

        ' Every interval uses n − 2 degrees of freedom, the same df as the significance column in
        ' GetModelCoefficientOutputLine.
        StatsOutput += GetModelCoefficientConfidenceIntervalOutputLine(0, "(Regression constant)", B, StandardErrors, ValidCaseCount - 2.0) & vbCrLf
        StatsOutput += GetModelCoefficientConfidenceIntervalOutputLine(IndependentIndex, Var(IndependentIndex).Name, B, StandardErrors, ValidCaseCount - 2.0) & vbCrLf

        If Var(ModeratorIndex).Measure = 2 Then
            StatsOutput += GetModelCoefficientConfidenceIntervalOutputLine(ModeratorIndex, Var(ModeratorIndex).Name, B, StandardErrors, ValidCaseCount - 2.0) & vbCrLf
            StatsOutput += GetModelCoefficientConfidenceIntervalOutputLine(InteractionIndex(0), "Interaction term", B, StandardErrors, ValidCaseCount - 2.0) & vbCrLf
            If Not CovariateIndex Is Nothing Then
                For Each ri As Integer In CovariateIndex
                    StatsOutput += GetModelCoefficientConfidenceIntervalOutputLine(ri, Var(ri).Name, B, StandardErrors, ValidCaseCount - 2.0) & vbCrLf
                Next ri
            End If
        Else
            For i = 0 To DummyIndex.Length - 1
                StatsOutput += GetModelCoefficientConfidenceIntervalOutputLine(DummyIndex(i) - 1, "Dummy variable " & i + 1, B, StandardErrors, ValidCaseCount - 2.0) & vbCrLf
            Next i
            For i = 0 To InteractionIndex.Length - 1
                StatsOutput += GetModelCoefficientConfidenceIntervalOutputLine(InteractionIndex(i) - 1, "Interaction term " & i + 1, B, StandardErrors, ValidCaseCount - 2.0) & vbCrLf
            Next i
            If Not CovariateIndex Is Nothing Then
                For Each ri As Integer In CovariateIndex
                    StatsOutput += GetModelCoefficientConfidenceIntervalOutputLine(ri - 1, Var(ri).Name, B, StandardErrors, ValidCaseCount - 2.0) & vbCrLf
                Next ri
            End If
        End If

        StatsOutput += vbCrLf & vbCrLf

        If m.centerVariables = True Then StatsOutput += "  NOTE: Continuous predictors were centered prior to computing these values!" & vbCrLf & vbCrLf

        StatsOutput += "**************************** END MODEL COEFFICIENTS ****************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf

        '************************* Output Interaction Lines
        regressorIndex = InteractionIndex.Length
        For i = 0 To Var(ModeratorIndex).RegressionLevelValues.Length - 1

            ' Two-digit line numbers take one more character, so one asterisk is dropped to keep
            ' the banner 80 characters wide.
            If i < 9 Then
                StatsOutput += "****************************** INTERACTION LINE " & i + 1 & " ******************************" & vbCrLf & vbCrLf
            Else
                StatsOutput += "****************************** INTERACTION LINE " & i + 1 & " *****************************" & vbCrLf & vbCrLf
            End If

            StatsOutput += "                                  Moderator: " & Var(ModeratorIndex).Name & vbCrLf

            If Var(ModeratorIndex).Measure = 2 Then

                StatsOutput += "                     Level of the Moderator: " & m.legend(i) & vbCrLf

                ModeratorValue = Var(ModeratorIndex).RegressionLevelValues(i)

                ' The simple slope at moderator value M is B1 + B3·M. With B1 = 0.5, B3 = 0.2 and
                ' M = 2 the slope is 0.9.
                slope = bX1 + bLast * ModeratorValue
                intercept = B(2, 0) * ModeratorValue + B(0, 0)

                m.lines.Slope(i) = slope
                m.lines.Intercept(i) = intercept

                ' The slope's standard error is sqrt(var B1 + 2·M·cov(B1,B3) + M²·var B3), the
                ' variance of B1 + B3·M.
                sset = Math.Sqrt(varB1 + 2 * ModeratorValue * covB1B3 + (ModeratorValue ^ 2) * varB3)
                ' Simple slopes use n − p − 1 degrees of freedom.
                df = CInt(ValidCaseCount - PredictorCount - 1)
                t = (bX1 + bLast * ModeratorValue) / sset
                pValue = GetPval(t, df)
                If pValue < 0.000000001 Then pValue = 0.000000001

                tdist = GetTval(0.05, df) * sset
                lowerBound = bX1 + bLast * ModeratorValue - tdist
                upperBound = bX1 + bLast * ModeratorValue + tdist

            Else

                StatsOutput += "                    Moderator Category Code: " & m.legend(i) & vbCrLf

                intercept = B(0, 0)
                slope = B(1, 0)
                ModeratorValue = Var(ModeratorIndex).RegressionLevelValues(i)

                sset = SB(0, 0)
                ' The comparison category keeps the bare B0 and B1. Every other level uses up the
                ' next dummy/interaction pair in order, so RegressionLevelValues must list those
                ' levels in the same order as the dummies.
                If ModeratorValue <> Var(ModeratorIndex).ComparisonCategory Then
                    ' Interaction coefficients must fill the last InteractionIndex.Length rows of
                    ' B, with the dummy coefficients directly before them. With 3 categories B
                    ' holds B0, B1, D1, D2, X1D1, X1D2 (6 rows), so the first non-comparison level
                    ' adds B(4) to the slope and B(2) to the intercept, and the second adds B(5)
                    ' and B(3).
                    slope += B(B.Length - regressorIndex, 0)
                    intercept += B(B.Length - regressorIndex - DummyIndex.Length, 0)
                    ' SB is offset by one from B, so SB(k - 1, k - 1) is the variance of B(k, 0).
                    ' With PredictorCount = 5 and regressorIndex = 2, SB(3, 3) is the variance of
                    ' B(4, 0).
                    sset += SB(CInt(PredictorCount - regressorIndex), CInt(PredictorCount - regressorIndex))
                    sset += 2 * SB(0, CInt(PredictorCount - regressorIndex))
                    regressorIndex -= 1
                End If

                m.lines.Slope(i) = slope
                m.lines.Intercept(i) = intercept

                sset = Math.Sqrt(sset)

                df = CInt(ValidCaseCount - PredictorCount - 1)
                t = slope / sset
                pValue = GetPval(t, df)
                If pValue < 0.000000001 Then pValue = 0.000000001

                tdist = GetTval(0.05, df) * sset
                lowerBound = slope - tdist
                upperBound = slope + tdist

            End If

            If Registered Then
                StatsOutput += "                               Simple Slope: " & FormatNumber(slope, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
                StatsOutput += "                                  Intercept: " & FormatNumber(intercept, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
                StatsOutput += "             Standard Error of Simple Slope: " & FormatNumber(sset, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
                StatsOutput += "                         Degrees of Freedom: " & df & vbCrLf
                StatsOutput += "                                          t: " & FormatNumber(t, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
                StatsOutput += "  Significance of Simple Slope (two-tailed): " & FormatNumber(pValue, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
                ' GetPval returns a two-tailed p, so halving it gives the one-tailed value.
                StatsOutput += "  Significance of Simple Slope (one-tailed): " & FormatNumber(pValue / 2, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf & vbCrLf
                StatsOutput += "                                             Lower Bound  Upper Bound" & vbCrLf
                StatsOutput += "                                             ------------ ------------" & vbCrLf
                StatsOutput = StatsOutput & "             95% CI around the Simple Slope: " & FormatNumber(lowerBound, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  " & FormatNumber(upperBound, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf & vbCrLf
            Else
                StatsOutput += "                               Simple Slope: REGISTRATION REQUIRED!" & vbCrLf
                StatsOutput += "                                  Intercept: REGISTRATION REQUIRED!" & vbCrLf
                StatsOutput += "             Standard Error of Simple Slope: REGISTRATION REQUIRED!" & vbCrLf
                StatsOutput += "                         Degrees of Freedom: REGISTRATION REQUIRED!" & vbCrLf
                StatsOutput += "                                          t: REGISTRATION REQUIRED!" & vbCrLf
                StatsOutput += "  Significance of Simple Slope (two-tailed): REGISTRATION REQUIRED!" & vbCrLf
                StatsOutput += "  Significance of Simple Slope (one-tailed): REGISTRATION REQUIRED!" & vbCrLf & vbCrLf
                StatsOutput += "                                             Lower Bound  Upper Bound" & vbCrLf
                StatsOutput += "                                             ------------ ------------" & vbCrLf
                StatsOutput += "             95% CI around the Simple Slope: REGISTRATION REQUIRED!" & vbCrLf & vbCrLf
            End If

            If m.centerVariables = True Then StatsOutput += "  NOTE: Continuous predictors were centered prior to computing these values!" & vbCrLf & vbCrLf

            If i < 9 Then
                StatsOutput += "********************************** END LINE " & i + 1 & " **********************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            Else
                StatsOutput += "********************************** END LINE " & i + 1 & " *********************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            End If
        Next i

        ' ******************* Generate Descriptive Statistics Section of Output
        StatsOutput += "**************************** DESCRIPTIVE STATISTICS ****************************" & vbCrLf & vbCrLf
        StatsOutput += "                          Mean       Std Dev    N          Minimum    Maximum" & vbCrLf
        StatsOutput += "                          ---------- ---------- ---------- ---------- ----------" & vbCrLf
        StatsOutput += GetDescriptiveStatisticsOutputLines(ValidCaseCount) & vbCrLf

        If m.centerVariables = True Then StatsOutput += "  NOTE: Continuous predictors were centered prior to computing these values!" & vbCrLf & vbCrLf

        StatsOutput += "************************** END DESCRIPTIVE STATISTICS **************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf

        ' ******************* Generate Correlations Section of Output
        StatsOutput += "********************************* CORRELATIONS *********************************" & vbCrLf & vbCrLf
        StatsOutput += GetCorrelationsOutputLines(CorMatBeforeComputations)

        If m.centerVariables = True Then StatsOutput += "  NOTE: Continuous predictors were centered prior to computing these values!" & vbCrLf & vbCrLf
        StatsOutput += "******************************* END CORRELATIONS *******************************" & vbCrLf & vbCrLf & vbCrLf

        Span = Now.Subtract(StartTime)
        ' StartTime must be set by the caller before the analysis starts, or the elapsed time is
        ' measured from DateTime's default value.
        ElapsedTime = FormatNumber(Span.TotalMilliseconds / 1000.0, 4).ToString

        StatsOutput += "Total execution time: " & ElapsedTime & " seconds." & vbCrLf & vbCrLf
        StatsOutput += "Output generated by Interaction version " & Application.ProductVersion.Substring(0, Application.ProductVersion.LastIndexOf(".")) & vbCrLf
        StatsOutput += "Download the latest version at: http://www.interaction-stats.example/Interaction" & vbCrLf
        StatsOutput += "Copyright (c) 2006-2012 by Alex M. Sample, Ph.D. All Rights Reserved." & vbCrLf & vbCrLf
        StatsOutput += "########################### END INTERACTION ANALYSIS ###########################"

        m.statisticalOutput.Text = StatsOutput
        m.SetStatisticalOutputText(StatsOutput)  ' used to establish historical record for print function

    End Sub

    Private Function GetModelCoefficientConfidenceIntervalOutputLine(ByVal varOrdinalPosition As Integer, ByVal varName As String, ByVal B(,) As Double, ByVal StandardErrors() As Double, ByVal df As Double) As String

        Dim confidenceInterval As String = GetVarNameString(varName)
        Dim tVal As Double = GetTval(0.05, df)

        Dim moe As Double = StandardErrors(varOrdinalPosition) * tVal

        If Double.IsInfinity(moe) Then
            confidenceInterval += "infinity     infinity   " & vbCrLf
        Else
            If Double.IsNaN(moe) Then
                confidenceInterval += "undefined    undefined  " & vbCrLf
            Else
                confidenceInterval += FormatNumber(B(varOrdinalPosition, 0) - moe, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  "
                confidenceInterval += FormatNumber(B(varOrdinalPosition, 0) + moe, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11)
            End If
        End If

        Return confidenceInterval

    End Function

    Private Function GetCorrelationsOutputLines(ByVal cm As Double(,)) As String

        Dim s As String = ""
        Dim i, j As Integer
        Dim rowVarName, colVarName As String
        Dim colVarNames(Var.Length - 1) As String
        Dim colVarIndices(Var.Length - 1) As String

        For i = 0 To Var.Length - 1
            colVarNames(i) = Var(i).Name
            colVarIndices(i) = i
        Next i

        If Var(ModeratorIndex).Measure <> 2 Then
            For i = 0 To DummyIndex.Length - 1
                colVarNames(DummyIndex(i)) = "Dummy variable " & (i + 1).ToString
            Next i
            For i = 0 To InteractionIndex.Length - 1
                colVarNames(InteractionIndex(i)) = "Interaction term " & (i + 1).ToString
            Next i
            ' This drops entry 2 by shifting the later names down one place. It matches
            ' GetCorrelationMatrix, which leaves out ModeratorIndex, only when the moderator sits
            ' at Var position 2.
            For i = 2 To Var.Length - 2
                colVarNames(i) = colVarNames(i + 1)
                colVarIndices(i) = colVarIndices(i + 1)
            Next i
            ' After the shift the name list has Var.Length − 1 entries, the size of the
            ' correlation matrix.
            ReDim Preserve colVarNames(colVarNames.Length - 2)
            ReDim Preserve colVarIndices(colVarIndices.Length - 2)
        Else
            colVarNames(InteractionIndex(0)) = "Interaction term"
        End If

        Dim cmax As Integer = colVarIndices.Length - 1

        For i = 0 To cmax

            ' The row variable is:
            rowVarName = colVarNames(i)
            s += "                          " & rowVarName & vbCrLf
            s += "                          ----------------------" & vbCrLf

            ' The range of column variables is:
            For j = 0 To cmax
                ' The column variable at column j is:
                colVarName = colVarNames(j)
                s += GetVarNameString(colVarName) & FormatNumber(cm(i, j), 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf

            Next j

            s += vbCrLf
        Next i

        Return s
    End Function

    Private Function GetDescriptiveStatisticsOutputLines(ByVal ValidCaseCount As Double) As String

        Dim s As String = ""
        Dim i, j As Integer
        Dim p As String
        Dim cIndices() As Integer
        Dim cNames() As String

        ReDim cIndices(1)
        ReDim cNames(1)

        cIndices(0) = DependentIndex
        cNames(0) = Var(DependentIndex).Name
        cIndices(1) = IndependentIndex
        cNames(1) = Var(IndependentIndex).Name

        If Var(ModeratorIndex).Measure = 2 Then
            ReDim Preserve cIndices(3)
            ReDim Preserve cNames(3)
            cIndices(2) = ModeratorIndex
            cNames(2) = Var(ModeratorIndex).Name
            cIndices(3) = InteractionIndex(0)
            cNames(3) = "Interaction term"
            i = 4
        Else
            ReDim Preserve cIndices(DummyIndex.Length + InteractionIndex.Length + 1)
            ReDim Preserve cNames(DummyIndex.Length + InteractionIndex.Length + 1)
            i = 2
            j = 1
            For Each di As Integer In DummyIndex
                cIndices(i) = di
                cNames(i) = "Dummy variable " & j
                i += 1 : j += 1
            Next di
            j = 1
            For Each ii As Integer In InteractionIndex
                cIndices(i) = ii
                cNames(i) = ("Interaction term " & j)
                i += 1 : j += 1
            Next ii
        End If


        ' Covariates are appended after the dummy or interaction entries, with i carrying on from
        ' where those loops stopped.
        If Not CovariateIndex Is Nothing Then
            j = cIndices.Length + CovariateIndex.Length - 1
            ReDim Preserve cIndices(j)
            ReDim Preserve cNames(j)
            For Each ci As Integer In CovariateIndex
                cIndices(i) = ci
                cNames(i) = Var(ci).Name
                i += 1
            Next ci
        End If


        For i = 0 To cIndices.Length - 1
            p = GetVarNameString(cNames(i))
            s += p
            ' The N column shows ValidCaseCount on every row. Values are cut to 9 characters.
            s += FormatNumber(Var(cIndices(i)).Mean, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
            s += FormatNumber(Var(cIndices(i)).StandardDeviation, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
            s += FormatNumber(ValidCaseCount, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
            s += FormatNumber(Var(cIndices(i)).Min, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
            s += FormatNumber(Var(cIndices(i)).Max, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & vbCrLf
        Next i

        Return s

    End Function

    Private Function GetModelCoefficientOutputLine(ByVal varOrdinalPosition As Integer, ByVal varName As String, ByVal StandardErrors() As Double, ByVal B(,) As Double, ByVal cm As Double(,), ByVal ValidCaseCount As Double) As String

        Dim s As String
        Dim i As Integer
        Dim t, p, StdErr As Double
        s = GetVarNameString(varName)

        i = varOrdinalPosition
        s += FormatNumber(B(i, 0), 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  "
        StdErr = StandardErrors(i)
        If Double.IsInfinity(StdErr) Then
            s += "infinity     "
        Else
            If Double.IsNaN(StdErr) Then
                s += "undefined    "
            Else
                s += FormatNumber(StdErr, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  "
            End If
        End If

        t = B(i, 0) / StdErr
        If Double.IsInfinity(t) Then
            s += "infinity     "
        Else
            If Double.IsNaN(t) Then
                s += "undefined    "
            Else
                s += FormatNumber(t, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  "
            End If
        End If

        p = GetPval(t, CInt(ValidCaseCount - 2))
        If Double.IsInfinity(p) Then
            s += "infinity     "
        Else
            If Double.IsNaN(p) Then
                s += "undefined    "
            Else
                If p < 0.000000001 Then p = 0.000000001
                s += FormatNumber(p, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  "
            End If
        End If

        Return s
    End Function

    Private Function GetVarNameString(ByVal varnameIn As String) As String
        Dim s As String

        s = varnameIn

        If s.Length > 22 Then s = s.Substring(0, 22)
        s += ": "
        If s.Length < 24 Then
            s = Space(24 - s.Length) & s
        End If
        s = "  " & s
        Return s
    End Function

    Private Function GetAnovaOutputLine(ByVal Line As Integer, ByVal SS As Double, ByVal df As Double, ByVal MeanSquare As Double, ByVal F As Double, ByVal Sig As Double) As String

        Dim s As String = ""
        Dim pSS, pdf, pMeanSquare, pF, pSig As String

        pSS = FormatNumber(SS, 12, TriState.True, TriState.False, TriState.False)
        pSS = pSS.Substring(0, 11) & "  "
        ' Convert.ToInt32 rounds to the nearest integer. The df text is padded to 13 characters to
        ' match the other columns.
        pdf = Convert.ToInt32(df).ToString
        pdf = pdf & Space(13 - pdf.Length)
        pMeanSquare = FormatNumber(MeanSquare, 12, TriState.True, TriState.False, TriState.False)
        pMeanSquare = pMeanSquare.Substring(0, 11) & "  "
        pF = FormatNumber(F, 12, TriState.True, TriState.False, TriState.False)
        pF = pF.Substring(0, 11) & "  "
        pSig = FormatNumber(Sig, 12, TriState.True, TriState.False, TriState.False)
        pSig = pSig.Substring(0, 11) & "  "

        Select Case Line
            Case 1
                s = pSS & pdf & pMeanSquare & pF & pSig
            Case 2
                s = pSS & pdf & pMeanSquare
            Case 3
                s = pSS & pdf
        End Select

        Return s

    End Function

    Private Function GetCovarianceMatrixOfRegressionCoefficients(ByRef StandardErrors() As Double, ByRef SS() As Double, ByRef MSE As Double, ByVal ValidCaseCount As Double, ByRef B(,) As Double) As Double(,)

        Dim n As Integer = Convert.ToInt32(ValidCaseCount)
        Dim v, w, i, j As Integer
        Dim X(n - 1, GetPredictorCount()) As Double
        Dim X2(n - 1, GetPredictorCount() - InteractionIndex.Length) As Double
        Dim Y(n - 1, 0) As Double
        Dim vMat(n - 1, 0) As Double
        Dim e(n - 1, 0) As Double
        Dim correction As Double = 0.0
        Dim XT(,), XT2(,) As Double
        Dim XTX(,), XTY(,), inverseXTX(,), XTY2(,), XTX2(,), inverseXTX2(,) As Double
        Dim CVB(,) As Double

        For i = 0 To Variable.NumberOfCases - 1
            Y(i, 0) = Var(DependentIndex).CaseNumeric(i)
            X(i, 0) = 1.0
            v = 1
            ' Column 0 of X is the constant. For a nominal moderator, v is stepped back so the
            ' next variable overwrites the moderator's column, and from there on each Var position
            ' sits one column lower in X and B.
            For j = 1 To Var.Length - 1
                X(i, v) = Var(j).CaseNumeric(i)
                v += 1

                ' Skip X2's column for nominal predictors
                ' because its dummy variable coding will also become
                ' the moderator
                If j = ModeratorIndex And Var(ModeratorIndex).Measure <> 2 Then
                    v -= 1
                End If
            Next j
            ' Next non-product regressors to X2
            For w = 0 To X.GetUpperBound(1) - InteractionIndex.Length
                X2(i, w) = X(i, w)
            Next w
        Next i

        XT = MatLib.Transpose(X)
        XT2 = MatLib.Transpose(X2)
        XTX = MatLib.Multiply(XT, X)
        XTX2 = MatLib.Multiply(XT2, X2)

        XTY = MatLib.Multiply(XT, Y)
        XTY2 = MatLib.Multiply(XT2, Y)

        XT = Nothing
        XT2 = Nothing

        ' Inv reports a ridge adjustment through the ByRef correction argument.
        ' ShowRidgeAdjustmentErrorMessage sets it back to zero, so the second inversion is not
        ' flagged because of the first.
        inverseXTX = MatLib.Inv(XTX, correction)
        If correction <> 0.0 Then
            ShowRidgeAdjustmentErrorMessage(correction)
        End If
        inverseXTX2 = MatLib.Inv(XTX2, correction)
        If correction <> 0.0 Then
            ShowRidgeAdjustmentErrorMessage(correction)
        End If

        XTX = Nothing
        XTX2 = Nothing

        ' The reduced model is fitted first. Its coefficients are written into RegressionValue and
        ' then overwritten by the full model below, so this order has to stay.
        B = MatLib.Multiply(inverseXTX2, XTY2)
        inverseXTX2 = Nothing
        XTY2 = Nothing

        For v = 0 To RegressionValue.Length - InteractionIndex.Length - 1
            RegressionValue(v) = B(v, 0)
        Next v

        vMat = MatLib.Multiply(X2, B)
        e = MatLib.Subtract(Y, vMat)
        X2 = Nothing
        SSwithoutIntTerm = GetSS(Y, e)
        B = Nothing

        B = MatLib.Multiply(inverseXTX, XTY)
        XTY = Nothing
        For v = 0 To RegressionValue.Length - 1
            RegressionValue(v) = B(v, 0)
        Next v
        vMat = Nothing
        e = Nothing
        vMat = MatLib.Multiply(X, B)
        X = Nothing
        e = MatLib.Subtract(Y, vMat)
        vMat = Nothing
        SS = GetSS(Y, e)
        Y = Nothing
        e = Nothing

        ' MSE = SSE / (n − p*). With SSE = 40, n = 24 and p* = 4, MSE = 2.
        MSE = GetMeanSquareError(SS(0), ValidCaseCount, GetPredictorCountStar())

        CVB = MatLib.ScalarMultiply(MSE, inverseXTX)
        inverseXTX = Nothing

        ' Each standard error is the square root of the matching diagonal entry of MSE·(XᵀX)⁻¹.
        ReDim StandardErrors(RegressionValue.Length - 1)
        For v = 0 To RegressionValue.Length - 1
            StandardErrors(v) = Math.Sqrt(CVB(v, v))
        Next v

        ' The returned matrix drops row and column 0, which belong to the constant. SB(0, 0) is
        ' therefore the variance of the first slope, not of B0, and every later index into SB is
        ' one lower than the matching row of B.
        ReDim vMat(CVB.GetUpperBound(0) - 1, CVB.GetUpperBound(1) - 1)

        For i = 0 To CVB.GetUpperBound(0) - 1
            For j = 0 To CVB.GetUpperBound(1) - 1
                vMat(i, j) = CVB(i + 1, j + 1)
            Next
        Next
        CVB = Nothing

        Return vMat

    End Function

    Private Sub ShowRidgeAdjustmentErrorMessage(ByRef RidgeAdjustment As Double)

        MsgBox("WARNING!" & vbCrLf & vbCrLf & _
        "The X'X matrix is singular. This usually means that there is a problem with the nature of your input data." & vbCrLf & vbCrLf & _
        "A ridge adjustment of " & RidgeAdjustment & " has been made to this matrix in order to allow it to be inverted." & vbCrLf & vbCrLf & _
        "This has two implications:" & vbCrLf & _
        "(1) You cannot fully trust the statistical output; and" & vbCrLf & _
        "(2) You should endeavor to find and correct the problem with your input data." _
            , MsgBoxStyle.Exclamation, "Interaction")
        ' Clearing the ByRef argument resets the caller's correction variable, so the same
        ' variable can be tested again after the next inversion.
        RidgeAdjustment = 0.0
    End Sub

    Private Function GetMeanSquareError(ByVal SSe As Double, ByVal ValidCaseCount As Double, ByVal PredictorCountStar As Double) As Double

        Dim df2 As Double = ValidCaseCount - PredictorCountStar
        Return SSe / df2

    End Function

    Private Function GetMeanSquareRegression(ByVal SSreg As Double, ByVal PredictorCount As Double) As Double

        Return SSreg / PredictorCount

    End Function

    Private Function GetStandardErrorOfTheEstimate(ByVal MSE As Double) As Double

        Return Math.Sqrt(MSE)

    End Function

    Private Function GetStandardErrorOfRegressionCoefficient(ByVal rxy As Double, ByVal sdx As Double, ByVal sdy As Double, ByVal ValidCaseCount As Double) As Double

        Dim se As Double

        se = 1 - rxy ^ 2
        se /= (ValidCaseCount - 2)
        se = Math.Sqrt(se)
        se = (sdy / sdx) * se
        Return se

    End Function

    ''' <summary>
    ''' SST is YᵀY − (ΣY)²/n and SSR is SST − SSE, so Var(DependentIndex).Sum must come from
    ''' ComputeMeansAndSums. For Y = 1, 2, 3: 14 − 36/3 = 2.
    ''' </summary>
    Private Function GetSS(ByRef Y(,) As Double, ByRef e(,) As Double) As Double()

        Dim SS(3) As Double
        Dim yTy(,), eTe(,) As Double

        yTy = MatLib.Multiply(MatLib.Transpose(Y), Y)

        ' SST = YTY - (sum(Y)^2 / n)
        SS(2) = yTy(0, 0) - (Var(DependentIndex).Sum ^ 2 / Variable.NumberOfCases)
        eTe = MatLib.Multiply(MatLib.Transpose(e), e)
        SS(0) = eTe(0, 0)
        ' SSR = SST - SSE
        SS(1) = SS(2) - SS(0)
        ' Storing n here lets GenerateOutput take the case count from the same array.
        SS(3) = Variable.NumberOfCases

        Return SS

    End Function

    Private Function GetPredictorCount() As Integer
        Return RegressionValue.Length - 1
    End Function

    Private Function GetPredictorCountStar() As Integer

        'the regression routine leaves the constant
        'in slot 0 of terms able regardless of whether
        'it is in the equation.

        If RegressionValue(0) = 0.0 Then
            'constant is not in the equation
            Return RegressionValue.Length - 1
        Else
            Return RegressionValue.Length
        End If

    End Function

    Private Function GetCovariance(ByVal IndexVar1 As Integer, ByVal IndexVar2 As Integer) As Double

        Dim cov As Double = 0

        For i As Integer = 0 To Variable.NumberOfCases - 1
            cov += (Var(IndexVar1).CaseNumeric(i) - Var(IndexVar1).Mean) * _
                    (Var(IndexVar2).CaseNumeric(i) - Var(IndexVar2).Mean)
        Next i

        Return cov / (Variable.NumberOfCases - 1)

    End Function

    ''' <summary>
    ''' This reads CaseZ, so ComputeZScores must have run first. r = Σ zx·zy / (n − 1).
    ''' </summary>
    Private Function GetCorrelation(ByVal IndexVar1 As Integer, ByVal IndexVar2 As Integer, ByVal ValidCaseCount As Double) As Double

        Dim sumzxzy, r As Double

        sumzxzy = 0
        For i As Integer = 0 To Variable.NumberOfCases - 1
            sumzxzy += Var(IndexVar1).CaseZ(i) * Var(IndexVar2).CaseZ(i)
        Next i

        r = sumzxzy / (ValidCaseCount - 1)
        Return r

    End Function

    Private Function GetCorrelationMatrix(ByVal ValidCaseCount As Double) As Double(,)

        ' NOTE: This routine is only used to compute the
        ' correlation matrix PRIOR to recoding of the
        '  nominal data categorical variable! NOT
        '  to be used for regression!

        Dim cm(,) As Double
        Dim icm() As Integer
        Dim i, j, k, cmVars As Integer

        If Var(ModeratorIndex).Measure = 2 Then
            ReDim icm(Var.Length - 1)
            For i = 0 To Var.Length - 1
                icm(i) = i
            Next i
        Else
            ' For a nominal moderator its raw category column is left out of the matrix, which
            ' then has Var.Length − 1 rows.
            ReDim icm(Var.Length - 2)
            k = 0
            For i = 0 To Var.Length - 1
                If i <> ModeratorIndex Then
                    icm(k) = i
                    k += 1
                End If
            Next i
        End If

        cmVars = icm.Length - 1
        ReDim cm(cmVars, cmVars)

        ' The inner loop stops at the diagonal and each off-diagonal value is mirrored, so the
        ' matrix ends up full and symmetric. For i = 1, j = 0, both cm(1, 0) and cm(0, 1) are set.
        For i = 0 To cmVars
            For j = 0 To cmVars
                If i = j Then
                    cm(i, j) = 1
                    Exit For
                Else
                    cm(i, j) = GetCorrelation(icm(i), icm(j), ValidCaseCount)
                    cm(j, i) = cm(i, j)
                End If
            Next j
        Next i

        Return cm

    End Function

    ''' <summary>
    ''' Only variables with Type 0 get a Min and Max. The sentinels ±999999999999999 stay in place
    ''' when there are no cases.
    ''' </summary>
    Public Sub ComputeMinsAndMaxs()

        Dim i, j As Integer
        Dim Mins(Var.Length - 1) As Double
        Dim Maxs(Var.Length - 1) As Double

        For i = 0 To Mins.Length - 1
            Mins(i) = 999999999999999
            Maxs(i) = -999999999999999
        Next i

        For i = 0 To Variable.NumberOfCases - 1
            For j = 0 To Var.Length - 1
                If Var(j).Type = 0 Then
                    If Var(j).CaseNumeric(i) < Mins(j) Then Mins(j) = Var(j).CaseNumeric(i)
                    If Var(j).CaseNumeric(i) > Maxs(j) Then Maxs(j) = Var(j).CaseNumeric(i)
                End If
            Next j
            ' Called once per case so the window keeps processing messages during long loops.
            System.Windows.Forms.Application.DoEvents()
        Next i

        For i = 0 To Var.Length - 1
            If Var(i).Type = 0 Then
                Var(i).Min = Mins(i)
                Var(i).Max = Maxs(i)
            End If
        Next i

    End Sub

    ''' <summary>
    ''' This must run before ComputeStandardDeviations and ComputeZScores, which read Mean, and
    ''' before GetSS, which reads Sum.
    ''' </summary>
    Public Sub ComputeMeansAndSums()

        Dim i, j As Integer
        Dim Totals(Var.Length - 1) As Double

        For i = 0 To Variable.NumberOfCases - 1
            For j = 0 To Var.Length - 1
                Totals(j) += Var(j).CaseNumeric(i)
            Next j
            System.Windows.Forms.Application.DoEvents()
        Next i

        For i = 0 To Var.Length - 1
            If Var(i).Type = 0 Then
                Var(i).Mean = Totals(i) / Variable.NumberOfCases
                Var(i).Sum = Totals(i)
            End If
        Next i

    End Sub

    Public Sub ComputeStandardDeviations()

        Dim i, j As Integer
        Dim ST(Var.Length - 1) As Double

        For j = 0 To Variable.NumberOfCases - 1
            For i = 0 To Var.Length - 1
                If Var(i).Type = 0 Then
                    ST(i) += (Var(i).CaseNumeric(j) - Var(i).Mean) ^ 2
                End If
            Next i
            System.Windows.Forms.Application.DoEvents()
        Next j

        For i = 0 To Var.Length - 1
            If Var(i).Type = 0 Then
                ' This uses the n − 1 sample denominator. With one case the sum is 0 and 0/0 gives
                ' NaN.
                Var(i).StandardDeviation = (ST(i) / (Variable.NumberOfCases - 1)) ^ 0.5
            End If
        Next i

    End Sub

    Public Sub ComputeZScores()

        For i As Integer = 0 To Variable.NumberOfCases - 1
            For j As Integer = 0 To Var.Length - 1
                If Var(j).Type = 0 Then
                    ' A constant variable has a standard deviation of 0, so every z score becomes
                    ' NaN or ±Infinity.
                    Var(j).CaseZ(i) = (Var(j).CaseNumeric(i) - Var(j).Mean) / (Var(j).StandardDeviation)
                End If
            Next j
            System.Windows.Forms.Application.DoEvents()
        Next i

    End Sub

    ''' <summary>
    ''' Inverts the two-tailed GetPval(t, df) by the same 1/x − 1 bisection. With p = 0.05 it
    ''' returns the critical t for a 95% interval, rounded to 10 decimals.
    ''' </summary>
    Private Function GetTval(ByVal p As Double, ByVal df As Double) As Double

        Dim x, t, o As Double

        t = 0
        x = 0.05
        o = 0.5

        While o > 0.000000000001
            t = ((1 / (x) - 1))
            o /= 2
            If (GetPval(t, CInt(df)) > p) Then
                x -= o
            Else
                x += o
            End If
        End While

        Return Convert.ToDouble(FormatNumber(t, 10, TriState.True, TriState.False, TriState.False))

    End Function

    ''' <summary>
    ''' Upper two-tailed p for Student's t from a closed-form series, with separate odd and even df
    ''' branches. For df = 1 it is 1 − atan(|t|)·2/π, so t = 1 gives 0.5.
    ''' </summary>
    Private Function GetPval(ByVal t As Double, ByVal df As Integer) As Double

        Dim pi As Double
        Dim sTheta0, cTheta0, mTheta0 As Double
        Dim ODD, TERMS As Double

        pi = Math.PI
        pi /= 2

        t = Math.Abs(t)
        mTheta0 = t / Math.Sqrt(df)
        TERMS = Math.Atan(mTheta0)

        If df = 1 Then
            Return 1 - (TERMS / pi)
        End If

        sTheta0 = Math.Sin(TERMS)
        cTheta0 = Math.Cos(TERMS)

        ODD = Math.Abs(Math.IEEERemainder(CDbl(df), 2.0))

        If ODD = 1 Then
            ODD = StatCom(cTheta0 * cTheta0, 2, df - 3, -1)
            Return 1 - ((TERMS + sTheta0 * cTheta0 * StatCom(cTheta0 * cTheta0, 2, df - 3, -1)) / pi)
        Else
            Return 1 - (sTheta0 * StatCom(cTheta0 * cTheta0, 1, df - 3, -1))
        End If

    End Function

    ''' <summary>
    ''' Upper-tail p of F from closed-form series, chosen by whether dfReg or dfResid is even. z =
    ''' dfResid / (dfReg·F + dfResid) falls from 1 to 0 as F rises.
    ''' </summary>
    Private Function GetPval(ByVal F As Double, ByVal dfReg As Double, ByVal dfResid As Double) As Double

        Dim pi As Double
        Dim z As Double
        Dim TERMS, theta0, ETERM As Double
        Dim stheta0, ctheta0 As Double
        Dim j As Double
        pi = Math.PI
        pi /= 2
        z = dfResid / (dfReg * F + dfResid)
        theta0 = Math.Atan(Math.Sqrt(dfReg * F / dfResid))
        TERMS = theta0 / pi
        stheta0 = Math.Sin(theta0)
        ctheta0 = Math.Cos(theta0)

        If Math.Abs(Math.IEEERemainder(dfReg, 2)) = 0 Then
            Return (StatCom(1.0 - z, dfResid, dfReg + dfResid - 4, dfResid - 2) * (z ^ (dfResid / 2)))
        End If

        If Math.Abs(Math.IEEERemainder(dfResid, 2)) = 0 Then
            Return (1 - (StatCom(z, dfReg, dfReg + dfResid - 4, dfReg - 2) * (1.0 - z) ^ (dfReg / 2)))
        End If

        If dfResid > 1 Then TERMS += (stheta0 * ctheta0 * StatCom(ctheta0 * ctheta0, 2, dfResid - 3, -1)) / pi

        If dfReg = 1 Then
            Return (1 - TERMS)
        End If

        ETERM = 4 * StatCom(stheta0 * stheta0, dfResid + 1, dfReg + dfResid - 4, dfResid - 2) * stheta0 * ctheta0 ^ dfResid / Math.PI

        If dfResid = 1 Then
            Return (1 - TERMS + ETERM / 2)
        End If

        For j = 2 To ((dfResid - 1) / 2)
            ETERM = ((ETERM * j) / (j - 0.5))
        Next j

        Return (1 - TERMS + ETERM)

    End Function

    ''' <summary>
    ''' Returns 1 plus the terms for k = i, i + 2, … up to j. Each term is the previous one times
    ''' q·k/(k − b). When i &gt; j the loop never runs and the result is 1. StatCom(q, 2, 3, −1) = 1
    ''' + 2q/3.
    ''' </summary>
    Private Function StatCom(ByVal q As Double, ByVal i As Double, ByVal j As Double, ByVal b As Double) As Double

        Dim zz, z As Double

        zz = 1
        z = zz
        Dim k As Integer = CInt(i)
        Do While k <= j
            zz = zz * q * k / (k - b)
            z = z + zz
            k += 2
        Loop

        Return z

    End Function

    Private Function GetPower(ByVal dfNumerator As Double, ByVal n As Double, ByVal f2 As Double, ByVal Fcritical As Double) As Double

        Dim u, v, lambda, Fprime, varV, A, Ba, power As Double

        u = dfNumerator
        v = n - u - 1
        lambda = f2 * n

        Fprime = (u * Fcritical) / (u + lambda)
        A = (1 - (2 / (9 * v)))
        Ba = ((2 * (u + (2 * lambda))) / (9 * (u + lambda) ^ 2))
        power = 1 - Ba - (A * (Fprime ^ (1 / 3)))

        Fprime = (u * Fcritical) / (u + lambda)

        varV = (2 / (9 * v))

        power /= (varV * (Fprime ^ (2 / 3)) + Ba) ^ 0.5

        Return power

    End Function

    ''' <summary>
    ''' Finds F by bisection with F = 1/x − 1, which maps x in (0, 1) onto (0, ∞): x = 0.5 gives F =
    ''' 1 and x = 0.25 gives F = 3. The upper-tail p falls as F rises, so when p is still too large
    ''' x moves down. The step halves until it drops below 1E-12, about 40 rounds.
    ''' </summary>
    Private Function GetFcritical(ByVal df_Numerator As Double, ByVal df_Denominator As Double, ByVal p As Double) As Double


        Dim x, F, o As Double

        x = 0.5
        o = 0.5
        F = 0

        While o > 0.000000000001
            F = ((1 / (x) - 1))
            o /= 2
            If GetPval(F, df_Numerator, df_Denominator) > p Then
                x -= o
            Else
                x += o
            End If
        End While

        Return F

    End Function

    ''' <summary>
    ''' Normal approximation to the noncentral F. The result is a z score, which
    ''' GetAreaUnderNormalCurve turns into power.
    ''' </summary>
    Private Function GetNonCentralF(ByVal df_Numerator As Double, ByVal df_Denominator As Double, ByVal lambda As Double, ByVal F_Critical As Double) As Double

        Dim ncf As Double

        Dim F_Crit As Double = F_Critical
        Dim ndf As Double = df_Numerator
        Dim ddf As Double = df_Denominator
        Dim u As Double = ndf
        Dim v As Double = ddf

        ncf = (Math.Sqrt(2 * (u + lambda) - (u + 2 * lambda) / (u + lambda)) - Math.Sqrt((2 * v - 1) * F_Crit * u / v)) / Math.Sqrt(u * F_Crit / v + (u + 2 * lambda) / (u + lambda))

        Return ncf

    End Function

    ''' <summary>
    ''' Polynomial approximation of the standard normal CDF. 2.506628 is √(2π). For negative z the
    ''' tail is mirrored through shift, and z = 0 gives about 0.5.
    ''' </summary>
    Private Function GetAreaUnderNormalCurve(ByVal z As Double) As Double

        Dim r As Double
        Dim t, b1, b2, b3, b4, b5, Pi, shift As Double

        Pi = 2.506628
        b1 = 0.3193815
        b2 = -0.3565638
        b3 = 1.7814779
        b4 = -1.821256
        b5 = 1.3302744
        If z > 0.0 Or z = 0.0 Then
            shift = 1
        Else
            shift = -1
        End If

        t = 1 / (1 + (0.2316419 * shift * z))

        r = 0.5 + (shift * (0.5 - ((Math.Exp(-z * z / 2) / Pi) * (t * (b1 + (t * (b2 + (t * (b3 + (t * (b4 + (t * b5))))))))))))

        Return r

    End Function

    ''' <summary>
    ''' Doubles the denominator df k until the target power is reached, then steps up by one from
    ''' just past the last k that fell short. If k = 1 already reaches the target, k0 keeps its
    ''' default of 0 and the linear search starts at 1. N = predictors + k + 1, so 3 predictors and
    ''' k = 50 give 54.
    ''' </summary>
    Private Function GetSampleSize(ByVal alpha As Double, ByVal predictorCount As Integer, ByVal effectSize As Double, ByVal power As Double) As Integer

        Dim tPower, k0, k, fCrit, lambda, Fprime As Double

        tPower = 0.0
        k = 1.0
        fCrit = 0.0

        fCrit = GetFcritical(predictorCount, k, alpha)
        lambda = effectSize * (predictorCount + k + 1.0)
        Fprime = GetNonCentralF(predictorCount, k, lambda, fCrit)
        tPower = GetAreaUnderNormalCurve(Fprime)

        Do While tPower < power
            k0 = k
            k *= 2.0
            fCrit = GetFcritical(predictorCount, k, alpha)
            lambda = effectSize * (predictorCount + k + 1.0)
            Fprime = GetNonCentralF(predictorCount, k, lambda, fCrit)
            tPower = GetAreaUnderNormalCurve(Fprime)
        Loop

        k = k0 + 1
        fCrit = GetFcritical(predictorCount, k, alpha)
        lambda = effectSize * (predictorCount + k + 1.0)
        Fprime = GetNonCentralF(predictorCount, k, lambda, fCrit)
        tPower = GetAreaUnderNormalCurve(Fprime)

        Do While tPower < power
            k0 = k
            k += 1.0
            fCrit = GetFcritical(predictorCount, k, alpha)
            lambda = effectSize * (predictorCount + k + 1.0)
            Fprime = GetNonCentralF(predictorCount, k, lambda, fCrit)
            tPower = GetAreaUnderNormalCurve(Fprime)
        Loop

        Return CInt(predictorCount + k + 1)

    End Function

End Module
End Namespace
