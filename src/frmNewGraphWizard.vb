Imports System.ComponentModel
Imports System.Drawing.Graphics

Namespace Interaction
Public Class frmNewGraphWizard
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        AddHandler btnNext.Click, AddressOf NextStep
    End Sub

    Private WizardStep As Byte = 1

    Private LoadingData As Boolean = False
    Private ProcessingMissingValues As Boolean = False
    Private ProcessingData As Boolean = False

    Private Filename As String 'filename of the selected file
    Private FileType As Byte 'type of data file selected

    'full name of each worksheet in an Excel workbook
    Private WorksheetFullName(255) As String 'worksheet full name (eg. sheet1$)

    Private Sub frmNewGraphWizard_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' While a load or processing pass is running, closing is refused. Every failure path
        ' clears LoadingData before calling Close, or its own Close would be cancelled here.
        If LoadingData = True Or ProcessingMissingValues = True Or ProcessingData = True Then
            e.Cancel = True
        ElseIf WizardStep < 6 Then
            ' Before step 6, closing has the same effect as Cancel. From step 6 on,
            ' SetCondition(0) is skipped.
            m.SetCondition(0)
        End If
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m.SetCondition(0)
        Me.Dispose()
    End Sub

#Region "Step 1"
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim g As System.Drawing.Graphics
        g = lblFile.CreateGraphics()
        Dim Length, Start As Short
        Dim result As System.Drawing.SizeF
        Dim tmpFN As String 'temporary filename
        Dim FN As String = "" 'final filename

        'reset the progress bar and labels
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        lblLoadingData.Visible = False
        lblLoadingData.Text = "Loading Data..."
        lblLoadStatus.Visible = False
        lblLoadStatus.Text = ""
        btnNext.Enabled = False

        'allow user to select a data file using the openfiledialog control
        OpenFileDialog.ShowDialog()
        If OpenFileDialog.FileName = "" Then
            lblFile.Text = " << no file selected >>"
        Else
            tmpFN = " " & OpenFileDialog.FileName & " "
            Length = CShort(g.MeasureString(tmpFN, lblFile.Font).Width)
            ' The label is 252 wide, so 246 leaves a margin. Start is bumped before first use, so
            ' the first try drops the leading space and three characters. Each later pass drops
            ' one more until the "..."-prefixed text measures 246 or less.
            If Length > 246 Then 'cut out piece of filename until it fits
                Start = 3
                Do While Length > 246
                    Start = CShort(Start + 1)
                    FN = "..." & tmpFN.Substring(Start)
                    Length = CShort(g.MeasureString(FN, lblFile.Font).Width)
                Loop
                tmpFN = FN
            End If

            'display the file name
            lblFile.Text = " " & tmpFN
            Filename = OpenFileDialog.FileName
            FileType = CByte(OpenFileDialog.FilterIndex)

            'determine the type of file selected
            If FileType = 1 Then 'compare extension of file
                If Filename.Substring(Filename.Length - 4, 4).ToUpper = ".SAV" Then
                    FileType = 2
                ElseIf Filename.Substring(Filename.Length - 4, 4).ToUpper = ".XLS" Then
                    FileType = 3
                Else
                    FileType = 4
                End If
            End If

            ' These stay disabled until DataLoadedSuccessfully turns them back on.
            btnBrowse.Enabled = False
            btnCancel.Enabled = False

            'load the data
            ProgressBar.Visible = True
            lblLoadingData.Visible = True
            LoadingData = True
            ' The load runs on the UI thread, so repaint now or the progress bar and label never
            ' show before it blocks.
            Me.Invalidate()
            System.Windows.Forms.Application.DoEvents()

            'depending on the file type, import the data
            Select Case FileType
                Case 2 'spss sav data file
                    Cursor = Cursors.WaitCursor
                    If LoadSpssData(Filename) = True Then
                        DataLoadedSuccessfully()
                    Else
                        LoadingData = False
                        Me.Close()
                    End If
                    Cursor = Cursors.Default
                Case 3 'excel xls worksheet
                    ' Success here does not finish the load. LoadingData stays True until
                    ' btnSEWOK_Click reloads with 1 and calls DataLoadedSuccessfully, or
                    ' btnSEWCancel_Click clears it.
                    If LoadExcelData(Filename, 0) = False Then
                        LoadingData = False
                        Me.Close()
                    End If
                Case 4 'tab-delimited data file
                    ' Nothing is read yet. LoadingData stays True, so the form cannot close until
                    ' btnTDOK_Click or btnTDCancel_Click clears it.
                    PanelStep1.Visible = False
                    PanelOpenTabDelimited.Visible = True
                    Me.Invalidate()
                    System.Windows.Forms.Application.DoEvents()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This is the only place a load ends in success. It clears LoadingData and re-enables Browse,
    ''' Cancel and Next.
    ''' </summary>
    Private Sub DataLoadedSuccessfully()
        lblLoadingData.Text = "Data Loaded Successfully!"
        lblLoadStatus.Text = "[ " & Variable.NumberOfVariables & " variables, " & Variable.NumberOfCases & " cases ]"

        lblLoadStatus.Visible = True
        LoadingData = False
        btnBrowse.Enabled = True
        btnCancel.Enabled = True
        btnNext.Enabled = True
        btnNext.Focus()
    End Sub

    'count the number of cases such that there are no missing values
    Private Function ListwiseCompleteCount() As Integer
        Dim d, e As Integer 'counters
        Dim MissingFlag As Boolean
        Dim MissingValue As Double = VALUE_MISSING
        Dim ListwiseCount As Integer
        Dim VarIndex(2) As Integer
        VarIndex(DEPENDENT_INDEX) = DependentIndex
        VarIndex(INDEPENDENT_INDEX) = IndependentIndex
        VarIndex(MODERATOR_INDEX) = ModeratorIndex
        ' With no covariates, only the three model variables are checked.
        If CovariateIndex Is Nothing = False Then
            ' The three fixed slots take indexes 0 to 2, and covariates follow from 3. With 2
            ' covariates the array is resized to 2+2, giving slots 0 to 4.
            ReDim Preserve VarIndex(2 + CovariateIndex.Length)
            For d = 0 To CovariateIndex.Length - 1
                VarIndex(3 + d) = CovariateIndex(d)
            Next
        End If
        For d = 0 To Variable.NumberOfCases - 1
            MissingFlag = False
            For e = 0 To VarIndex.Length - 1
                If VarTemp(VarIndex(e))(d) = MissingValue Then
                    MissingFlag = True
                    Exit For
                End If
            Next
            If MissingFlag = False Then ListwiseCount += 1
        Next
        Return ListwiseCount
    End Function

    'determine the measure type of a variable
    Private Sub DetermineVariableMeasureType(ByVal VarIndex As Integer)
        Dim Vi, i As Integer 'counters
        Dim NewUnique As Boolean 'does this value exist in the uniquevalues array?
        Dim V As Variable = Var(VarIndex) 'this variable
        Dim UniqueValues(0) As Double 'the unique values of this variable
        Vi = 0
        ' This seeds the list with case 0. The loop then starts at case 0 again, so that case
        ' simply matches and adds nothing.
        UniqueValues(0) = CDbl(V(0)) 'store the first value

        'make an entry in the uniquevalues array for each different case value found
        For Vi = 0 To Variable.NumberOfCases - 1
            NewUnique = True
            For i = 0 To UniqueValues.Length - 1
                If (V(Vi) = UniqueValues(i)) Then 'value already exists in the array; not unique
                    NewUnique = False
                    Exit For
                End If
            Next
            If NewUnique Then
                ReDim Preserve UniqueValues(UniqueValues.Length) 'expand the array
                UniqueValues(UniqueValues.Length - 1) = CDbl(V(Vi)) 'save the unique value in the array
            End If
            Application.DoEvents()
        Next
        Var(VarIndex).UniqueValues = UniqueValues 'save the unique values to the variable object
        ' Exactly 2 values gives nominal. Any other count up to 10, including a single value,
        ' gives ordinal. For example, 3 values are ordinal and 11 are scale.
        If UniqueValues.Length = 2 Then 'two unique values; this is a nominal, dichotomous variable 
            Var(VarIndex).Measure = VARIABLEMEASURE_NOMINAL
        ElseIf UniqueValues.Length <= 10 Then 'otherwise, if at most 10 unique values, this is an ordinal variable
            Var(VarIndex).Measure = VARIABLEMEASURE_ORDINAL
        Else 'there are more than 10 unique values; this is a scale variable 
            Var(VarIndex).Measure = VARIABLEMEASURE_SCALE
        End If
    End Sub
