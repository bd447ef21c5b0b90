''' <summary>
''' Tests frmNewGraphWizard's loaders against files in tests/data: tab-delimited text with and
''' without a name row, a workbook with two worksheets, and compressed and uncompressed SPSS files.
''' Private loaders and click handlers are reached through CallPrivate, and results are read from
''' the shared VarTemp array. Empty or missing numeric cells must come back as VALUE_MISSING, and
''' text columns are read through CaseString.
''' </summary>
Public Class LoaderTests

    Private Shared Function Names() As String()
        Return VarTemp.Select(Function(v) v.Name).ToArray()
    End Function

    ''' <summary>
    ''' Type code of each variable; these tests expect 0 for numeric columns and 1 for text columns.
    ''' </summary>
    Private Shared Function Types() As Byte()
        Return VarTemp.Select(Function(v) v.Type).ToArray()
    End Function

    <Fact>
    Public Sub TabDelimitedWithNameRowLoadsThroughOK()
        OnUi(Sub()
                 Dim w As New frmNewGraphWizard()
                 ' SetFilename gives the wizard the file its Browse step would pick, and the OK
                 ' handler then loads that file.
                 SetFilename(w, DataFile("names.dat"))
                 w.chkReadVariableNamesFromFirstRow2.Checked = True
                 CallPrivate(w, "btnTDOK_Click", w.btnTDOK, EventArgs.Empty)
                 ' The status label reports the counts as "[ n variables, n cases ]".
                 Assert.Equal("[ 4 variables, 3 cases ]", w.lblLoadStatus.Text)
                 Assert.Equal({"x", "y", "label", "x."}, Names())
                 Assert.Equal(New Byte() {0, 0, 1, 0}, Types())
                 ' VarTemp(i)(j) is case j of variable i; the empty middle cell of y reads back as
                 ' VALUE_MISSING.
                 Assert.Equal(2.5, VarTemp(1)(0))
                 Assert.Equal(VALUE_MISSING, VarTemp(1)(1))
                 Assert.Equal(-4.0, VarTemp(1)(2))
                 Assert.Equal("blue", VarTemp(2).CaseString(1))
                 w.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub TabDelimitedWithoutNameRowNamesVariables()
        OnUi(Sub()
                 Dim w As New frmNewGraphWizard()
                 w.chkReadVariableNamesFromFirstRow2.Checked = False
                 ' Here the loader is called directly and returns True on success; with no name
                 ' row the variables are named VAR1, VAR2 in column order, and every row is a
                 ' case.
                 Assert.True(CBool(CallPrivate(w, "LoadTabDelimitedData", DataFile("nonames.dat"))))
                 Assert.Equal({"VAR1", "VAR2"}, Names())
                 Assert.Equal(3, Variable.NumberOfCases)
                 Assert.Equal(-4.5, VarTemp(0)(2))
                 Assert.Equal(VALUE_MISSING, VarTemp(1)(1))
                 w.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub ExcelListsWorksheetsAndLoadsTheSelectedOne()
        OnUi(Sub()
                 Dim w As New frmNewGraphWizard()
                 SetFilename(w, DataFile("two.xls"))
                 ' Loading with sheet argument 0 fills cboWorksheets with the sheet names and
                 ' selects the first; choosing index 1 and clicking the worksheet step's OK then
                 ' loads "People" instead.
                 Assert.True(CBool(CallPrivate(w, "LoadExcelData", DataFile("two.xls"), CByte(0))))
                 Assert.Equal({"First", "People"}, w.cboWorksheets.Items.Cast(Of String)().ToArray())
                 Assert.Equal(0, w.cboWorksheets.SelectedIndex)
                 w.cboWorksheets.SelectedIndex = 1
                 CallPrivate(w, "btnSEWOK_Click", w.btnSEWOK, EventArgs.Empty)
                 Assert.Equal("[ 3 variables, 3 cases ]", w.lblLoadStatus.Text)
                 Assert.Equal({"age", "name", "score"}, Names())
                 Assert.Equal(New Byte() {0, 1, 0}, Types())
                 Assert.Equal(21.5, VarTemp(0)(0))
                 Assert.Equal("bob", VarTemp(1).CaseString(1))
                 Assert.Equal(VALUE_MISSING, VarTemp(2)(1))
                 w.Dispose()
             End Sub)
    End Sub

    <Theory>
    <InlineData("compressed.sav")>
    <InlineData("uncompressed.sav")>
    Public Sub SpssLoadsNumbersStringsLongNamesAndSystemMissing(ByVal file As String)
        OnUi(Sub()
                 Dim w As New frmNewGraphWizard()
                 Assert.True(CBool(CallPrivate(w, "LoadSpssData", DataFile(file))))
                 ' Names longer than eight characters must come through whole.
                 Assert.Equal({"age", "longscorename", "groupname"}, Names())
                 Assert.Equal(New Byte() {0, 0, 1}, Types())
                 Assert.Equal(3, Variable.NumberOfCases)
                 Assert.Equal(47.25, VarTemp(0)(2))
                 ' A system-missing value in the file reads back as VALUE_MISSING, like an empty
                 ' text cell.
                 Assert.Equal(VALUE_MISSING, VarTemp(1)(1))
                 Assert.Equal(5.0, VarTemp(1)(2))
                 Assert.Equal("gamma ray", VarTemp(2).CaseString(2))
                 w.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub SpssRefusesAnotherKindOfFileNamingIt()
        OnUi(Sub()
                 Dim w As New frmNewGraphWizard()
                 Dim result As Object = Nothing
                 ' Dialogs captures the single message shown when a text file is given to the SPSS
                 ' loader, which then returns False.
                 Dim shown = Dialogs(Sub() result = CallPrivate(w, "LoadSpssData", DataFile("names.dat")))
                 Assert.False(CBool(result))
                 Assert.Single(shown)
                 Assert.Contains("names.dat", shown(0))
                 Assert.Contains("not an SPSS data file", shown(0))
                 w.Dispose()
             End Sub)
    End Sub

End Class
