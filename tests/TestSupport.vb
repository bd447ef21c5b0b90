' The program's forms are shared by every test (modMain.MainForm above all), so the tests run one at a
' time, all on one thread that owns those forms.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestSupport

    Private ReadOnly queue As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ui As System.Threading.Thread

    ''' <summary>
    ''' Runs the action on the tests' UI thread and rethrows what it throws.
    ''' </summary>
    Public Sub OnUi(ByVal action As Action)
        SyncLock queue
            If ui Is Nothing Then
                ui = New System.Threading.Thread(Sub()
                                                     For Each a As Action In queue.GetConsumingEnumerable()
                                                         a()
                                                     Next
                                                 End Sub)
                ui.SetApartmentState(System.Threading.ApartmentState.STA)
                ui.IsBackground = True
                ui.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New System.Threading.ManualResetEventSlim()
            queue.Add(Sub()
                          Try
                              action()
                          Catch ex As Exception
                              failure = ex
                          Finally
                              done.Set()
                          End Try
                      End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Runs the action (on the UI thread) and returns "caption: message" for each modal window that
    ''' opened meanwhile. Message boxes are closed; other windows go to answer, or are closed when
    ''' there is none.
    ''' </summary>
    Public Function Dialogs(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        ' Windows already open, such as an outer dialog, are left alone.
        Dim handled As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible))
        Dim t As New Timer()
        t.Interval = 100
        AddHandler t.Tick, Sub()
                               handled.RemoveWhere(Function(f) Not f.Visible)
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Visible AndAlso f.Modal AndAlso Not handled.Contains(f) Then
                                       handled.Add(f)
                                       seen.Add(f.Text & ": " & MessageText(f))
                                       If answer Is Nothing OrElse f.GetType().Name = "MessageBoxForm" Then f.Close() Else answer(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ' Mono's message box draws its text itself and keeps it in a private field.
    Private Function MessageText(ByVal f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If field Is Nothing Then Return String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text))
        Return CStr(field.GetValue(f))
    End Function

    ''' <summary>
    ''' Calls a private member of a form the way its own event wiring would.
    ''' </summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Sets the file the wizard's Browse step would have picked.
    ''' </summary>
    Public Sub SetFilename(ByVal w As frmNewGraphWizard, ByVal file As String)
        w.GetType().GetField("Filename", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(w, file)
    End Sub

    ''' <summary>
    ''' Full path of a file in tests/data, copied beside the test assembly.
    ''' </summary>
    Public Function DataFile(ByVal name As String) As String
        Return IO.Path.Combine(IO.Path.GetDirectoryName(GetType(TestSupport).Assembly.Location), "data", name)
    End Function

    ''' <summary>
    ''' A graph on modMain.MainForm set up the way the wizard ends: two lines below y = 6 on x and y scales
    ''' of 0 to 10 by 2, so the chart area's top left corner stays empty.
    ''' </summary>
    Public Sub DrawTestGraph()
        If Not MainForm.Visible Then Dialogs(Sub() MainForm.Show())
        MainForm.lines.SetLineArraySize(2)
        MainForm.legend.SetItemTextArraySize(2)
        MainForm.legend.TitleText = "z"
        MainForm.legend(0) = "Low"
        MainForm.legend(1) = "High"
        MainForm.lines.Slope(0) = 0.5
        MainForm.lines.Intercept(0) = 1
        MainForm.lines.Slope(1) = -0.3
        MainForm.lines.Intercept(1) = 4
        For i As Integer = 0 To 1
            MainForm.lines.XMin(i) = 0
            MainForm.lines.XMax(i) = 10
            MainForm.lines.YMin(i) = 1
            MainForm.lines.YMax(i) = 6
        Next
        MainForm.xAxis.Text = "x"
        MainForm.yAxis.Text = "y"
        For Each a As Axis In {MainForm.xAxis, MainForm.yAxis}
            a.ScaleMin = 0
            a.ScaleMax = 10
            a.ScaleIncrement = 2
            a.ScaleNumberOfDecimals = 0
        Next
        MainForm.DefaultGraphSetup()
    End Sub

    Public Sub SelectNode(ByVal path As String)
        MainForm.Tree.SelectedNode = MainForm.Tree.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(n.Nodes.Cast(Of TreeNode)())).First(Function(n) n.FullPath = path)
    End Sub

End Module
