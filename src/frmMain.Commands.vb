Option Explicit On
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing.Imaging
Namespace Interaction
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zero-based index into txtStatisticalOutput.Text where the next printed page starts;
    ''' PrintPage advances it and sets it back to 0 after the last page, so each print job begins at
    ''' the top.
    ''' </summary>
    Private charId As Integer

    Private Sub DebugGraph()
    End Sub

    ''' <summary>
    ''' Applies the default look to the graph objects already in the fields, draws the graph, and
    ''' shows the graph panel, the property tree and the tab control.
    ''' </summary>
    Public Sub DefaultGraphSetup()

        Dim i, j As Integer

        ' --- interaction graph ---
        iGraph.BackColor = Color.White
        iGraph.Border = True
        iGraph.Size = New SizeF(533, 400)
        ' --- title ---
        title.Font = New Font("Arial", 14, FontStyle.Bold)
        title.Text = "Title"
        title.Visible = False
        ' --- x-axis ---
        xAxis.Font = New Font("Arial", 12, FontStyle.Bold)
        xAxis.ScaleFont = New Font("Arial", 10, FontStyle.Bold)
        xAxis.Visible = True
        ' --- y-axis ---
        yAxis.Font = New Font("Arial", 12, FontStyle.Bold)
        yAxis.ScaleFont = New Font("Arial", 10, FontStyle.Bold)
        yAxis.Visible = True
        ' --- legend ---
        legend.ItemFont = New Font("Arial", 8, FontStyle.Regular)
        legend.TitleFont = New Font("Arial", 10, FontStyle.Bold)
        legend.Visible = True
        ' --- chart area ---
        chartArea.BackColor = Color.Gainsboro
        chartArea.Border = True
        ' --- interaction lines ---
        lines.AntiAlias = True
        j = 0
        For i = 0 To lines.LineCount - 1
            lines.LineWidth(i) = 3.0!
            lines.LineColor(i) = GetColor(i)
            lines.LineStyle(i) = j
            j = j + 1
            If j = 5 Then
                j = 0
            End If
        Next i

        ' --- set modified to false ---
        modified = False
        ' --- ---

        DrawGraph()
        ' --- resize and load tree ---
        If PanelGraph.Visible = False Then
            PanelGraph.Visible = True
        End If
        ' LoadTree clears and rebuilds the tree, so calling it again does not duplicate nodes.
        LoadTree()
        If Tree.Visible = False Then
            Tree.Visible = True
        End If
        HidePanels()
        ' The first tab is selected only when the tab control was hidden, so a visible control
        ' keeps the tab the user was on.
        If TabControl.Visible = False Then
            TabControl.Visible = True
            TabControl.SelectedIndex = 0
        End If
        ' --- ---
        ' --- now that the graph is built, set modified to true ---
        modified = True
        ' --- ---
    End Sub

    ''' <summary>
    ''' Gives each of line indexes 0 to 9 its own color; any other index matches no case and the
    ''' function returns the default Color value.
    ''' </summary>
    Private Function GetColor(ByVal i As Integer) As Color
        Select Case i
            Case 0
                Return Color.Red
            Case 1
                Return Color.Green
            Case 2
                Return Color.Blue
            Case 3
                Return Color.Purple
            Case 4
                Return Color.Olive
            Case 5
                Return Color.Teal
            Case 6
                Return Color.Fuchsia
            Case 7
                Return Color.Yellow
            Case 8
                Return Color.Aqua
            Case 9
                Return Color.Maroon
        End Select
    End Function

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String
        Dim args() As String
        ' --- add the product version without its last number to main window title ---
        Me.Text = "Interaction  " + Application.ProductVersion.Substring(0, Application.ProductVersion.LastIndexOf("."))
        ' --- register hot keys if product is unregistered---
        If Registered = False Then
            s = "IGHK1"
            HotkeyID1 = GlobalAddAtom(s)
            s = "IGHK2"
            HotkeyID2 = GlobalAddAtom(s)
            RegisterHotKey(Me.Handle, HotkeyID1, MOD_ALT, &H2C)
            RegisterHotKey(Me.Handle, HotkeyID2, 0, &H2C)
            Me.Text = Me.Text + " unregistered"
            Me.MenuHelpRegisterNow.Visible = True
        End If
        ' Condition 0 leaves only New, Open, Exit, Online Help and About enabled, since no graph
        ' exists yet.
        SetCondition(0)
        ' --- don't show form until it is resized ---
        LoadTree()
        HidePanels()
        TabControl.Visible = False
        ' With modified False, the first New, Open or Close asks nothing to save.
        modified = False
        ResizeForm()

        ' --- open file if one is specified when loading the program ---
        args = Environment.GetCommandLineArgs
        If args.Length > 1 Then
            s = args(1)
            If IO.File.Exists(s) Then
                ' Mode 1 skips the open dialog and uses the given path.
                FileOpenGraph(1, s)
            End If
        Else
            startup = True
        End If

    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim iReturn As Integer
        If modified = True Then
            iReturn = MsgBox("The current analysis has been modified. Would you like to save these changes before exiting?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Exit")
            If iReturn = MsgBoxResult.Yes Then
                ' The close is cancelled before FileSave runs, so the window stays open; after a
                ' successful save modified is False and the next close asks nothing, while a
                ' cancelled save leaves modified True.
                e.Cancel = True
                FileSave()
                Exit Sub
            ElseIf iReturn = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        Var = Nothing
        ' Mirrors the Registered test in frmMain_Load, which decides whether the hot keys and
        ' atoms exist.
        If Registered = False Then
            UnregisterHotKey(Me.Handle, HotkeyID1)
            UnregisterHotKey(Me.Handle, HotkeyID2)
            GlobalDeleteAtom(HotkeyID1)
            GlobalDeleteAtom(HotkeyID2)
        End If
    End Sub

    ''' <summary>
    ''' WM_HOTKEY is not passed on to the base class, so presses of the registered hot keys are
    ''' taken in and do nothing; every other message goes through unchanged.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' --- check if user has pressed one of the registered hot keys ---
        If m.Msg <> WM_HOTKEY Then
            MyBase.WndProc(m)
        End If
    End Sub

    ''' <summary>
    ''' Mode 0 asks for a file with the open dialog, any other Mode opens FileNameIn; answering No
    ''' to the prompt keeps the current graph untouched.
    ''' </summary>
    Private Sub FileOpenGraph(ByVal Mode As Integer, ByVal FileNameIn As String)
        Dim iReturn As Integer
        Dim sFileName As String
        Dim al As New ArrayList
        Dim bf As New BinaryFormatter
        If modified = True Then
            iReturn = MsgBox("The current graph has been modified. Do you want to open a new graph without saving these changes?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Open Graph and Analysis")
            If iReturn = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Try
            If Registered = True Then
                If Mode = 0 Then
                    OpenFileDialog.Filter = "Interaction Graph and Analysis (*.igc)|*.igc"
                    OpenFileDialog.FilterIndex = 1
                    OpenFileDialog.Title = "Open Graph and Analysis"
                    OpenFileDialog.FileName = ""
                    OpenFileDialog.ShowDialog()
                    sFileName = OpenFileDialog.FileName
                Else
                    sFileName = FileNameIn
                End If
                ' An empty name, as the dialog gives on Cancel, leaves the current graph as it is.
                If sFileName <> "" Then
                    ' A graph file may come from anyone, so it may name only the types FileSave writes.
                    bf.Binder = New GraphFileBinder
                    ' FileMode.Open throws when the file is missing, and the Catch below shows the
                    ' message.
                    Using fs As New System.IO.FileStream(sFileName, IO.FileMode.Open)
                        al = bf.Deserialize(fs)
                    End Using
                    al.TrimToSize()
                    ' Items are read in the order FileSave adds them; a list with fewer than eight
                    ' items throws on these indices, and since fields are replaced one by one, the
                    ' fields set before the throw keep the file's values.
                    iGraph = al(0)
                    title = al(1)
                    xAxis = al(2)
                    yAxis = al(3)
                    legend = al(4)
                    chartArea = al(5)
                    lines = al(6)
                    statisticalOutput = al(7)
                    ' --- set modified to false ---
                    modified = False
                    ' --- ---
                    DrawGraph()
                    ' The output tab text comes from the loaded statisticalOutput, keeping the
                    ' text box in step with the file.
                    txtStatisticalOutput.Text = statisticalOutput.Text
                    ' --- resize and load tree ---
                    If PanelGraph.Visible = False Then
                        PanelGraph.Visible = True
                    End If
                    LoadTree()
                    If Tree.Visible = False Then
                        Tree.Visible = True
                    End If
                    HidePanels()
                    If TabControl.Visible = False Then
                        TabControl.Visible = True
                    End If
                    ' --- ---
                    Exit Sub
                End If
            Else
                MsgBox("This feature is available only to registered users!", MsgBoxStyle.Information, "Open Graph and Analysis")
                ' Unregistered users get the notice and then the registration dialog instead of
                ' the open dialog.
                registerDialog.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox("An error occured while trying to open the graph canvas." + vbCrLf + vbCrLf + "Details: " + ex.Message, MsgBoxStyle.Exclamation, "Open Graph and Analysis")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the eight graph objects as one ArrayList in the fixed order FileOpenGraph reads them
    ''' back.
    ''' </summary>
    Private Sub FileSave()
        Dim sFileName As String
        Dim al As New ArrayList
        Dim bf As New BinaryFormatter
        Try
            If Registered = True Then
                SaveFileDialog.Filter = "Interaction Graph and Analysis (*.igc)|*.igc"
                SaveFileDialog.FilterIndex = 1
                SaveFileDialog.Title = "Save Graph and Analysis"
                SaveFileDialog.FileName = ""
                SaveFileDialog.ShowDialog()
                If SaveFileDialog.FileName <> "" Then
                    sFileName = SaveFileDialog.FileName
                    ' --- add ALL objects to arraylist ---
                    al.Add(iGraph)
                    al.Add(title)
                    al.Add(xAxis)
                    al.Add(yAxis)
                    al.Add(legend)
                    al.Add(chartArea)
                    al.Add(lines)
                    al.Add(statisticalOutput)
                    al.TrimToSize()
                    ' FileMode.Create replaces an existing file of the same name.
                    Using fs As New System.IO.FileStream(sFileName, IO.FileMode.Create)
                        bf.Serialize(fs, al)
                    End Using
                    ' --- set modified to false ---
                    modified = False
                    ' --- ---
                    Exit Sub
                End If
            Else
                MsgBox("This feature is available only to registered users!", MsgBoxStyle.Information, "Save Graph and Analysis")
                registerDialog.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox("An error occured while trying to save the graph canvas." + vbCrLf + vbCrLf + "Details: " + ex.Message, MsgBoxStyle.Exclamation, "Save Graph and Analysis")
        End Try
    End Sub

    ''' <summary>
    ''' The chosen filter decides the output: 1 and 3 save the image as it is, 2 and 4 resample it
    ''' to 300 dpi first, and 3 and 4 write JPEG.
    ''' </summary>
    Private Sub FileExportGraph()
        Dim sFileName As String
        ' Quality 100 is passed only to the JPEG encoder, in cases 3 and 4.
        Dim e As New EncoderParameter(Encoder.Quality, 100L)
        Dim f As New EncoderParameters(1)
        Dim b As Bitmap
        Try
            If Registered = True Then
                SaveFileDialog.Filter = "Bitmap Image (*.bmp)|*.bmp|Publication Ready (300 dpi) Bitmap Image (*.bmp)|*.bmp|JPEG Image (*.jpg)|*.jpg|Publication Ready (300 dpi) JPEG Image (*.jpg)|*.jpg"
                SaveFileDialog.FilterIndex = 1
                SaveFileDialog.Title = "Export Graph"
                SaveFileDialog.FileName = ""
                SaveFileDialog.ShowDialog()
                If SaveFileDialog.FileName <> "" Then
                    sFileName = SaveFileDialog.FileName
                    Select Case SaveFileDialog.FilterIndex
                        Case 1
                            Graph.Image.Save(sFileName, ImageFormat.Bmp)
                        Case 2
                            ' The pixel size is scaled so the printed size stays the same at 300
                            ' dpi; an image of 533 by 400 pixels at 96 dpi becomes 1666 by 1250
                            ' pixels, since 300 * 533 / 96 = 1665.6 rounds to 1666.
                            b = New Bitmap(Graph.Image, Convert.ToInt32(300 * Graph.Image.Width / Graph.Image.HorizontalResolution), Convert.ToInt32(300 * Graph.Image.Height / Graph.Image.VerticalResolution))
                            b.SetResolution(300, 300)
                            b.Save(sFileName, ImageFormat.Bmp)
                            b.Dispose()
                        Case 3
                            f.Param(0) = e
                            Dim g As ImageCodecInfo = GetEncoderInfo("image/jpeg")
                            Graph.Image.Save(sFileName, g, f)
                        Case 4
                            f.Param(0) = e
                            Dim g As ImageCodecInfo = GetEncoderInfo("image/jpeg")
                            b = New Bitmap(Graph.Image, Convert.ToInt32(300 * Graph.Image.Width / Graph.Image.HorizontalResolution), Convert.ToInt32(300 * Graph.Image.Height / Graph.Image.VerticalResolution))
                            b.SetResolution(300, 300)
                            b.Save(sFileName, g, f)
                            b.Dispose()
                    End Select
                    Exit Sub
                End If
            Else
                MsgBox("This feature is available only to registered users!", MsgBoxStyle.Information, "Export Graph")
                registerDialog.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox("An error occured while trying to export the graph." + vbCrLf + vbCrLf + "Details: " + ex.Message, MsgBoxStyle.Exclamation, "Export Graph")
        End Try
    End Sub

    ''' <summary>
    ''' Each call prints one page of the statistical output, starting at charId, and tells the print
    ''' job through HasMorePages whether another call is needed.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        Dim printFont As Font = New Font("Courier New", 9)
        Dim pagesetup As Printing.PageSettings
        Dim marginTop, marginLeft As Integer
        Dim printHeight, printWidth As Integer
        Dim charactersOnPage, linesPerPage As Integer
        Dim sf As StringFormat
        Dim rtf As RectangleF
        Dim layoutHeight As Integer
        Dim temp As Integer
        Try
            ' --- set margins ---
            pagesetup = Me.PrintDocument.DefaultPageSettings
            ' Paper size and margins share the same unit, so the printable area is the paper less
            ' both margins on each axis.
            printHeight = pagesetup.PaperSize.Height - pagesetup.Margins.Top - pagesetup.Margins.Bottom
            printWidth = pagesetup.PaperSize.Width - pagesetup.Margins.Left - pagesetup.Margins.Right
            marginLeft = pagesetup.Margins.Left
            marginTop = pagesetup.Margins.Top
            pagesetup = Nothing
            ' PaperSize gives portrait dimensions, so in landscape the printable width and height
            ' are swapped.
            If Me.PrintDocument.DefaultPageSettings.Landscape = True Then
                temp = printHeight
                printHeight = printWidth
                printWidth = temp
            End If
            ' --- set number of lines per page ---
            linesPerPage = CInt(printHeight / printFont.Height)
            ' --- set printing rectangle ---
            rtf = New RectangleF(marginLeft, marginTop, printWidth, printHeight)
            ' --- set string format ---
            sf = New StringFormat(StringFormatFlags.LineLimit)
            ' --- print text and get layout height and characters on page ---
            e.Graphics.MeasureString(Mid(txtStatisticalOutput.Text, charId + 1), printFont, New SizeF(printWidth, printHeight), sf, charactersOnPage, _
                layoutHeight)
            e.Graphics.DrawString(Mid(Me.txtStatisticalOutput.Text, Me.charId + 1), printFont, _
                System.Drawing.Brushes.Black, rtf, sf)
            ' --- set start position for next page ---
            charId += charactersOnPage
            ' --- if start position does not exceed text length, set has more pages to true ---
            If charId < Me.txtStatisticalOutput.Text.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' Resetting here lets the next print job start from the first character.
                charId = 0
            End If
        Catch ex As Exception
            MsgBox("An error occured while trying to print." + vbCrLf + vbCrLf + "Details: " + ex.Message, MsgBoxStyle.Exclamation, "Print Statistical Output")
        End Try
    End Sub

    Private Sub FilePrintStatisticalOutput()
        Try
            If Registered = True Then
                If PrintDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Print raises PrintPage once per page for as long as the handler sets
                    ' HasMorePages.
                    PrintDocument.Print()
                End If
            Else
                MsgBox("This feature is available only to registered users!", MsgBoxStyle.Information, "Print Statistical Output")
                registerDialog.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox("An error occured while trying to print." + vbCrLf + vbCrLf + "Details: " + ex.Message, MsgBoxStyle.Exclamation, "Print Statistical Output")
        End Try
    End Sub

    Private Sub OnlineHelp()
        Try
            System.Diagnostics.Process.Start("http://www.statsoftware.example/Interaction/help.aspx")
        Catch ex As Exception
            MsgBox("Could not open online help." + vbLf + vbLf + "Details: " + ex.Message + vbLf + vbLf + "Please point your web browser to: http://www.statsoftware.example/Interaction/help.aspx", MsgBoxStyle.Exclamation, "Online Help")
        End Try
    End Sub

    Private Sub MenuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileExit.Click
        Me.Close()
    End Sub

    Private Sub ToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick
        ' Buttons are told apart by their image index, so changing a button's image changes the
        ' command it runs.
        Select Case e.Button.ImageIndex
            Case 0
                NewInteractionGraph()
            Case 1
                FileOpenGraph(0, "")
            Case 2
                FileSave()
            Case 3
                FileExportGraph()
            Case 4
                FilePrintStatisticalOutput()
            Case 5
                EditCut()
            Case 6
                EditCopy()
            Case 7
                EditPaste()
            Case 8
                EditDelete()
            Case 9
                OnlineHelp()
        End Select
    End Sub

    Private Sub MenuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileNew.Click
        NewInteractionGraph()
    End Sub

    Private Sub NewInteractionGraph()
        ' --- start new graph process ---
        Dim f As New frmNewGraphWizard
        Dim iReturn As Integer
        If modified = True Then
            iReturn = MsgBox("The current analysis has been modified. Would you like to save these changes before beginning a new analysis?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "New Analysis")
            ' Yes saves and returns without opening the wizard, so the user starts New again
            ' afterwards; the unused wizard is disposed on every early return.
            If iReturn = MsgBoxResult.Yes Then
                f.Dispose()
                FileSave()
                Exit Sub
            ElseIf iReturn = MsgBoxResult.Cancel Then
                f.Dispose()
                Exit Sub
            End If
        End If
        ' The menus are disabled and the analysis state cleared before the wizard opens as a modal
        ' dialog.
        EnableForm(False)
        TabControl.Visible = False
        modified = False
        modStats.ResetAllGlobalVariables()
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Most menu items and every toolbar button follow e, but both View items are always disabled
    ''' and unchecked; SetCondition turns on again only what its condition allows.
    ''' </summary>
    Private Sub EnableForm(ByVal e As Boolean)
        Dim i As Integer
        ' --- disable form and fix check marks ---
        MenuFileNew.Enabled = e
        MenuFileOpen.Enabled = e
        MenuFileSave.Enabled = e
        MenuFileExportGraph.Enabled = e
        MenuFilePrintStatisticalOutput.Enabled = e
        MenuFileExit.Enabled = e
        MenuEditCut.Enabled = e
        MenuEditCopy.Enabled = e
        MenuEditPaste.Enabled = e
        MenuEditDelete.Enabled = e
        MenuViewInteractionGraph.Enabled = False
        MenuViewInteractionGraph.Checked = False
        MenuViewStatisticalOutput.Enabled = False
        MenuViewStatisticalOutput.Checked = False
        MenuHelpOnlineHelp.Enabled = e
        MenuHelpAbout.Enabled = e
        For i = 0 To ToolBar.Buttons.Count - 1
            ToolBar.Buttons(i).Enabled = e
        Next i
    End Sub

    ''' <summary>
    ''' Starts from everything disabled, then enables the set for condition 0 (no graph), 1 (a graph
    ''' open) or 2 (an object selected); any other value leaves everything disabled.
    ''' </summary>
    Public Sub SetCondition(ByVal c As Integer)
        EnableForm(False)
        Select Case c
            ' --- enable menus according to current condition ---
            Case 0 ' always available --- nothing is selected yet ---
                MenuFileNew.Enabled = True
                MenuFileOpen.Enabled = True
                MenuFileExit.Enabled = True
                MenuHelpOnlineHelp.Enabled = True
                MenuHelpAbout.Enabled = True
                ToolBarFileNew.Enabled = True
                ToolBarFileOpen.Enabled = True
                ToolBarOnlineHelp.Enabled = True
            Case 1 ' --- a graph is open ---
                MenuFileNew.Enabled = True
                MenuFileOpen.Enabled = True
                MenuFileSave.Enabled = True
                MenuFileExportGraph.Enabled = True
                MenuFilePrintStatisticalOutput.Enabled = True
                MenuFileExit.Enabled = True
                MenuViewInteractionGraph.Enabled = True
                MenuViewStatisticalOutput.Enabled = True
                ' The View check marks follow the selected tab, index 0 being the graph.
                If TabControl.SelectedIndex = 0 Then
                    MenuViewInteractionGraph.Checked = True
                    MenuViewStatisticalOutput.Checked = False
                Else
                    MenuViewInteractionGraph.Checked = False
                    MenuViewStatisticalOutput.Checked = True
                End If
                MenuHelpOnlineHelp.Enabled = True
                MenuHelpAbout.Enabled = True
                ToolBarFileNew.Enabled = True
                ToolBarFileOpen.Enabled = True
                ToolBarFileSave.Enabled = True
                ToolBarFileExportGraph.Enabled = True
                ToolBarFilePrintStatisticalOutput.Enabled = True
                ToolBarOnlineHelp.Enabled = True
            Case 2 ' --- an object is selected ---
                MenuFileNew.Enabled = True
                MenuFileOpen.Enabled = True
                MenuFileSave.Enabled = True
                MenuFileExportGraph.Enabled = True
                MenuFilePrintStatisticalOutput.Enabled = True
                MenuFileExit.Enabled = True
                MenuEditCut.Enabled = True
                MenuEditCopy.Enabled = True
                MenuEditPaste.Enabled = True
                MenuEditDelete.Enabled = True
                MenuViewInteractionGraph.Enabled = True
                MenuViewStatisticalOutput.Enabled = True
                If TabControl.SelectedIndex = 0 Then
                    MenuViewInteractionGraph.Checked = True
                    MenuViewStatisticalOutput.Checked = False
                Else
                    MenuViewInteractionGraph.Checked = False
                    MenuViewStatisticalOutput.Checked = True
                End If
                MenuHelpOnlineHelp.Enabled = True
                MenuHelpAbout.Enabled = True
                ToolBarFileNew.Enabled = True
                ToolBarFileOpen.Enabled = True
                ToolBarFileSave.Enabled = True
                ToolBarFileExportGraph.Enabled = True
                ToolBarFilePrintStatisticalOutput.Enabled = True
                ToolBarEditCut.Enabled = True
                ToolBarEditCopy.Enabled = True
                ToolBarEditPaste.Enabled = True
                ToolBarEditDelete.Enabled = True
                ToolBarOnlineHelp.Enabled = True
        End Select
    End Sub

    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeForm()
    End Sub

    Private Sub ResizeForm()
        Dim major As Integer
        major = Environment.OSVersion.Version.Major
        ' --- this statement fixes bug in Windows 98 wherein form constantly resizes at run time
        Me.TabControl.Top = 28
        Me.TabControl.Left = 0
        Me.TabControl.Height = Me.ClientSize.Height - 28
        Me.TabControl.Width = Me.ClientSize.Width
        Me.txtStatisticalOutput.Height = Me.TabControl.Height - 28
        Me.txtStatisticalOutput.Width = Me.TabControl.Width - 6
        Me.Tree.Height = Me.TabPage1.Height - Me.PanelScale.Height
        If major > 5 Then
            ' --- hack for Windows Vista and later ---
            ' --- treeview just doesn't resize right in Windows 7 ---
            Me.Tree.Height = Me.Tree.Height - 40
        End If
        MovePanels()
        Me.PanelGraph.Height = Me.TabControl.Height - 28
        Me.PanelGraph.Left = Me.Tree.Width
        Me.PanelGraph.Width = Me.TabControl.Width - Me.Tree.Width - 6
        ' A graph narrower than the panel is centered: a width of 533 in a panel 800 wide gives
        ' Left = CInt(133.5) = 134, while a wider graph starts at the left edge.
        If Me.Graph.Width < Me.PanelGraph.Width Then
            Me.Graph.Left = CInt((Me.PanelGraph.Width - Me.Graph.Width) / 2)
        Else
            Me.Graph.Left = 0
        End If
        If Me.Graph.Height < Me.PanelGraph.Height Then
            Me.Graph.Top = CInt((Me.PanelGraph.Height - Me.Graph.Height) / 2)
        Else
            Me.Graph.Top = 0
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the property tree between BeginUpdate and EndUpdate so it repaints once; i tracks
    ''' the index of the top-level node just added, matching the order of the Add calls.
    ''' </summary>
    Private Sub LoadTree()
        Dim i As Integer
        Dim tn As TreeNode
        Dim tn2 As TreeNode

        Me.Tree.BeginUpdate()
        Me.Tree.Nodes.Clear()

        ' --- setup selected properties tree ---
        i = 0
        Me.Tree.Nodes.Add("Interaction Graph")
        Me.Tree.Nodes(i).Nodes.Add("Background Color")
        Me.Tree.Nodes(i).Nodes.Add("Border")
        Me.Tree.Nodes(i).Nodes.Add("Size")
        i = i + 1
        Me.Tree.Nodes.Add("Chart Area")
        Me.Tree.Nodes(i).Nodes.Add("Background Color")
        Me.Tree.Nodes(i).Nodes.Add("Border")
        i = i + 1
        Me.Tree.Nodes.Add("Interaction Lines")
        Me.Tree.Nodes(i).Nodes.Add("Antialiasing")
        Me.Tree.Nodes(i).Nodes.Add("Color")
        Me.Tree.Nodes(i).Nodes.Add("Style")
        i = i + 1
        Me.Tree.Nodes.Add("Legend")
        Me.Tree.Nodes(i).Nodes.Add("Item Font")
        Me.Tree.Nodes(i).Nodes.Add("Item Text")
        Me.Tree.Nodes(i).Nodes.Add("Title Font")
        Me.Tree.Nodes(i).Nodes.Add("Title Text")
        Me.Tree.Nodes(i).Nodes.Add("Visibility")
        i = i + 1
        Me.Tree.Nodes.Add("Title")
        Me.Tree.Nodes(i).Nodes.Add("Font")
        Me.Tree.Nodes(i).Nodes.Add("Text")
        Me.Tree.Nodes(i).Nodes.Add("Visibility")
        i = i + 1
        Me.Tree.Nodes.Add("X-Axis")
        Me.Tree.Nodes(i).Nodes.Add("Caption Visibility")
        Me.Tree.Nodes(i).Nodes.Add("Font")
        Me.Tree.Nodes(i).Nodes.Add("Scale")
        Me.Tree.Nodes(i).Nodes.Add("Scale Font")
        Me.Tree.Nodes(i).Nodes.Add("Text")
        i = i + 1
        Me.Tree.Nodes.Add("Y-Axis")
        Me.Tree.Nodes(i).Nodes.Add("Caption Visibility")
        Me.Tree.Nodes(i).Nodes.Add("Font")
        Me.Tree.Nodes(i).Nodes.Add("Scale")
        Me.Tree.Nodes(i).Nodes.Add("Scale Font")
        Me.Tree.Nodes(i).Nodes.Add("Text")
        ' Top-level nodes get image 0, and their children image 1, or image 2 when selected.
        For Each tn In Me.Tree.Nodes
            tn.ImageIndex = 0
            For Each tn2 In tn.Nodes
                tn2.ImageIndex = 1
                tn2.SelectedImageIndex = 2
            Next tn2
        Next tn

        Me.Tree.EndUpdate()
    End Sub

    ''' <summary>
    ''' Binds the types of a graph file: those of the objects FileSave writes and of their fields.
    ''' Any other type stops the reading before an object of it is made.
    ''' </summary>
    Private Class GraphFileBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' The graph objects and the drawing types their fields hold; a type not listed here cannot
        ''' be read from a graph file.
        ''' </summary>
        Private Shared ReadOnly GraphFileTypes() As Type = {GetType(ArrayList), GetType(InteractionGraph), GetType(Title), GetType(Axis), GetType(Legend), GetType(ChartArea), GetType(InteractionLines), GetType(StatisticalOutput), GetType(Color), GetType(SizeF), GetType(Font), GetType(FontStyle), GetType(GraphicsUnit)}

        ''' <summary>
        ''' Matches the full type name alone, whatever the assembly name; the exception ends
        ''' Deserialize, and FileOpenGraph's Catch shows the message.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            For Each t As Type In GraphFileTypes
                If t.FullName = typeName Then Return t
            Next
            Throw New System.Runtime.Serialization.SerializationException("The file holds a type that is not part of a graph: " & typeName)
        End Function
    End Class

End Class
End Namespace
