''' <summary>
''' Drives the new-graph wizard through its steps by selecting list items and clicking its buttons,
''' then checks what it left on the main form (the report text, plotted slopes, legend and axes)
''' against a least-squares fit computed independently from the same tab-separated file. Every test
''' runs inside OnUi, and most start through StartWizard, which resets globals and stops at the
''' missing-values step. Results are read from MainForm after the wizard's last Next and before the
''' wizard is disposed. The last test instead opens the wizard through File &gt; New and checks that
''' cancelling restores the menu state.
''' </summary>
Public Class WizardTests

    ' tests/data/wizard.dat has the columns y, x, z (22 values), g (1 or 2), o (1 to 4) and c; c is
    ' empty in one case and -999 in another.
    Private Shared Function ReadData() As List(Of Double())
        ' Skips the header line and parses fields with the invariant culture; an empty field
        ' becomes NaN, while -999 stays a number for callers to filter. Columns are indexed 0 to 5
        ' as y, x, z, g, o, c.
        Return IO.File.ReadAllLines(DataFile("wizard.dat")).Skip(1).Select(Function(l) l.Split(ControlChars.Tab).Select(Function(f) If(f = "", Double.NaN, Double.Parse(f, Globalization.CultureInfo.InvariantCulture))).ToArray()).ToList()
    End Function

    ' Least squares by the normal equations, solved by Gaussian elimination.
    Private Shared Function Fit(ByVal X As List(Of Double()), ByVal y As List(Of Double)) As Double()
        ' The column count comes from the first row, so every row must have the same width and X
        ' must not be empty.
        Dim p As Integer = X(0).Length
        ' The array is augmented: columns 0 to p-1 hold X'X and column p holds X'y.
        Dim a(p - 1, p) As Double
        Dim b(p - 1) As Double
        For r As Integer = 0 To X.Count - 1
            For i As Integer = 0 To p - 1
                For j As Integer = 0 To p - 1
                    a(i, j) += X(r)(i) * X(r)(j)
                Next
                a(i, p) += X(r)(i) * y(r)
            Next
        Next
        ' Elimination without pivoting relies on X having full column rank, since X'X is then
        ' positive definite and every pivot a(k,k) stays positive. For example, rows (1,0), (1,1),
        ' (1,2) with y = 1, 3, 5 give [[3,3,9],[3,5,13]]; f = 1 turns row 1 into [0,2,4].
        For k As Integer = 0 To p - 1
            For i As Integer = k + 1 To p - 1
                Dim f As Double = a(i, k) / a(k, k)
                ' Starts at column k because columns left of k are already zero in row i, and runs
                ' to p so the right-hand side is reduced too.
                For j As Integer = k To p
                    a(i, j) -= f * a(k, j)
                Next
            Next
        Next
        ' Back substitution from the last row: in the example b(1) = 4/2 = 2 and b(0) = (9 -
        ' 3*2)/3 = 1, which is y = 1 + 2x.
        For i As Integer = p - 1 To 0 Step -1
            b(i) = a(i, p)
            For j As Integer = i + 1 To p - 1
                b(i) -= a(i, j) * b(j)
            Next
            b(i) /= a(i, i)
        Next
        Return b
    End Function

    ' The numbers of the report's lines that start with the label, in its section: for a row of
    ' MODEL COEFFICIENTS, B, Std Error, t, Significance and then the lower and upper 95% bounds.
    Private Shared Function Numbers(ByVal label As String, Optional ByVal section As String = "MODEL COEFFICIENTS") As Double()
        Dim text As String = MainForm.statisticalOutput.Text
        ' Substring(IndexOf(...)) throws if the section heading is absent, so a missing section
        ' fails the test instead of matching elsewhere.
        text = text.Substring(text.IndexOf(section))
        text = text.Substring(0, text.IndexOf("END " & section))
        ' Requiring the label followed by ": " keeps "x" from matching longer labels such as "x2";
        ' numbers from several matching lines are concatenated in order.
        Return text.Split(ControlChars.Lf).Where(Function(l) l.Trim().StartsWith(label & ": ")).SelectMany(Function(l) l.Substring(l.IndexOf(": ") + 2).Trim().Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(n) Double.Parse(n))).ToArray()
    End Function

    Private Shared Function Coefficient(ByVal label As String) As Double
        ' The first number of a coefficient row is B.
        Return Numbers(label)(0)
    End Function

    Private Shared Sub Near(ByVal expected As Double, ByVal actual As Double)
        ' The tolerance is absolute, not relative, with both ends inclusive.
        Assert.InRange(actual, expected - 0.000001, expected + 0.000001)
    End Sub

    ' As File > New does: a fresh start, the data file loaded, Next to the missing values step.
    Private Shared Function StartWizard() As frmNewGraphWizard
        ' The reset stops globals set by an earlier test from leaking into this one.
        modStats.ResetAllGlobalVariables()
        Dim w As New frmNewGraphWizard()
        w.Show()
        SetFilename(w, DataFile("wizard.dat"))
        ' The handler is private, so it is invoked by name with the button as sender.
        CallPrivate(w, "btnTDOK_Click", w.btnTDOK, EventArgs.Empty)
        w.btnNext.PerformClick()
        Return w
    End Function

    Private Shared Sub Assign(ByVal w As frmNewGraphWizard, ByVal name As String, ByVal button As Button)
        ' The selection must come before the click, because the button assigns whichever variable
        ' is selected.
        w.lstAvailableVariables.SelectedItem = name
        button.PerformClick()
    End Sub

    <Fact>
    Public Sub ContinuousModeratorCentredWithACovariate()
        OnUi(Sub()
                 Dim w = StartWizard()
                 ' Declares -999 as the missing-value code; the empty c field is missing anyway.
                 w.optMissingValues3.Checked = True
                 w.txtMissing.Text = "-999"
                 w.btnNext.PerformClick()
                 Assign(w, "y", w.btnDependent)
                 Assign(w, "x", w.btnIndependent)
                 Assign(w, "z", w.btnModerator)
                 Assign(w, "c", w.btnCovariates)
                 w.chkCenterVariables.Checked = True
                 w.btnNext.PerformClick()
                 Assert.True(w.imgDone.Visible)

                 ' Dropping both kinds of missing c mirrors listwise deletion, so the means used
                 ' for centring come only from the cases kept.
                 Dim rows = ReadData().Where(Function(r) Not Double.IsNaN(r(5)) AndAlso r(5) <> -999).ToList()
                 Dim mx = rows.Average(Function(r) r(1))
                 Dim mz = rows.Average(Function(r) r(2))
                 Dim mc = rows.Average(Function(r) r(5))
                 ' Columns are intercept, centred x, centred z, their product and centred c, in
                 ' the order of the report rows checked below.
                 Dim b = Fit(rows.Select(Function(r) New Double() {1, r(1) - mx, r(2) - mz, (r(1) - mx) * (r(2) - mz), r(5) - mc}).ToList(), rows.Select(Function(r) r(0)).ToList())
                 Near(b(0), Coefficient("(Regression constant)"))
                 Near(b(1), Coefficient("x"))
                 Near(b(2), Coefficient("z"))
                 Near(b(3), Coefficient("Interaction term"))
                 Near(b(4), Coefficient("c"))
                 ' Sample standard deviation of z, with n - 1 in the denominator.
                 Dim sd = Math.Sqrt(rows.Sum(Function(r) (r(2) - mz) ^ 2) / (rows.Count - 1))
                 Assert.Equal(3, MainForm.lines.LineCount)
                 For i As Integer = 0 To 2
                     Near(b(1) + b(3) * (i - 1) * sd, MainForm.lines.Slope(i))
                 Next
                 Assert.Equal({"Mean - 1 SD", "Mean", "Mean + 1 SD"}, {MainForm.legend(0), MainForm.legend(1), MainForm.legend(2)})
                 Assert.Equal({"x", "y", "z"}, {MainForm.xAxis.Text, MainForm.yAxis.Text, MainForm.legend.TitleText})
                 ' The axis must cover centred x, because centring shifts the plotted values.
                 Assert.True(MainForm.xAxis.ScaleMin <= rows.Min(Function(r) r(1)) - mx AndAlso MainForm.xAxis.ScaleMax >= rows.Max(Function(r) r(1)) - mx)
                 Assert.Contains("Simple Slope: REGISTRATION REQUIRED!", MainForm.statisticalOutput.Text)
                 ' 22 cases and 5 coefficients leave 17 residual df: significance and bounds use
                 ' t(17), 2.109816 at 95%, and the power analysis F(.95; 4, 17) = 2.964708.
                 Dim it = Numbers("Interaction term")
                 ' Index 3 is Significance; 4 and 5 are the 95% bounds.
                 Near(0.266062, it(3))
                 ' Each bound should be B minus or plus t(17) times its standard error.
                 Near(it(0) - 2.109816 * it(1), it(4))
                 Near(it(0) + 2.109816 * it(1), it(5))
                 Near(2.964708, Numbers("Critical F", "POWER ANALYSIS")(0))

                 w.btnNext.PerformClick()
                 Assert.False(w.Visible)
                 w.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub DichotomousModeratorComparesTheLowerValue()
        OnUi(Sub()
                 Dim w = StartWizard()
                 ' Keeps the default missing-value option; c is not used, so every row enters the
                 ' fit.
                 w.btnNext.PerformClick()
                 Assign(w, "y", w.btnDependent)
                 Assign(w, "x", w.btnIndependent)
                 Assign(w, "g", w.btnModerator)
                 w.btnNext.PerformClick()
                 ' A two-valued moderator leads to the dichotomous step, whose labels name the
                 ' values 1 and 2.
                 Assert.True(w.PanelStep5_0.Visible)
                 Assert.Contains("1", w.lblDichotomous0.Text)
                 Assert.Contains("2", w.lblDichotomous1.Text)
                 w.btnNext.PerformClick()

                 Dim rows = ReadData()
                 ' Dummy coding with g = 2 as 1 makes the lower value the reference, so its slope
                 ' is b1 and g = 2 gets b1 + b3.
                 Dim b = Fit(rows.Select(Function(r) New Double() {1, r(1), If(r(3) = 2, 1, 0), If(r(3) = 2, r(1), 0)}).ToList(), rows.Select(Function(r) r(0)).ToList())
                 Near(b(0), Coefficient("(Regression constant)"))
                 Near(b(1), Coefficient("x"))
                 Near(b(2), Coefficient("Dummy variable 1"))
                 Near(b(3), Coefficient("Interaction term 1"))
                 Assert.Equal(2, MainForm.lines.LineCount)
                 Near(b(1), MainForm.lines.Slope(0))
                 Near(b(1) + b(3), MainForm.lines.Slope(1))
                 Assert.Equal({"1", "2"}, {MainForm.legend(0), MainForm.legend(1)})
                 w.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub OrdinalModeratorAsCategoricalUsesThePickedValues()
        OnUi(Sub()
                 Dim w = StartWizard()
                 w.btnNext.PerformClick()
                 Assign(w, "y", w.btnDependent)
                 Assign(w, "x", w.btnIndependent)
                 Assign(w, "o", w.btnModerator)
                 ' Answers the options dialog with Categorical; the assertions expect exactly one
                 ' dialog, whose text begins "Moderator Options".
                 Dim shown = Dialogs(Sub() w.btnNext.PerformClick(), Sub(f) DirectCast(f, frmModeratorOptions).btnCategorical.PerformClick())
                 Assert.Single(shown)
                 Assert.StartsWith("Moderator Options", shown(0))
                 For Each v As Double In {1.0, 3.0, 4.0}
                     ' The list holds Doubles, so the selection is made with a Double rather than
                     ' a string.
                     w.lstAvailableValues.SelectedItem = v
                     w.btnSelectValue.PerformClick()
                 Next
                 w.btnNext.PerformClick()
                 w.lstUniqueValues.SelectedItem = 3.0
                 w.btnSelectComparisonCategory.PerformClick()
                 w.btnNext.PerformClick()

                 ' Cases with o = 2 are left out; o = 3 is the comparison value.
                 Dim rows = ReadData().Where(Function(r) r(4) <> 2).ToList()
                 ' Dummies for 1 and 4 leave 3 as the reference; columns are intercept, x, two
                 ' dummies, two products.
                 Dim b = Fit(rows.Select(Function(r) New Double() {1, r(1), If(r(4) = 1, 1, 0), If(r(4) = 4, 1, 0), If(r(4) = 1, r(1), 0), If(r(4) = 4, r(1), 0)}).ToList(), rows.Select(Function(r) r(0)).ToList())
                 Near(b(0), Coefficient("(Regression constant)"))
                 Near(b(1), Coefficient("x"))
                 Near(b(2), Coefficient("Dummy variable 1"))
                 Near(b(3), Coefficient("Dummy variable 2"))
                 Near(b(4), Coefficient("Interaction term 1"))
                 Near(b(5), Coefficient("Interaction term 2"))
                 Assert.Equal(3, MainForm.lines.LineCount)
                 ' Lines follow the order 1, 3, 4, so the reference value's slope b1 is the middle
                 ' one.
                 Near(b(1) + b(4), MainForm.lines.Slope(0))
                 Near(b(1), MainForm.lines.Slope(1))
                 Near(b(1) + b(5), MainForm.lines.Slope(2))
                 Assert.Equal({"1", "3", "4"}, {MainForm.legend(0), MainForm.legend(1), MainForm.legend(2)})
                 w.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub FileNewRefusesATextVariableAndCancelLeavesTheStartState()
        OnUi(Sub()
                 DrawTestGraph()
                 ' Clears the main form's modified field through reflection before File > New is
                 ' clicked.
                 GetType(frmMain).GetField("modified", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(MainForm, False)
                 Dim refused As List(Of String) = Nothing
                 ' The first form shown is the wizard, which is driven and cancelled from inside
                 ' the handler.
                 Dim shown = Dialogs(Sub() MainForm.MenuFileNew.PerformClick(),
                                     Sub(f)
                                         Dim w = DirectCast(f, frmNewGraphWizard)
                                         SetFilename(w, DataFile("names.dat"))
                                         CallPrivate(w, "btnTDOK_Click", w.btnTDOK, EventArgs.Empty)
                                         w.btnNext.PerformClick()
                                         ' Two Nexts pass the file step and the missing-values
                                         ' step to reach variable assignment.
                                         w.btnNext.PerformClick()
                                         w.lstAvailableVariables.SelectedItem = "label"
                                         ' The nested capture collects the message shown when the
                                         ' text column is offered as the dependent.
                                         refused = Dialogs(Sub() w.btnDependent.PerformClick())
                                         w.btnCancel.PerformClick()
                                     End Sub)
                 Assert.StartsWith("Interaction: ", shown(0))
                 Assert.Single(refused)
                 Assert.Contains("'label' does not appear to be a numeric variable.", refused(0))
                 ' After cancel, the main form is enabled again, New and Open are enabled and Save
                 ' is disabled.
                 Assert.True(MainForm.Enabled)
                 Assert.True(MainForm.MenuFileNew.Enabled And MainForm.MenuFileOpen.Enabled)
                 Assert.False(MainForm.MenuFileSave.Enabled)
             End Sub)
    End Sub

End Class