#End Region

#Region "Select Excel Worksheet"
    'ensure that a variable name is unique
    Private Function UniqueVariableName(ByVal NameIn As String) As String
        Dim i As Integer 'counter

        ' Each slot holding the same name adds a "." to the name being checked. For example, "age"
        ' becomes "age." if "age" exists, and becomes "age.." if a later slot holds "age.". Empty
        ' slots are skipped.
        For i = 0 To VarTemp.Length - 1
            If IsNothing(VarTemp(i)) = False Then
                If VarTemp(i).Name = NameIn Then
                    NameIn = VarTemp(i).Name & "."
                End If
            End If
        Next

        Return NameIn
    End Function

#Region "Buttons"
    Private Sub btnSEWCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEWCancel.Click
        LoadingData = False
        Me.Close()
    End Sub

    Private Sub btnSEWOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEWOK.Click
        'load the selected worksheet
        Cursor = Cursors.WaitCursor
        PanelSelectExcelWorksheet.Visible = False
        PanelStep1.Visible = True
        Me.Invalidate()
        System.Windows.Forms.Application.DoEvents()
        ' This is the second Excel pass, made after a worksheet is picked. Success here is what
        ' reports the variable and case counts.
        If LoadExcelData(Filename, 1) = True Then
            DataLoadedSuccessfully()
        Else
            LoadingData = False
            Me.Close()
        End If
        Cursor = Cursors.Default
    End Sub

