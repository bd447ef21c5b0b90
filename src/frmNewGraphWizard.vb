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
            MainForm.SetCondition(0)
        End If
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        MainForm.SetCondition(0)
        Me.Close()
    End Sub

    'move the wizard on from the current step
    Private Sub NextStep(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer 'counter
        Select Case WizardStep
            Case 1 'data loaded: ask about missing values
                PanelStep1.Visible = False
                PanelStep2.Visible = True
                lblStep.Text = "Step 2: Missing Values"
                WizardStep = 2
            Case 2 'missing values known: assign the model variables
                If optMissingValues3.Checked = True Then ProcessMissingValues()
                For i = 0 To VarTemp.Length - 1
                    lstAvailableVariables.Items.Add(VarTemp(i).Name)
                Next
                PanelStep2.Visible = False
                PanelStep3.Visible = True
                lblStep.Text = "Step 3: Assign Model Variables"
                WizardStep = 3
                CheckVarsAssigned()
            Case 3 'variables assigned: find out how to treat the moderator
                If BuildModelVariables() = False Then Exit Sub
                PanelStep3.Visible = False
                WizardStep = 5
                DetermineVariableMeasureType(ModeratorIndex)
                If Var(ModeratorIndex).Measure = VARIABLEMEASURE_NOMINAL Then
                    ShowDichotomousCoding()
                ElseIf Var(ModeratorIndex).Measure = VARIABLEMEASURE_ORDINAL Then
                    Dim f As New frmModeratorOptions
                    f.ShowDialog()
                    If UseCategories = True Then
                        ShowModeratorValues()
                    Else
                        Var(ModeratorIndex).Measure = VARIABLEMEASURE_SCALE
                        ProcessData()
                    End If
                Else
                    ProcessData()
                End If
            Case 5 'moderator values chosen
                If PanelStep5_1.Visible = True Then
                    ShowComparisonValues()
                Else
                    If PanelStep5_2.Visible = True Then Var(ModeratorIndex).ComparisonCategory = CDbl(lstSelectedValue.Items(0))
                    ProcessData()
                End If
            Case 6 'finish
                Me.Close()
        End Select
    End Sub

#Region "Step 1"
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim g As System.Drawing.Graphics
        g = lblFile.CreateGraphics()
        Dim Length, Start As Short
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
        ' Cleared first, so a cancelled dialog leaves no file name rather than the one picked before.
        OpenFileDialog.FileName = ""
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
        g.Dispose()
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
                If VarTemp(VarIndex(e))(d) = VALUE_MISSING Then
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
        UniqueValues(0) = V(0) 'store the first value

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
                UniqueValues(UniqueValues.Length - 1) = V(Vi) 'save the unique value in the array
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

    'read an SPSS system data file (.sav)
    Private Function LoadSpssData(ByVal FileName As String) As Boolean
        Dim Reader As System.IO.BinaryReader = Nothing
        Dim Swap As Boolean 'the file is big-endian
        Dim Compressed As Boolean
        Dim Bias As Double 'compression bias
        Dim Enc As System.Text.Encoding = System.Text.Encoding.UTF8 'character encoding of the file
        Dim Names As New Collections.Generic.List(Of String) 'name of each variable
        Dim Width As New Collections.Generic.List(Of Integer) 'width of each variable (0 = numeric)
        Dim Segments As New Collections.Generic.List(Of Integer) 'number of 8-byte segments of each variable in a case
        Dim Cases As New Collections.Generic.List(Of Object())
        Dim Commands() As Byte = Nothing 'block of compression codes
        Dim CommandIndex As Integer = 8
        Dim LongNames() As Byte = Nothing
        Dim Data(), Segment() As Byte
        Dim Row() As Object
        Dim Pair() As String
        Dim RecordType, Count, i, j, d As Integer

        'bytes of a number in the file's byte order, or the reverse
        Dim Order As Func(Of Byte(), Byte()) = Function(b As Byte())
                                                   If Swap Then Array.Reverse(b)
                                                   Return b
                                               End Function
        Dim ReadInt As Func(Of Integer) = Function() BitConverter.ToInt32(Order(Reader.ReadBytes(4)), 0)
        'next 8 bytes of case data, fewer at the end of the data
        Dim ReadSegment As Func(Of Byte()) = Function()
                                                 If Not Compressed Then Return Reader.ReadBytes(8)
                                                 Do
                                                     If CommandIndex = 8 Then
                                                         Commands = Reader.ReadBytes(8)
                                                         CommandIndex = 0
                                                         If Commands.Length < 8 Then Return Commands
                                                     End If
                                                     CommandIndex += 1
                                                     Select Case Commands(CommandIndex - 1)
                                                         Case 0 'padding
                                                         Case 252 'end of data
                                                             Return New Byte() {}
                                                         Case 253 'value stored uncompressed
                                                             Return Reader.ReadBytes(8)
                                                         Case 254 'eight spaces
                                                             Return System.Text.Encoding.ASCII.GetBytes("        ")
                                                         Case 255 'system-missing
                                                             Return Order(BitConverter.GetBytes(-Double.MaxValue))
                                                         Case Else 'integer plus bias
                                                             Return Order(BitConverter.GetBytes(Commands(CommandIndex - 1) - Bias))
                                                     End Select
                                                 Loop
                                             End Function

        Try
            Reader = New System.IO.BinaryReader(System.IO.File.OpenRead(FileName))

            'file header
            If System.Text.Encoding.ASCII.GetString(Reader.ReadBytes(4)) <> "$FL2" Then Throw New Exception("This is not an SPSS data file.")
            Reader.ReadBytes(60) 'product name
            Swap = BitConverter.ToInt32(Reader.ReadBytes(4), 0) > 3 'layout code is 2 or 3
            Reader.ReadBytes(4) 'case size
            Compressed = ReadInt() <> 0
            Reader.ReadBytes(8) 'weight index, number of cases
            Bias = BitConverter.ToDouble(Order(Reader.ReadBytes(8)), 0)
            Reader.ReadBytes(84) 'creation date and time, file label

            'dictionary
            Do
                RecordType = ReadInt()
                Select Case RecordType
                    Case 2 'variable
                        Count = ReadInt() '0 = numeric, 1 to 255 = string width, -1 = continuation of a string
                        If Count = -1 Then
                            Segments(Segments.Count - 1) += 1
                        Else
                            Width.Add(Count)
                            Segments.Add(1)
                        End If
                        i = ReadInt() 'has a label
                        j = ReadInt() 'number of missing values (negative for a range)
                        Reader.ReadBytes(8) 'print and write formats
                        Data = Reader.ReadBytes(8)
                        If Count <> -1 Then Names.Add(System.Text.Encoding.ASCII.GetString(Data).Trim)
                        If i = 1 Then Reader.ReadBytes(((ReadInt() + 3) \ 4) * 4) 'label
                        Reader.ReadBytes(Math.Abs(j) * 8) 'missing values
                    Case 3 'value labels
                        For i = 1 To ReadInt()
                            Reader.ReadBytes(8) 'value
                            Reader.ReadBytes(((Reader.ReadByte() + 8) \ 8) * 8 - 1) 'label
                        Next
                    Case 4 'variables of the value labels
                        Reader.ReadBytes(ReadInt() * 4)
                    Case 6 'document
                        Reader.ReadBytes(ReadInt() * 80)
                    Case 7 'extension
                        i = ReadInt() 'subtype
                        j = ReadInt() 'size
                        Data = Reader.ReadBytes(j * ReadInt())
                        If i = 13 Then LongNames = Data
                        If i = 20 Then Enc = System.Text.Encoding.GetEncoding(System.Text.Encoding.ASCII.GetString(Data))
                    Case 999 'end of dictionary
                        ReadInt()
                        Exit Do
                    Case Else
                        Throw New Exception("The file holds an unknown record type (" & RecordType & ").")
                End Select
            Loop

            'long variable names replace the short ones
            If LongNames IsNot Nothing Then
                For Each Field As String In Enc.GetString(LongNames).Split(ControlChars.Tab)
                    Pair = Field.Split("="c)
                    i = Names.IndexOf(Pair(0))
                    If i > -1 Then Names(i) = Pair(1)
                Next
            End If

            'cases
            ProgressBar.Maximum = 100
            Do While Width.Count > 0
                ReDim Row(Width.Count - 1)
                For i = 0 To Width.Count - 1
                    Data = New Byte(Segments(i) * 8 - 1) {}
                    For j = 0 To Segments(i) - 1
                        Segment = ReadSegment()
                        If Segment.Length < 8 Then Exit Do
                        Segment.CopyTo(Data, j * 8)
                    Next
                    If Width(i) = 0 Then
                        Row(i) = BitConverter.ToDouble(Order(Data), 0)
                    Else
                        Row(i) = Enc.GetString(Data, 0, Width(i)).TrimEnd()
                    End If
                Next
                Cases.Add(Row)
                ProgressBar.Value = CInt(100 * Reader.BaseStream.Position / Reader.BaseStream.Length)
                Application.DoEvents()
            Loop
            If Cases.Count = 0 Then Throw New Exception("The file holds no cases.")

            Variable.NumberOfVariables = Width.Count
            Variable.NumberOfCases = Cases.Count
            ReDim VarTemp(Width.Count - 1)
            For i = 0 To Width.Count - 1
                If Width(i) = 0 Then
                    VarTemp(i) = New Variable(UniqueVariableName(Names(i)), Variable.Types.Numeric, Cases.Count, 0)
                Else
                    VarTemp(i) = New Variable(UniqueVariableName(Names(i)), Variable.Types.Text, 0, Cases.Count)
                End If
                For d = 0 To Cases.Count - 1
                    If Width(i) > 0 Then
                        VarTemp(i).CaseString(d) = Cases(d)(i)
                    ElseIf Cases(d)(i) = -Double.MaxValue Then 'system-missing
                        VarTemp(i)(d) = VALUE_MISSING
                    Else
                        VarTemp(i)(d) = Cases(d)(i)
                    End If
                Next
            Next
            Return True
        Catch ex As Exception
            MsgBox("Could not load the data file '" & FileName & "'." & ControlChars.Lf & ControlChars.Lf & "Details: " & ex.Message, _
            MsgBoxStyle.Exclamation, "Select Data Source")
            Return False
        Finally
            If Reader IsNot Nothing Then Reader.Close()
        End Try
    End Function
#End Region

#Region "Select Excel Worksheet"
    'ensure that a variable name is unique
    Private Function UniqueVariableName(ByVal NameIn As String) As String
        Dim i As Integer 'counter

        ' Each slot holding the same name adds a "." to the name being checked, and the check
        ' starts again from the first slot. For example, "age" becomes "age." if "age" exists, and
        ' "age.." if "age." exists too, in any slot. Empty slots are skipped.
        For i = 0 To VarTemp.Length - 1
            If IsNothing(VarTemp(i)) = False Then
                If VarTemp(i).Name = NameIn Then
                    NameIn = VarTemp(i).Name & "."
                    i = -1
                End If
            End If
        Next

        Return NameIn
    End Function

    'list the worksheets of an Excel workbook (Mode 0), or read the selected worksheet (Mode 1)
    Private Function LoadExcelData(ByVal FileName As String, ByVal Mode As Byte) As Boolean
        Dim i As Integer 'counter
        Dim Header() As String = Nothing 'the first row holds the variable names
        Dim Row() As String
        Dim Rows As New Collections.Generic.List(Of String())
        Try
            Using Stream As System.IO.FileStream = System.IO.File.OpenRead(FileName), _
            Reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateBinaryReader(Stream)
                If Mode = 0 Then
                    cboWorksheets.Items.Clear()
                    For i = 0 To Reader.ResultsCount - 1
                        WorksheetFullName(i) = Reader.Name
                        cboWorksheets.Items.Add(Reader.Name)
                        Reader.NextResult()
                    Next
                    cboWorksheets.SelectedIndex = 0
                    PanelStep1.Visible = False
                    PanelSelectExcelWorksheet.Visible = True
                    Return True
                End If

                'move to the selected worksheet
                Do While Reader.Name <> WorksheetFullName(cboWorksheets.SelectedIndex) AndAlso Reader.NextResult()
                Loop
                ProgressBar.Maximum = Reader.RowCount
                Do While Reader.Read()
                    ReDim Row(Reader.FieldCount - 1)
                    For i = 0 To Reader.FieldCount - 1
                        Row(i) = Convert.ToString(Reader.GetValue(i), Globalization.CultureInfo.InvariantCulture)
                    Next
                    If Header Is Nothing Then
                        Header = Row
                    ElseIf String.Join("", Row).Trim <> "" Then 'skip empty rows
                        Rows.Add(Row)
                    End If
                    ProgressBar.Value = Math.Min(Rows.Count + 1, ProgressBar.Maximum)
                    Application.DoEvents()
                Loop
            End Using
            StoreVariables(Header, Rows)
            Return True
        Catch ex As Exception
            MsgBox("Could not load the data file '" & FileName & "'." & ControlChars.Lf & ControlChars.Lf & "Details: " & ex.Message, _
            MsgBoxStyle.Exclamation, "Select Data Source")
            Return False
        End Try
    End Function

    'fill VarTemp from rows of fields: a column whose non-empty fields are all numbers is numeric, any other
    'holds text; an empty field is missing
    Private Sub StoreVariables(ByVal Header() As String, ByVal Rows As Collections.Generic.List(Of String()))
        Dim i, d As Integer 'counters
        Dim Columns As Integer = 0
        Dim Numeric As Boolean
        Dim Name As String
        Dim Fields(Rows.Count - 1) As String 'fields of one column
        Dim Values(Rows.Count - 1) As Double

        If Rows.Count = 0 Then Throw New Exception("The file holds no cases.")
        If Header IsNot Nothing Then Columns = Header.Length
        For d = 0 To Rows.Count - 1
            Columns = Math.Max(Columns, Rows(d).Length)
        Next
        Variable.NumberOfVariables = Columns
        Variable.NumberOfCases = Rows.Count
        ReDim VarTemp(Columns - 1)
        For i = 0 To Columns - 1
            Numeric = True
            For d = 0 To Rows.Count - 1
                Fields(d) = ""
                If i < Rows(d).Length Then Fields(d) = Rows(d)(i).Trim
                If Fields(d) = "" Then
                    Values(d) = VALUE_MISSING
                ElseIf Not Double.TryParse(Fields(d), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Values(d)) Then
                    Numeric = False
                End If
            Next
            Name = ""
            If Header IsNot Nothing AndAlso i < Header.Length Then Name = Header(i).Trim
            If Name = "" Then Name = "VAR" & (i + 1)
            If Numeric Then
                VarTemp(i) = New Variable(UniqueVariableName(Name), Variable.Types.Numeric, Rows.Count, 0)
                For d = 0 To Rows.Count - 1
                    VarTemp(i)(d) = Values(d)
                Next
            Else
                VarTemp(i) = New Variable(UniqueVariableName(Name), Variable.Types.Text, 0, Rows.Count)
                For d = 0 To Rows.Count - 1
                    VarTemp(i).CaseString(d) = Fields(d)
                Next
            End If
        Next
    End Sub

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

    'read a tab-delimited data file: one case a line, fields split by tabs
    Private Function LoadTabDelimitedData(ByVal FileName As String) As Boolean
        Dim Lines() As String
        Dim Header() As String = Nothing
        Dim Rows As New Collections.Generic.List(Of String())
        Dim d As Integer 'counter
        Try
            Lines = System.IO.File.ReadAllLines(FileName)
            ProgressBar.Maximum = Lines.Length
            For d = 0 To Lines.Length - 1
                If Lines(d).Trim = "" Then 'skip empty lines
                ElseIf chkReadVariableNamesFromFirstRow2.Checked And Header Is Nothing Then
                    Header = Lines(d).Split(ControlChars.Tab)
                Else
                    Rows.Add(Lines(d).Split(ControlChars.Tab))
                End If
                ProgressBar.Value = d + 1
                Application.DoEvents()
            Next
            StoreVariables(Header, Rows)
            Return True
        Catch ex As Exception
            MsgBox("Could not load the data file '" & FileName & "'." & ControlChars.Lf & ControlChars.Lf & "Details: " & ex.Message, _
            MsgBoxStyle.Exclamation, "Select Data Source")
            Return False
        End Try
    End Function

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

    Private Sub txtMissing_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMissing.KeyPress
        ' Digits, control keys, one "." and one "-" are allowed. txtMissing_TextChanged and
        ' txtMissing_Validating enforce where they may appear.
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

    Private Sub txtMissing_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMissing.TextChanged
        ' A "-" anywhere but the first position is removed and the caret moves to the end.
        If sender.Text.IndexOf("-") <> -1 Then 'i.e. if currently there is a '-' sign somewhere in the string
            If sender.Text.IndexOf("-") <> 0 Then
                'the '-' is not at the beginning of the string: remove it
                sender.Text = sender.Text.Remove(sender.Text.IndexOf("-"), 1)
                sender.SelectionStart = sender.Text.Length
            End If
        End If
    End Sub

    Private Sub txtMissing_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMissing.Validating
        ' Tag holds the designer default -999999, so text that does not parse as a number reverts
        ' to it.
        If IsNumeric(sender.Text) Then 'if user makes number illegal ( aa-8.32-32..1 )
        Else
            sender.Text = sender.Tag 'restore previous setting
        End If
    End Sub

    'mark every numeric value equal to the missing value number as missing
    Private Sub ProcessMissingValues()
        Dim i, d As Integer 'counters
        Dim MissingNumber As Double = CDbl(txtMissing.Text)
        ProcessingMissingValues = True
        btnNext.Enabled = False
        btnCancel.Enabled = False
        ProgressBar2.Maximum = VarTemp.Length
        ProgressBar2.Value = 0
        ProgressBar2.Visible = True
        lblMissingValues.Visible = True
        Me.Invalidate()
        System.Windows.Forms.Application.DoEvents()
        For i = 0 To VarTemp.Length - 1
            If VarTemp(i).Type = Variable.Types.Numeric Then
                For d = 0 To Variable.NumberOfCases - 1
                    If VarTemp(i)(d) = MissingNumber Then VarTemp(i)(d) = VALUE_MISSING
                Next
            End If
            ProgressBar2.Value = i + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        btnCancel.Enabled = True
        ProcessingMissingValues = False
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
                ' Only Types.Numeric is accepted. Any other type gets the not-numeric message and stays
                ' in the list.
                If VarTemp(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = Variable.Types.Numeric Then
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
        g.Dispose()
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
                If VarTemp(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = Variable.Types.Numeric Then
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
        g.Dispose()
    End Sub

    Private Sub btnModerator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModerator.Click
        Dim g As Graphics = lblModerator.CreateGraphics
        If lblModerator.Text = "" Then 'add selected variable
            If lstAvailableVariables.SelectedIndex > -1 Then 'var selected
                If VarTemp(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = Variable.Types.Numeric Then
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
        g.Dispose()
    End Sub

    Private Sub btnCovariates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovariates.Click
        ' One button moves covariates both ways. A selection in the available list wins, and the
        ' two SelectedIndexChanged handlers keep only one list selected and set the arrow
        ' direction.
        If lstAvailableVariables.SelectedIndex > -1 Then
            If VarTemp(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = Variable.Types.Numeric Then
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

    'build Var from the assigned variables, keeping only the cases without a missing value
    Private Function BuildModelVariables() As Boolean
        Dim d, k, c As Integer 'counters
        Dim Count As Integer 'number of complete cases
        Dim MissingFlag As Boolean
        Dim VarIndex(2 + lstCovariates.Items.Count) As Integer 'VarTemp index of each Var slot

        DependentIndex = Variable.GetVariableIndexFromName(lblDependent.Tag)
        IndependentIndex = Variable.GetVariableIndexFromName(lblIndependent.Tag)
        ModeratorIndex = Variable.GetVariableIndexFromName(lblModerator.Tag)
        CovariateIndex = Nothing
        If lstCovariates.Items.Count > 0 Then
            ReDim CovariateIndex(lstCovariates.Items.Count - 1)
            For k = 0 To CovariateIndex.Length - 1
                CovariateIndex(k) = Variable.GetVariableIndexFromName(lstCovariates.Items(k))
            Next
        End If
        Count = ListwiseCompleteCount()
        ' The smallest model has a constant, X1, the moderator (or one dummy), one interaction
        ' term and the covariates; the residual needs at least one more case.
        If Count < 5 + lstCovariates.Items.Count Then
            MsgBox("Only " & Count & " cases have no missing values in the model variables." & _
            ControlChars.Lf & ControlChars.Lf & "This model needs at least " & 5 + lstCovariates.Items.Count & " cases.", _
            MsgBoxStyle.Exclamation, "Assign Model Variables")
            Return False
        End If

        ' Var holds the dependent, independent and moderator at 0 to 2, then the covariates.
        VarIndex(DEPENDENT_INDEX) = DependentIndex
        VarIndex(INDEPENDENT_INDEX) = IndependentIndex
        VarIndex(MODERATOR_INDEX) = ModeratorIndex
        For k = 3 To VarIndex.Length - 1
            VarIndex(k) = CovariateIndex(k - 3)
            CovariateIndex(k - 3) = k
        Next
        ReDim Var(VarIndex.Length - 1)
        For k = 0 To VarIndex.Length - 1
            Var(k) = New Variable(VarTemp(VarIndex(k)).Name, Variable.Types.Numeric, Count, 0)
        Next
        c = 0
        For d = 0 To Variable.NumberOfCases - 1
            MissingFlag = False
            For k = 0 To VarIndex.Length - 1
                If VarTemp(VarIndex(k))(d) = VALUE_MISSING Then MissingFlag = True
            Next
            If MissingFlag = False Then
                For k = 0 To VarIndex.Length - 1
                    Var(k)(c) = VarTemp(VarIndex(k))(d)
                Next
                c += 1
            End If
        Next
        Variable.NumberOfCases = Count
        DependentIndex = DEPENDENT_INDEX
        IndependentIndex = INDEPENDENT_INDEX
        ModeratorIndex = MODERATOR_INDEX
        Return True
    End Function
#End Region

#Region "Step 5"

#Region "Step 5_0: Dichotomous Moderator Coding"
    'show how the two values of a dichotomous moderator are coded; the lower one, coded 0, is the comparison value
    Private Sub ShowDichotomousCoding()
        Dim Values() As Double = CType(Var(ModeratorIndex).UniqueValues.Clone, Double())
        Array.Sort(Values)
        Var(ModeratorIndex).RegressionLevelValues = Values
        Var(ModeratorIndex).ComparisonCategory = Values(0)
        lblPanelStep5_0.Text = "The moderator '" & Var(ModeratorIndex).Name & "' is dichotomous. Its values are coded as shown below, and the value coded 0 is the comparison group."
        lblDichotomous0.Text = " " & Values(0) & "  (coded 0)"
        lblDichotomous1.Text = " " & Values(1) & "  (coded 1)"
        lblStep.Text = "Step 5: Dichotomous Moderator"
        PanelStep5_0.Visible = True
    End Sub
#End Region

#Region "Step 5_1: Select Categorical Moderator Values"
    'list the values of a categorical moderator so that at least two can be picked
    Private Sub ShowModeratorValues()
        Dim Values() As Double = CType(Var(ModeratorIndex).UniqueValues.Clone, Double())
        Dim Value As Double
        Array.Sort(Values)
        For Each Value In Values
            lstAvailableValues.Items.Add(Value)
        Next
        lblPanelStep5_1.Text = "Please select which values of '" & Var(ModeratorIndex).Name & "' you would like to use to draw the interaction graph:"
        lblStep.Text = "Step 5: Select Moderator Values"
        btnNext.Enabled = False
        PanelStep5_1.Visible = True
    End Sub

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
    'keep the picked values as the moderator's levels and offer them as the comparison value
    Private Sub ShowComparisonValues()
        Dim Values(lstSelectedValues.Items.Count - 1) As Double
        Dim i As Integer 'counter
        For i = 0 To Values.Length - 1
            Values(i) = CDbl(lstSelectedValues.Items(i))
        Next
        Array.Sort(Values)
        Var(ModeratorIndex).RegressionLevelValues = Values
        For i = 0 To Values.Length - 1
            lstUniqueValues.Items.Add(Values(i))
        Next
        lblPanelStep5_2.Text = "Please select the value of '" & Var(ModeratorIndex).Name & "' to which the other selected values will be compared:"
        lblStep.Text = "Step 5: Select Comparison Value"
        btnNext.Enabled = False
        PanelStep5_1.Visible = False
        PanelStep5_2.Visible = True
    End Sub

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
    'compute the analysis, write the report and draw the graph
    Private Sub ProcessData()
        Dim d, i, j, c As Integer 'counters
        Dim V As Variable
        Dim Moderator As Variable = Var(ModeratorIndex)
        Dim Levels() As Double = Moderator.RegressionLevelValues
        Dim LevelSD() As Variable.Levels = {Variable.Levels.MinusOneStandardDeviation, Variable.Levels.Mean, Variable.Levels.PlusOneStandardDeviation}
        Dim LevelText() As String = {"Mean - 1 SD", "Mean", "Mean + 1 SD"}
        Dim YLow, YHigh As Double

        PanelStep5_0.Visible = False
        PanelStep5_2.Visible = False
        PanelStep6.Visible = True
        lblStep.Text = "Step 6: Process Data"
        WizardStep = 6
        btnNext.Enabled = False
        btnCancel.Enabled = False
        ProcessingData = True
        Me.Invalidate()
        System.Windows.Forms.Application.DoEvents()
        modStats.StartTime = Now
        MainForm.centerVariables = chkCenterVariables.Checked

        ' A categorical moderator keeps only the cases whose value was picked. A kept case
        ' never moves up, so the cases are packed in place.
        If Moderator.Measure <> VARIABLEMEASURE_SCALE Then
            c = 0
            For d = 0 To Variable.NumberOfCases - 1
                If Array.IndexOf(Levels, Moderator(d)) > -1 Then
                    For Each V In Var
                        V(c) = V(d)
                    Next
                    c += 1
                End If
            Next
            Variable.NumberOfCases = c
        End If
        ProgressBar3.Value = 10

        ' Centring comes before the products are formed. The dependent and a categorical
        ' moderator stay as they are.
        If MainForm.centerVariables = True Then
            ComputeMeansAndSums()
            For j = 1 To Var.Length - 1
                If j <> ModeratorIndex Or Moderator.Measure = VARIABLEMEASURE_SCALE Then
                    For d = 0 To Variable.NumberOfCases - 1
                        Var(j)(d) = Var(j)(d) - Var(j).Mean
                    Next
                End If
            Next
        End If
        ProgressBar3.Value = 20

        ' The interaction term(s) go last in Var, after the dummies. RegressionValue has one slot
        ' per column of X: the constant, then every Var after the dependent, except a categorical
        ' moderator's own column.
        If Moderator.Measure = VARIABLEMEASURE_SCALE Then
            ReDim Preserve Var(Var.Length)
            ReDim InteractionIndex(0)
            InteractionIndex(0) = Var.Length - 1
            Var(InteractionIndex(0)) = New Variable("Interaction term", Variable.Types.Numeric, Variable.NumberOfCases, 0)
            For d = 0 To Variable.NumberOfCases - 1
                Var(InteractionIndex(0))(d) = Var(IndependentIndex)(d) * Moderator(d)
            Next
            ReDim RegressionValue(Var.Length - 1)
        Else
            ' One dummy (1 for the level, 0 otherwise) and one X1 x dummy product per level other
            ' than the comparison value, in the order of Levels.
            ReDim DummyIndex(Levels.Length - 2)
            ReDim InteractionIndex(Levels.Length - 2)
            c = Var.Length
            ReDim Preserve Var(c + 2 * DummyIndex.Length - 1)
            j = 0
            For i = 0 To Levels.Length - 1
                If Levels(i) <> Moderator.ComparisonCategory Then
                    DummyIndex(j) = c + j
                    InteractionIndex(j) = c + DummyIndex.Length + j
                    Var(DummyIndex(j)) = New Variable("Dummy variable " & j + 1, Variable.Types.Numeric, Variable.NumberOfCases, 0)
                    Var(InteractionIndex(j)) = New Variable("Interaction term " & j + 1, Variable.Types.Numeric, Variable.NumberOfCases, 0)
                    For d = 0 To Variable.NumberOfCases - 1
                        If Moderator(d) = Levels(i) Then Var(DummyIndex(j))(d) = 1.0
                        Var(InteractionIndex(j))(d) = Var(IndependentIndex)(d) * Var(DummyIndex(j))(d)
                    Next
                    j += 1
                End If
            Next
            ReDim RegressionValue(Var.Length - 2)
        End If
        ProgressBar3.Value = 30

        ComputeMeansAndSums()
        ComputeStandardDeviations()
        ComputeMinsAndMaxs()
        ComputeZScores()
        ProgressBar3.Value = 50

        ' A continuous moderator is drawn at its mean and one standard deviation either side.
        If Moderator.Measure = VARIABLEMEASURE_SCALE Then
            ReDim Levels(LevelSD.Length - 1)
            For i = 0 To LevelSD.Length - 1
                Levels(i) = Moderator.Mean + LevelSD(i) * Moderator.StandardDeviation
            Next
            Moderator.RegressionLevelValues = Levels
        End If
        MainForm.lines.SetLineArraySize(Levels.Length)
        MainForm.legend.SetItemTextArraySize(Levels.Length)
        For i = 0 To Levels.Length - 1
            If Moderator.Measure = VARIABLEMEASURE_SCALE Then
                MainForm.legend(i) = LevelText(i)
            Else
                MainForm.legend(i) = CStr(Levels(i))
            End If
        Next
        MainForm.legend.TitleText = Moderator.Name

        DoInitialStatisticalComputations()
        ProgressBar3.Value = 70
        GenerateOutput()
        ProgressBar3.Value = 90

        ' Each line runs over the independent variable's range. The y scale covers the dependent
        ' variable and every line's ends.
        YLow = Var(DependentIndex).Min
        YHigh = Var(DependentIndex).Max
        For i = 0 To MainForm.lines.LineCount - 1
            MainForm.lines.XMin(i) = Var(IndependentIndex).Min
            MainForm.lines.XMax(i) = Var(IndependentIndex).Max
            MainForm.lines.YMin(i) = MainForm.lines.Slope(i) * MainForm.lines.XMin(i) + MainForm.lines.Intercept(i)
            MainForm.lines.YMax(i) = MainForm.lines.Slope(i) * MainForm.lines.XMax(i) + MainForm.lines.Intercept(i)
            YLow = Math.Min(YLow, Math.Min(MainForm.lines.YMin(i), MainForm.lines.YMax(i)))
            YHigh = Math.Max(YHigh, Math.Max(MainForm.lines.YMin(i), MainForm.lines.YMax(i)))
        Next
        MainForm.xAxis.Text = Var(IndependentIndex).Name
        MainForm.yAxis.Text = Var(DependentIndex).Name
        FitAxisScale(MainForm.xAxis, Var(IndependentIndex).Min, Var(IndependentIndex).Max)
        FitAxisScale(MainForm.yAxis, YLow, YHigh)
        MainForm.DefaultGraphSetup()
        ProgressBar3.Value = 100

        lblProcessingData.Text = "Processing Complete."
        imgDone.Visible = True
        ProcessingData = False
        btnNext.Text = "&Finish"
        btnNext.Enabled = True
        btnNext.Focus()
    End Sub

    'set an axis scale around Low to High with a step of 1, 2 or 5 times a power of ten
    Private Sub FitAxisScale(ByVal A As Axis, ByVal Low As Double, ByVal High As Double)
        Dim Increment, Power As Double
        If High <= Low Then
            Low -= 1
            High += 1
        End If
        ' Aim at about five steps; e.g. a range of 0.3 to 9.7 gives steps of 2 from 0 to 10.
        Increment = (High - Low) / 5
        Power = 10 ^ Math.Floor(Math.Log10(Increment))
        If Increment / Power <= 1 Then
            Increment = Power
        ElseIf Increment / Power <= 2 Then
            Increment = 2 * Power
        ElseIf Increment / Power <= 5 Then
            Increment = 5 * Power
        Else
            Increment = 10 * Power
        End If
        A.ScaleNumberOfDecimals = Math.Max(0, -CInt(Math.Floor(Math.Log10(Increment))))
        A.ScaleIncrement = Math.Round(Increment, A.ScaleNumberOfDecimals)
        A.ScaleMin = Math.Round(Math.Floor(Low / Increment) * Increment, A.ScaleNumberOfDecimals)
        A.ScaleMax = Math.Round(Math.Ceiling(High / Increment) * Increment, A.ScaleNumberOfDecimals)
    End Sub
#End Region


End Class
End Namespace
