Public Class ApplyTests

    Private Shared Function Pixel(ByVal x As Integer, ByVal y As Integer) As Integer
        Return DirectCast(m.Graph.Image, Bitmap).GetPixel(x, y).ToArgb()
    End Function

    <Fact>
    Public Sub ApplyColorRepaintsTheChartAreaAndMarksTheAnalysisModified()
        OnUi(Sub()
                 DrawTestGraph()
                 Dim modified = GetType(frmMain).GetField("modified", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                 modified.SetValue(m, False)
                 SelectNode("Chart Area\Background Color")
                 m.lblColorCurrent.BackColor = Color.Red
                 m.btnApplyColor.Enabled = True
                 m.btnApplyColor.PerformClick()
                 Assert.Equal(Color.Red.ToArgb(), Pixel(m.chartArea.X + 4, m.chartArea.Y + 4))
                 Assert.Equal(Color.White.ToArgb(), Pixel(2, 2))
                 Assert.True(CBool(modified.GetValue(m)))
                 Assert.False(m.btnApplyColor.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplyScaleRedrawsWithTheNewScaleOfThatAxis()
        OnUi(Sub()
                 DrawTestGraph()
                 Dim before = m.Graph.Image
                 SelectNode("Y-Axis\Scale")
                 m.txtScaleMax.Text = "20"
                 m.txtScaleIncrement.Text = "5"
                 m.txtScaleNumberOfDecimals.Text = "1"
                 m.btnApplyScale.PerformClick()
                 Assert.Equal({20.0, 0.0, 5.0}, {m.yAxis.ScaleMax, m.yAxis.ScaleMin, m.yAxis.ScaleIncrement})
                 Assert.Equal(1, m.yAxis.ScaleNumberOfDecimals)
                 Assert.Equal(10.0, m.xAxis.ScaleMax)
                 Assert.NotSame(before, m.Graph.Image)
                 ' The second line (green, y 1 to 4) lies below a scale from 5: it is left out.
                 m.txtScaleMin.Text = "5"
                 m.btnApplyScale.PerformClick()
                 Dim chart = Enumerable.Range(m.chartArea.X, CInt(m.chartArea.Size.Width)).SelectMany(Function(x) Enumerable.Range(m.chartArea.Y, CInt(m.chartArea.Size.Height)).Select(Function(y) Color.FromArgb(Pixel(x, y))))
                 Assert.DoesNotContain(chart, Function(c) c.G > c.R + 60)
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplySizeRedrawsAtThatSizeCentredInItsPanel()
        OnUi(Sub()
                 DrawTestGraph()
                 SelectNode("Interaction Graph\Size")
                 m.txtWidth.Text = "300"
                 m.txtHeight.Text = "200"
                 m.btnApplySize.PerformClick()
                 Assert.Equal(New Size(300, 200), m.Graph.Image.Size)
                 Assert.Equal(CInt((m.PanelGraph.Width - 300) / 2), m.Graph.Left)
                 Assert.Equal(CInt((m.PanelGraph.Height - 200) / 2), m.Graph.Top)
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplyStyleGivesThePickedLineThePickedWidth()
        OnUi(Sub()
                 DrawTestGraph()
                 SelectNode("Interaction Lines\Style")
                 m.cboILStyle.SelectedIndex = 1
                 m.cboILWidth.SelectedIndex = 5
                 m.btnApplyILStyle.PerformClick()
                 Assert.Equal({3.0!, 6.0!}, {m.lines.LineWidth(0), m.lines.LineWidth(1)})
                 Assert.Equal(1, m.lines.LineStyle(1))
             End Sub)
    End Sub

    <Fact>
    Public Sub CancelLeavesTheGraphUnchanged()
        OnUi(Sub()
                 DrawTestGraph()
                 SelectNode("Interaction Graph\Background Color")
                 m.lblColorCurrent.BackColor = Color.Red
                 m.btnColorCancel.PerformClick()
                 Assert.Equal(Color.White, m.iGraph.BackColor)
                 Assert.Equal(Color.White.ToArgb(), Pixel(2, 2))
                 Assert.Equal("Interaction Graph", m.Tree.SelectedNode.FullPath)
             End Sub)
    End Sub

End Class