#End Region

#End Region

#Region "Read Tab-Delimited Data File"

    Private Sub btnTDOK_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnTDOK.Click
        Cursor = Cursors.WaitCursor
        PanelOpenTabDelimited.Visible = False
        PanelStep1.Visible = True
        Me.Invalidate()
        System.Windows.Forms.Application.DoEvents()
        If LoadTabDelimitedData(Filename) = True Then
            DataLoadedSuccessfully()
        Else
            LoadingData = False
            Me.Close()
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub btnTDCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTDCancel.Click
        LoadingData = False
        Me.Close()
    End Sub

#End Region

#Region "Step 2"
    Private Sub optMissingValues(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMissingValues1.CheckedChanged, optMissingValues2.CheckedChanged, optMissingValues3.CheckedChanged
        If optMissingValues1.Checked = True Then 'no missing data
            txtMissing.Enabled = False
        ElseIf optMissingValues2.Checked = True Then 'empty data means missing
            txtMissing.Enabled = False
        ElseIf optMissingValues3.Checked = True Then 'missing values are indicated by a number
            txtMissing.Enabled = True
            txtMissing.Focus()
            txtMissing.SelectAll()
        End If
    End Sub

    Private Sub NumbersOnly1(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMissing.KeyPress
        ' Digits, control keys, one "." and one "-" are allowed. NumbersOnly2 and NumbersOnly3
        ' enforce where they may appear.
        If Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar) Then 'allow only digits and control characters
            If CStr(e.KeyChar) = "." Then 'allow one decimal point
                If sender.Text.IndexOf(".") <> -1 Then e.Handled = True
            ElseIf CStr(e.KeyChar) = "-" Then 'allow one negative sign
                If sender.Text.IndexOf("-") <> -1 Then e.Handled = True
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub NumbersOnly2(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMissing.TextChanged
        Dim bNeg As Boolean = False 'does existing textbox string have a negative in it?
        ' A "-" anywhere but the first position drops the last character and moves the caret to
        ' the end.
        If sender.Text.IndexOf("-") <> -1 Then 'i.e. if currently there is a '-' sign somewhere in the string
            If sender.Text.IndexOf("-") <> 0 Then
                'the '-' is not at the beginning of the string: remove the last character
                sender.Text = sender.Text.Substring(0, sender.Text.Length - 1)
                sender.SelectionStart = sender.Text.Length
            End If
        End If
    End Sub

    Private Sub NumbersOnly3(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMissing.Validating
        ' Tag holds the designer default -999999, so text that does not parse as a number reverts
        ' to it.
        If IsNumeric(sender.Text) Then 'if user makes number illegal ( aa-8.32-32..1 )
        Else
            sender.Text = sender.Tag 'restore previous setting
        End If
    End Sub

#End Region

#Region "Step 3"

#Region "Buttons"
    Private Sub btnDependent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDependent.Click
        Dim g As Graphics = lblDependent.CreateGraphics
        ' Text may be cut to fit 116 pixels, while Tag keeps the full name. Removing the variable
        ' reinserts Tag at the top of the list, so the full name is not lost.
        If lblDependent.Text = "" Then 'add selected variable
            If lstAvailableVariables.SelectedIndex > -1 Then 'var selected
                ' Only Type 0 is accepted. Any other type gets the not-numeric message and stays
                ' in the list.
                If VarTemp(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = 0 Then
                    lblDependent.Text = CStr(lstAvailableVariables.SelectedItem)
                    lblDependent.Tag = lblDependent.Text
                    Do While g.MeasureString(lblDependent.Text, lblDependent.Font).Width > 116.0F
                        lblDependent.Text = lblDependent.Text.Substring(0, lblDependent.Text.Length - 1)
                    Loop
                    lstAvailableVariables.Items.RemoveAt(lstAvailableVariables.SelectedIndex)
                    btnDependent.Text = "<<"
                Else
                    MsgBox("'" & lstAvailableVariables.SelectedItem & "' does not appear to be a numeric variable." & _
                    ControlChars.Lf & ControlChars.Lf & "The dependent variable must be numeric.", _
                    MsgBoxStyle.Exclamation, "Assign Graph Variables")
                End If
            End If
        Else 'remove variable
            lstAvailableVariables.Items.Insert(0, lblDependent.Tag)
            lblDependent.Text = ""
            lblDependent.Tag = ""
            btnDependent.Text = ">>"
        End If
        CheckVarsAssigned()
    End Sub

    Private Sub CheckVarsAssigned()
        ' Covariates are optional. Next needs only the dependent, independent and moderator
        ' assigned.
        If lblDependent.Text <> "" And lblIndependent.Text <> "" And lblModerator.Text <> "" Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub btnIndependent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndependent.Click
        Dim g As Graphics = lblIndependent.CreateGraphics
        If lblIndependent.Text = "" Then 'add selected variable
            If lstAvailableVariables.SelectedIndex > -1 Then 'var selected
                If VarTemp(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = 0 Then
                    lblIndependent.Text = CStr(lstAvailableVariables.SelectedItem)
                    lblIndependent.Tag = lblIndependent.Text
                    Do While g.MeasureString(lblIndependent.Text, lblIndependent.Font).Width > 116.0F
                        lblIndependent.Text = lblIndependent.Text.Substring(0, lblIndependent.Text.Length - 1)
                    Loop
                    lstAvailableVariables.Items.RemoveAt(lstAvailableVariables.SelectedIndex)
                    btnIndependent.Text = "<<"
                Else
                    MsgBox("'" & lstAvailableVariables.SelectedItem & "' does not appear to be a numeric variable." & _
                    ControlChars.Lf & ControlChars.Lf & "The independent variable must be numeric.", _
                    MsgBoxStyle.Exclamation, "Assign Model Variables")
                End If
            End If
        Else 'remove variable
            lstAvailableVariables.Items.Insert(0, lblIndependent.Tag)
            lblIndependent.Text = ""
            lblIndependent.Tag = ""
            btnIndependent.Text = ">>"
        End If
        CheckVarsAssigned()
    End Sub

    Private Sub btnModerator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModerator.Click
        Dim g As Graphics = lblModerator.CreateGraphics
        If lblModerator.Text = "" Then 'add selected variable
            If lstAvailableVariables.SelectedIndex > -1 Then 'var selected
                If VarTemp(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = 0 Then
                    lblModerator.Text = CStr(lstAvailableVariables.SelectedItem)
                    lblModerator.Tag = lblModerator.Text
                    Do While g.MeasureString(lblModerator.Text, lblModerator.Font).Width > 116.0F
                        lblModerator.Text = lblModerator.Text.Substring(0, lblModerator.Text.Length - 1)
                    Loop
                    lstAvailableVariables.Items.RemoveAt(lstAvailableVariables.SelectedIndex)
                    btnModerator.Text = "<<"
                Else
                    MsgBox("'" & lstAvailableVariables.SelectedItem & "' does not appear to be a numeric variable." & _
                    ControlChars.Lf & ControlChars.Lf & "The moderator variable must be numeric.", _
                    MsgBoxStyle.Exclamation, "Assign Model Variables")
                End If
            End If
        Else 'remove variable
            lstAvailableVariables.Items.Insert(0, lblModerator.Tag)
            lblModerator.Text = ""
            lblModerator.Tag = ""
            btnModerator.Text = ">>"
        End If
        CheckVarsAssigned()
    End Sub

    Private Sub btnCovariates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovariates.Click
        ' One button moves covariates both ways. A selection in the available list wins, and the
        ' two SelectedIndexChanged handlers keep only one list selected and set the arrow
        ' direction.
        If lstAvailableVariables.SelectedIndex > -1 Then
            If VarTemp(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = 0 Then
                lstCovariates.Items.Add(lstAvailableVariables.SelectedItem)
                lstAvailableVariables.Items.RemoveAt(lstAvailableVariables.SelectedIndex)
            Else
                MsgBox("'" & lstAvailableVariables.SelectedItem & "' does not appear to be a numeric variable." & _
                ControlChars.Lf & ControlChars.Lf & "Covariates must be numeric.", _
                MsgBoxStyle.Exclamation, "Assign Model Variables")
            End If
        ElseIf lstCovariates.SelectedIndex > -1 Then
            lstAvailableVariables.Items.Insert(0, lstCovariates.SelectedItem)
            lstCovariates.Items.RemoveAt(lstCovariates.SelectedIndex)
        End If
        ' Clearing both selections makes every move need a fresh pick.
        lstAvailableVariables.SelectedIndex = -1
        lstCovariates.SelectedIndex = -1
        CheckVarsAssigned()
    End Sub
#End Region

    Private Sub lstAvailableVariables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAvailableVariables.SelectedIndexChanged
        If lstAvailableVariables.SelectedIndex > -1 Then
            lstCovariates.SelectedIndex = -1
            btnCovariates.Text = ">>"
        End If
    End Sub

    Private Sub lstCovariates_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCovariates.SelectedIndexChanged
        If lstCovariates.SelectedIndex > -1 Then
            lstAvailableVariables.SelectedIndex = -1
            btnCovariates.Text = "<<"
        End If
    End Sub
#End Region

#Region "Step 5"

#Region "Step 5_0: Select Moderator Type"

#End Region

#Region "Step 5_1: Select Dichotomous Moderator Variable Values"
    Private Sub lstAvailableValues_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAvailableValues.SelectedIndexChanged
        If lstAvailableValues.SelectedIndex > -1 Then 'if a value has been selected
            btnSelectValue.Enabled = True
            btnSelectValue.Text = ">>"
        Else
            btnSelectValue.Enabled = False
        End If
    End Sub

    Private Sub lstSelectedValues_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelectedValues.SelectedIndexChanged
        If lstSelectedValues.SelectedIndex > -1 Then 'if a value has been selected
            btnSelectValue.Enabled = True
            btnSelectValue.Text = "<<"
        Else
            btnSelectValue.Enabled = False
        End If
    End Sub

    Private Sub btnSelectValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectValue.Click
        ' The direction comes from the button text, which the two list SelectedIndexChanged
        ' handlers set to match the list that was picked.
        If btnSelectValue.Text = ">>" Then
            lstSelectedValues.Items.Add(lstAvailableValues.SelectedItem)
            lstAvailableValues.Items.RemoveAt(lstAvailableValues.SelectedIndex)
        Else
            lstAvailableValues.Items.Insert(0, lstSelectedValues.SelectedItem)
            lstSelectedValues.Items.RemoveAt(lstSelectedValues.SelectedIndex)
        End If
        lstAvailableValues.SelectedIndex = -1
        lstSelectedValues.SelectedIndex = -1
        btnSelectValue.Enabled = False
        ' Next needs at least two selected moderator values.
        If lstSelectedValues.Items.Count >= 2 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub
#End Region

#Region "Step 5_2: Select Comparison Group " ' (moderator categorical values moderator code is to be compared to)
    Private Sub btnSelectComparisonCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectComparisonCategory.Click
        If btnSelectComparisonCategory.Text = ">>" Then
            lstSelectedValue.Items.Add(lstUniqueValues.SelectedItem)
            lstUniqueValues.Items.RemoveAt(lstUniqueValues.SelectedIndex)
        Else
            lstUniqueValues.Items.Insert(0, lstSelectedValue.SelectedItem)
            lstSelectedValue.Items.RemoveAt(lstSelectedValue.SelectedIndex)
        End If
        lstUniqueValues.SelectedIndex = -1
        lstSelectedValue.SelectedIndex = -1
        btnSelectComparisonCategory.Enabled = False
        ' Exactly one comparison value is allowed.
        If lstSelectedValue.Items.Count = 1 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub lstUniqueValues_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUniqueValues.SelectedIndexChanged
        ' ">>" is enabled only while nothing has been selected yet, so a second value cannot be
        ' added.
        If lstUniqueValues.SelectedIndex > -1 And lstSelectedValue.Items.Count = 0 Then
            btnSelectComparisonCategory.Enabled = True
            btnSelectComparisonCategory.Text = ">>"
        Else
            btnSelectComparisonCategory.Enabled = False
        End If
    End Sub

    Private Sub lstSelectedValue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSelectedValue.SelectedIndexChanged
        If lstSelectedValue.SelectedIndex > -1 Then 'if a value has been selected
            btnSelectComparisonCategory.Enabled = True
            btnSelectComparisonCategory.Text = "<<"
        Else
            btnSelectComparisonCategory.Enabled = False
        End If
    End Sub
#End Region

#End Region

#Region "Step 6"

#End Region


End Class
End Namespace
