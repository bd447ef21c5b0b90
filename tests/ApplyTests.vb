''' <summary>
''' Tests the Apply and Cancel buttons of the main window's property pages. Each test draws the
''' shared test graph, selects a tree node to bring up a page, edits that page's controls and clicks
''' a button. It then checks both the settings stored on modMain.MainForm and the pixels of the
''' redrawn graph bitmap. Every test runs on the UI thread through OnUi.
''' </summary>
Public Class ApplyTests

    ''' <summary>
    ''' Returns ARGB integers, so pixels compare exactly with Color.ToArgb values, alpha included.
    ''' </summary>
    Private Shared Function Pixel(ByVal x As Integer, ByVal y As Integer) As Integer
        Return DirectCast(MainForm.Graph.Image, Bitmap).GetPixel(x, y).ToArgb()
    End Function

    <Fact>
    Public Sub ApplyColorRepaintsTheChartAreaAndMarksTheAnalysisModified()
        OnUi(Sub()
                 DrawTestGraph()
                 ' The modified flag is private, so reflection clears it first; the final assert
                 ' then shows that Apply set it, rather than finding it already set.
                 Dim modified = GetType(frmMain).GetField("modified", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                 modified.SetValue(MainForm, False)
                 SelectNode("Chart Area\Background Color")
                 MainForm.lblColorCurrent.BackColor = Color.Red
                 MainForm.btnApplyColor.Enabled = True
                 MainForm.btnApplyColor.PerformClick()
                 ' A point 4 pixels inside the chart area's corner turns red, while (2, 2),
                 ' outside the chart area, stays the white graph background; DrawTestGraph keeps
                 ' that corner free of lines.
                 Assert.Equal(Color.Red.ToArgb(), Pixel(MainForm.chartArea.X + 4, MainForm.chartArea.Y + 4))
                 Assert.Equal(Color.White.ToArgb(), Pixel(2, 2))
                 Assert.True(CBool(modified.GetValue(MainForm)))
                 ' Apply disables itself once the change is made.
                 Assert.False(MainForm.btnApplyColor.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplyScaleRedrawsWithTheNewScaleOfThatAxis()
        OnUi(Sub()
                 DrawTestGraph()
                 Dim before = MainForm.Graph.Image
                 SelectNode("Y-Axis\Scale")
                 MainForm.txtScaleMax.Text = "20"
                 MainForm.txtScaleIncrement.Text = "5"
                 MainForm.txtScaleNumberOfDecimals.Text = "1"
                 MainForm.btnApplyScale.PerformClick()
                 ' Only max, increment and decimals were typed in, so min keeps 0, and the x axis
                 ' keeps its own max of 10.
                 Assert.Equal({20.0, 0.0, 5.0}, {MainForm.yAxis.ScaleMax, MainForm.yAxis.ScaleMin, MainForm.yAxis.ScaleIncrement})
                 Assert.Equal(1, MainForm.yAxis.ScaleNumberOfDecimals)
                 Assert.Equal(10.0, MainForm.xAxis.ScaleMax)
                 ' A new bitmap must replace the old one rather than being drawn over.
                 Assert.NotSame(before, MainForm.Graph.Image)
                 ' The second line (green, y 1 to 4) lies below a scale from 5: it is left out.
                 MainForm.txtScaleMin.Text = "5"
                 MainForm.btnApplyScale.PerformClick()
                 ' Every pixel inside the chart area rectangle, column by column.
                 Dim chart = Enumerable.Range(MainForm.chartArea.X, CInt(MainForm.chartArea.Size.Width)).SelectMany(Function(x) Enumerable.Range(MainForm.chartArea.Y, CInt(MainForm.chartArea.Size.Height)).Select(Function(y) Color.FromArgb(Pixel(x, y))))
                 ' A pixel whose green exceeds its red by more than 60 would belong to the second
                 ' line; none may remain once the scale starts at 5.
                 Assert.DoesNotContain(chart, Function(c) c.G > c.R + 60)
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplySizeRedrawsAtThatSizeCentredInItsPanel()
        OnUi(Sub()
                 DrawTestGraph()
                 SelectNode("Interaction Graph\Size")
                 MainForm.txtWidth.Text = "300"
                 MainForm.txtHeight.Text = "200"
                 MainForm.btnApplySize.PerformClick()
                 Assert.Equal(New Size(300, 200), MainForm.Graph.Image.Size)
                 ' The image is centred: in a 500-pixel-wide panel its left edge would be (500 -
                 ' 300) / 2 = 100, and the top is worked out the same way.
                 Assert.Equal(CInt((MainForm.PanelGraph.Width - 300) / 2), MainForm.Graph.Left)
                 Assert.Equal(CInt((MainForm.PanelGraph.Height - 200) / 2), MainForm.Graph.Top)
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplyStyleGivesThePickedLineThePickedWidth()
        OnUi(Sub()
                 DrawTestGraph()
                 SelectNode("Interaction Lines\Style")
                 MainForm.cboILStyle.SelectedIndex = 1
                 MainForm.cboILWidth.SelectedIndex = 5
                 MainForm.btnApplyILStyle.PerformClick()
                 Assert.Equal({3.0!, 6.0!}, {MainForm.lines.LineWidth(0), MainForm.lines.LineWidth(1)})
                 Assert.Equal(1, MainForm.lines.LineStyle(1))
             End Sub)
    End Sub

    <Fact>
    Public Sub CancelLeavesTheGraphUnchanged()
        OnUi(Sub()
                 DrawTestGraph()
                 SelectNode("Interaction Graph\Background Color")
                 MainForm.lblColorCurrent.BackColor = Color.Red
                 MainForm.btnColorCancel.PerformClick()
                 ' The colour put in lblColorCurrent is dropped: both the stored background colour
                 ' and the drawn pixel stay white, and the selection returns from the Background
                 ' Color page to its parent node.
                 Assert.Equal(Color.White, MainForm.iGraph.BackColor)
                 Assert.Equal(Color.White.ToArgb(), Pixel(2, 2))
                 Assert.Equal("Interaction Graph", MainForm.Tree.SelectedNode.FullPath)
             End Sub)
    End Sub

End Class
