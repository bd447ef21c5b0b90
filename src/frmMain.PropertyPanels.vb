' Drives the property editor beside the graph. Selecting a node in Tree shows one of a set of
' stacked panels, fills its controls from the matching graph object (iGraph, chartArea, lines,
' legend, title, xAxis or yAxis) and disables its Apply button. Several nodes share one panel, so
' the Apply handlers dispatch again on Tree.SelectedNode.FullPath to decide which object receives
' the value, then call DrawGraph, set modified and disable Apply again. Control events re-enable
' Apply whenever a value changes, which is why the setup code disables Apply only after it has
' written the controls. The currentTextBox field, set on Enter and cleared on Leave, is the target
' of the cut, copy, paste and delete helpers.
Namespace Interaction
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Menu items"

#Region "File"

#End Region

#Region "View"

#End Region

#Region "Help"

#End Region

#End Region

#Region "Tree events"

#Region "TreeNodeSelect"
	''' <summary>
	''' Runs after each selection change. Each case follows the same order: load the panel's
	''' controls from the model, disable its Apply button, then swap PanelEmpty for the panel. A
	''' path that matches no case, such as a parent node like "Interaction Graph", leaves only the
	''' PanelEmpty shown by HidePanels.
	''' </summary>
	Private Sub TreeNodeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree.AfterSelect
		' Hide the old panel.
		HidePanels()
		' Show the new panel, and adjust its elements' properties according to the new selection.
		Select Case Tree.SelectedNode.FullPath
			' PanelColor serves both background-color nodes, so the title and swatch are rewritten
			' here, and btnApplyColor_Click checks the same path to pick the target.
			Case Is = "Interaction Graph\Background Color"
				lblTitleColor.Text = "Background Color"
				lblColorText.Text = "Current"
				lblColorCurrent.BackColor = iGraph.BackColor
				btnApplyColor.Enabled = False
				PanelEmpty.Visible = False
				PanelColor.Visible = True
			Case Is = "Interaction Graph\Border"
				chkBorder.Text = "Draw a border around the interaction graph"
				If iGraph.Border = True Then
					chkBorder.Checked = True
				Else
					chkBorder.Checked = False
				End If
				' Assigning Checked raises Checkbox_CheckedChanged when the value differs, which
				' enables btnApplyBorder; disabling it here afterwards makes a freshly opened
				' panel start with nothing to apply.
				btnApplyBorder.Enabled = False
				PanelEmpty.Visible = False
				PanelBorder.Visible = True
			Case Is = "Interaction Graph\Size"
				txtHeight.Text = iGraph.Size.Height
				txtWidth.Text = iGraph.Size.Width
				' Setting the two Text values fires Size_TextChanged, which enables btnApplySize,
				' so this disable has to come after both assignments.
				btnApplySize.Enabled = False
				PanelEmpty.Visible = False
				PanelSize.Visible = True
			Case Is = "Chart Area\Background Color"
				lblTitleColor.Text = "Background Color"
				lblColorText.Text = "Current"
				lblColorCurrent.BackColor = chartArea.BackColor
				btnApplyColor.Enabled = False
				PanelEmpty.Visible = False
				PanelColor.Visible = True
			Case Is = "Chart Area\Border"
				chkBorder.Text = "Draw a border around the chart area"
				If chartArea.Border = True Then
					chkBorder.Checked = True
				Else
					chkBorder.Checked = False
				End If
				btnApplyBorder.Enabled = False
				PanelEmpty.Visible = False
				PanelBorder.Visible = True
			Case Is = "Interaction Lines\Antialiasing"
				If lines.AntiAlias = True Then
					chkAntialias.Checked = True
				Else
					chkAntialias.Checked = False
				End If
				btnApplyAntialiasing.Enabled = False
				PanelEmpty.Visible = False
				PanelAntialiasing.Visible = True
			Case Is = "Interaction Lines\Color"
				' Populate the ImageList.
				PopulateImageListInteractionLines()
				' LoadILColorItems selects index 0, so the swatch shows the first line's color; at
				' least one line must exist, because selecting index 0 in an empty list throws.
				LoadILColorItems()
				lblColorCurrentText.Text = "Current"
				lblILColorCurrent.BackColor = lines.LineColor(cboILColor.SelectedIndex)
				PanelEmpty.Visible = False
				PanelInteractionLineColor.Visible = True
			Case Is = "Interaction Lines\Style"
				' Populate the ImageList.
				PopulateImageListInteractionLines()
				LoadILStyleItems()
				SetupILStylePanel()
				lblILStyleCurrentText.Text = "Current"
				PanelEmpty.Visible = False
				PanelInteractionLineStyle.Visible = True
			Case Is = "Legend\Item Font"
				' Populate the ImageList.
				PopulateImageListFonts()
				LoadFonts()
				SetupFontPanel()
				PanelEmpty.Visible = False
				PanelFont.Visible = True
			Case Is = "Legend\Item Text"
				' The line images are rebuilt first, since each one carries the current legend
				' text beside its line sample.
				PopulateImageListInteractionLines()
				LoadLegendItems()
				' LoadLegendItems leaves index 0 selected, so the box starts with the first legend
				' item's text.
				txtLegendItemText.Text = legend.ItemText(cboLegendItemText.SelectedIndex)
				btnApplyLegendItemText.Enabled = False
				PanelEmpty.Visible = False
				PanelLegendItemText.Visible = True
				' Focus makes this box the current text box through TextBox_Enter; with its text
				' selected, typing replaces the old value.
				txtLegendItemText.Focus()
				txtLegendItemText.SelectAll()
			Case Is = "Legend\Title Font"
				' Populate the ImageList.
				PopulateImageListFonts()
				LoadFonts()
				SetupFontPanel()
				PanelEmpty.Visible = False
				PanelFont.Visible = True
			Case Is = "Legend\Title Text"
				' PanelText serves four nodes; only the label tells them apart, and
				' btnApplyText_Click maps the path back to the property.
				lblText.Text = "Legend Title Text"
				txtText.Text = legend.TitleText
				btnApplyText.Enabled = False
				PanelEmpty.Visible = False
				PanelText.Visible = True
				txtText.Focus()
				txtText.SelectAll()
			Case Is = "Legend\Visibility"
				' PanelVisibility is shared by four nodes; the checkbox caption changes here, but
				' the Apply handler still picks the target from the path.
				lblVisibility.Text = "Legend Visibility"
				chkVisibility.Text = "Show graph legend"
				If legend.Visible = True Then
					chkVisibility.Checked = True
				Else
					chkVisibility.Checked = False
				End If
				btnApplyVisibility.Enabled = False
				PanelEmpty.Visible = False
				PanelVisibility.Visible = True
			Case Is = "Title\Font"
				' Populate the ImageList.
				PopulateImageListFonts()
				LoadFonts()
				SetupFontPanel()
				PanelEmpty.Visible = False
				PanelFont.Visible = True
			Case Is = "Title\Text"
				lblText.Text = "Graph Title Text"
				txtText.Text = title.Text
				btnApplyText.Enabled = False
				PanelEmpty.Visible = False
				PanelText.Visible = True
				txtText.Focus()
				txtText.SelectAll()
			Case Is = "Title\Visibility"
				lblVisibility.Text = "Title Visibility"
				chkVisibility.Text = "Show graph title"
				If title.Visible = True Then
					chkVisibility.Checked = True
				Else
					chkVisibility.Checked = False
				End If
				btnApplyVisibility.Enabled = False
				PanelEmpty.Visible = False
				PanelVisibility.Visible = True
			Case Is = "X-Axis\Font"
				' Populate the ImageList.
				PopulateImageListFonts()
				LoadFonts()
				SetupFontPanel()
				PanelEmpty.Visible = False
				PanelFont.Visible = True
			Case Is = "X-Axis\Scale"
				' The four scale boxes are shared with Y-Axis\Scale; lblScale is the only visible
				' difference, and btnApplyScale_Click chooses the axis by path.
				lblScale.Text = "X-Axis Scale"
				txtScaleMax.Text = xAxis.ScaleMax
				txtScaleMin.Text = xAxis.ScaleMin
				txtScaleIncrement.Text = xAxis.ScaleIncrement
				txtScaleNumberOfDecimals.Text = xAxis.ScaleNumberOfDecimals
				btnApplyScale.Enabled = False
				PanelEmpty.Visible = False
				PanelScale.Visible = True
				' Focus goes to the maximum box first with its text selected, ready to be
				' overwritten.
				txtScaleMax.Focus()
				txtScaleMax.SelectAll()
			Case Is = "X-Axis\Scale Font"
				' Populate the ImageList.
				PopulateImageListFonts()
				LoadFonts()
				SetupFontPanel()
				PanelEmpty.Visible = False
				PanelFont.Visible = True
			Case Is = "X-Axis\Text"
				lblText.Text = "X-Axis Title Text"
				txtText.Text = xAxis.Text
				btnApplyText.Enabled = False
				PanelEmpty.Visible = False
				PanelText.Visible = True
				txtText.Focus()
				txtText.SelectAll()
			Case Is = "X-Axis\Caption Visibility"
				lblVisibility.Text = "X-Axis Caption Visibility"
				chkVisibility.Text = "Show X-axis caption"
				If xAxis.Visible = True Then
					chkVisibility.Checked = True
				Else
					chkVisibility.Checked = False
				End If
				btnApplyVisibility.Enabled = False
				PanelEmpty.Visible = False
				PanelVisibility.Visible = True
			Case Is = "Y-Axis\Font"
				' Populate the ImageList.
				PopulateImageListFonts()
				LoadFonts()
				SetupFontPanel()
				PanelEmpty.Visible = False
				PanelFont.Visible = True
			Case Is = "Y-Axis\Scale"
				lblScale.Text = "Y-Axis Scale"
				txtScaleMax.Text = yAxis.ScaleMax
				txtScaleMin.Text = yAxis.ScaleMin
				txtScaleIncrement.Text = yAxis.ScaleIncrement
				txtScaleNumberOfDecimals.Text = yAxis.ScaleNumberOfDecimals
				btnApplyScale.Enabled = False
				PanelEmpty.Visible = False
				PanelScale.Visible = True
				txtScaleMax.Focus()
				txtScaleMax.SelectAll()
			Case Is = "Y-Axis\Scale Font"
				' Populate the ImageList.
				PopulateImageListFonts()
				LoadFonts()
				SetupFontPanel()
				PanelEmpty.Visible = False
				PanelFont.Visible = True
			Case Is = "Y-Axis\Text"
				lblText.Text = "Y-Axis Title Text"
				txtText.Text = yAxis.Text
				btnApplyText.Enabled = False
				PanelEmpty.Visible = False
				PanelText.Visible = True
				txtText.Focus()
				txtText.SelectAll()
			Case Is = "Y-Axis\Caption Visibility"
				lblVisibility.Text = "Y-Axis Caption Visibility"
				chkVisibility.Text = "Show Y-axis caption"
				If yAxis.Visible = True Then
					chkVisibility.Checked = True
				Else
					chkVisibility.Checked = False
				End If
				btnApplyVisibility.Enabled = False
				PanelEmpty.Visible = False
				PanelVisibility.Visible = True
		End Select
	End Sub
#End Region

#End Region

#Region "General button events"

	''' <summary>
	''' Shared by every panel's Cancel button. Nothing has been written to the model yet, so
	''' dropping the panel discards the edits. Selecting the parent raises AfterSelect again, and
	''' TreeNodeSelect has no case for a parent path, so PanelEmpty stays shown.
	''' </summary>
	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelILColor.Click, btnCancelScale.Click, btnCancelLegendItemText.Click, btnCancelILStyle.Click, btnCancelAntialiasing.Click, btnCancelSize.Click, btnCancelBorder.Click, btnColorCancel.Click, btnCancelText.Click, btnCancelVisibility.Click, btnCancelFont.Click
		' Hide the old panel.
		HidePanels()
		' Show a new empty panel.
		Tree.SelectedNode = Tree.SelectedNode.Parent
	End Sub

	''' <summary>
	''' lblColorCurrent.BackColor holds the color to apply; the path decides whether it goes to the
	''' graph or the chart area.
	''' </summary>
	Private Sub btnApplyColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyColor.Click
		Select Case Tree.SelectedNode.FullPath
			Case Is = "Interaction Graph\Background Color"
				iGraph.BackColor = lblColorCurrent.BackColor
			Case Is = "Chart Area\Background Color"
				chartArea.BackColor = lblColorCurrent.BackColor
		End Select
		' Redraw from the updated model, set modified, and disable Apply until the next change;
		' the other Apply handlers end the same way.
		DrawGraph()
		modified = True
		btnApplyColor.Enabled = False
	End Sub

	Private Sub btnApplyBorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyBorder.Click
		Select Case Tree.SelectedNode.FullPath
			Case Is = "Interaction Graph\Border"
				iGraph.Border = chkBorder.Checked
			Case Is = "Chart Area\Border"
				chartArea.Border = chkBorder.Checked
		End Select
		DrawGraph()
		modified = True
		btnApplyBorder.Enabled = False
	End Sub

	Private Sub btnApplySize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplySize.Click
		' Size_Validating limits both boxes to numbers from 100 to 2000; width comes first in the
		' SizeF even though the panel fills height first.
		iGraph.Size = New SizeF(Convert.ToSingle(txtWidth.Text), Convert.ToSingle(txtHeight.Text))
		DrawGraph()
		' DrawGraph has resized the Graph box; ResizeForm centres it again in its panel.
		ResizeForm()
		modified = True
		btnApplySize.Enabled = False
	End Sub

	Private Sub btnApplyAntialiasing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyAntialiasing.Click
		lines.AntiAlias = chkAntialias.Checked
		DrawGraph()
		modified = True
		btnApplyAntialiasing.Enabled = False
	End Sub

	Private Sub btnApplyILColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyILColor.Click
		' The selected combo index is the line index, so only that line's color changes.
		lines.LineColor(cboILColor.SelectedIndex) = lblILColorCurrent.BackColor
		DrawGraph()
		modified = True
		btnApplyILColor.Enabled = False
	End Sub

	Private Sub btnApplyILStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyILStyle.Click
		' The Tag carries a style code, the same 0 to 4 codes that
		' PopulateImageListInteractionLines maps to dash styles.
		lines.LineStyle(cboILStyle.SelectedIndex) = lblILStyleCurrent.Tag
		' The width list holds "1" to "10" at indexes 0 to 9.
		lines.LineWidth(cboILStyle.SelectedIndex) = cboILWidth.SelectedIndex + 1
		DrawGraph()
		modified = True
		btnApplyILStyle.Enabled = False
	End Sub

	Private Sub btnApplyFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyFont.Click
		' Seven nodes share PanelFont; each case builds a fresh Font with GetFont and hands it to
		' the property named by the path.
		Select Case Tree.SelectedNode.FullPath
			Case Is = "Legend\Item Font"
				legend.ItemFont = GetFont()
			Case Is = "Legend\Title Font"
				legend.TitleFont = GetFont()
			Case Is = "Title\Font"
				title.Font = GetFont()
			Case Is = "X-Axis\Font"
				xAxis.Font = GetFont()
			Case Is = "X-Axis\Scale Font"
				xAxis.ScaleFont = GetFont()
			Case Is = "Y-Axis\Font"
				yAxis.Font = GetFont()
			Case Is = "Y-Axis\Scale Font"
				yAxis.ScaleFont = GetFont()
		End Select
		DrawGraph()
		modified = True
		btnApplyFont.Enabled = False
	End Sub

	Private Sub btnApplyText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyText.Click
		' The one text box is written to whichever of the four text properties the selected path
		' names.
		Select Case Tree.SelectedNode.FullPath
			Case Is = "Legend\Title Text"
				legend.TitleText = txtText.Text
			Case Is = "Title\Text"
				title.Text = txtText.Text
			Case Is = "X-Axis\Text"
				xAxis.Text = txtText.Text
			Case Is = "Y-Axis\Text"
				yAxis.Text = txtText.Text
		End Select
		DrawGraph()
		modified = True
		btnApplyText.Enabled = False
	End Sub

	Private Sub btnApplyVisibility_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyVisibility.Click
		' The checkbox state goes to the visibility of the object the path names; a path outside
		' these four changes nothing, but still redraws.
		Select Case Tree.SelectedNode.FullPath
			Case Is = "Legend\Visibility"
				legend.Visible = chkVisibility.Checked
			Case Is = "Title\Visibility"
				title.Visible = chkVisibility.Checked
			Case Is = "X-Axis\Caption Visibility"
				xAxis.Visible = chkVisibility.Checked
			Case Is = "Y-Axis\Caption Visibility"
				yAxis.Visible = chkVisibility.Checked
		End Select
		DrawGraph()
		modified = True
		btnApplyVisibility.Enabled = False
	End Sub

	Private Sub btnApplyLegendItemText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyLegendItemText.Click
		' The combo index selects which legend item receives the text.
		legend.ItemText(cboLegendItemText.SelectedIndex) = txtLegendItemText.Text
		DrawGraph()
		modified = True
		btnApplyLegendItemText.Enabled = False
	End Sub

	Private Sub btnApplyScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyScale.Click
		' The boxes' Validating handlers have already checked these values.
		Select Case Tree.SelectedNode.FullPath
			Case Is = "X-Axis\Scale"
				xAxis.ScaleMax = Convert.ToDouble(txtScaleMax.Text)
				xAxis.ScaleMin = Convert.ToDouble(txtScaleMin.Text)
				xAxis.ScaleIncrement = Convert.ToDouble(txtScaleIncrement.Text)
				' Decimals go through Convert.ToInt32, so that box must hold a whole number, while
				' the other three accept fractions.
				xAxis.ScaleNumberOfDecimals = Convert.ToInt32(txtScaleNumberOfDecimals.Text)
			Case Is = "Y-Axis\Scale"
				yAxis.ScaleMax = Convert.ToDouble(txtScaleMax.Text)
				yAxis.ScaleMin = Convert.ToDouble(txtScaleMin.Text)
				yAxis.ScaleIncrement = Convert.ToDouble(txtScaleIncrement.Text)
				yAxis.ScaleNumberOfDecimals = Convert.ToInt32(txtScaleNumberOfDecimals.Text)
		End Select
		DrawGraph()
		modified = True
		btnApplyScale.Enabled = False
	End Sub

	''' <summary>
	''' Hide all the different panels.
	''' </summary>
	Private Sub HidePanels()
		PanelColor.Visible = False
		PanelBorder.Visible = False
		PanelSize.Visible = False
		PanelAntialiasing.Visible = False
		PanelInteractionLineColor.Visible = False
		PanelInteractionLineStyle.Visible = False
		PanelFont.Visible = False
		PanelVisibility.Visible = False
		PanelText.Visible = False
		PanelLegendItemText.Visible = False
		PanelScale.Visible = False
		' PanelEmpty is left showing so the area is never blank between panels; each
		' TreeNodeSelect case then hides it.
		PanelEmpty.Visible = True
	End Sub

	''' <summary>
	''' Move the panels to the place right under the tree.
	''' </summary>
	Private Sub MovePanels()
		' All twelve panels share one position, directly under the tree and at the left edge, so
		' only the visible one is seen. Tree.Height is read when this runs, so the panels follow
		' the tree only when it is called again.
		PanelColor.Top = Tree.Height
		PanelBorder.Top = Tree.Height
		PanelSize.Top = Tree.Height
		PanelAntialiasing.Top = Tree.Height
		PanelInteractionLineColor.Top = Tree.Height
		PanelInteractionLineStyle.Top = Tree.Height
		PanelFont.Top = Tree.Height
		PanelVisibility.Top = Tree.Height
		PanelText.Top = Tree.Height
		PanelLegendItemText.Top = Tree.Height
		PanelScale.Top = Tree.Height
		PanelEmpty.Top = Tree.Height
		PanelColor.Left = 0
		PanelBorder.Left = 0
		PanelSize.Left = 0
		PanelAntialiasing.Left = 0
		PanelInteractionLineColor.Left = 0
		PanelInteractionLineStyle.Left = 0
		PanelFont.Left = 0
		PanelVisibility.Left = 0
		PanelText.Left = 0
		PanelLegendItemText.Left = 0
		PanelScale.Left = 0
		PanelEmpty.Left = 0
	End Sub

	''' <summary>
	''' Cut text from a text box.
	''' </summary>
	Private Sub EditCut()
		' currentTextBox is Nothing when no tracked box has focus, and then cut does nothing.
		' Assigning an empty SelectedText removes the selection after it is copied.
		If IsNothing(currentTextBox) = False Then
			' Copy any selected text to the Clipboard.
			System.Windows.Forms.Clipboard.SetDataObject(currentTextBox.SelectedText)
			currentTextBox.SelectedText = ""
		End If
	End Sub

	''' <summary>
	''' Copy text from a text box.
	''' </summary>
	Private Sub EditCopy()
		' Same guard as EditCut; the box text is left untouched.
		If IsNothing(currentTextBox) = False Then
			' Copy any selected text to the Clipboard.
			System.Windows.Forms.Clipboard.SetDataObject(currentTextBox.SelectedText)
		End If
	End Sub

	''' <summary>
	''' Paste text into a text box.
	''' </summary>
	Private Sub EditPaste()
		' Without text on the clipboard there is nothing to paste, so the box stays as it is.
		If IsNothing(currentTextBox) = False AndAlso Clipboard.ContainsText() Then
			' Position is saved before Text is replaced and written back afterwards, so the paste
			' lands where the selection began. Example: "abcdef" with start 2 and length 2 becomes
			' "abef" with the caret at 2; pasting "XY" then gives "abXYef".
			If currentTextBox.SelectionLength > 0 Then
				Dim Position = currentTextBox.SelectionStart
				currentTextBox.Text = currentTextBox.Text.Remove(currentTextBox.SelectionStart, currentTextBox.SelectionLength)
				currentTextBox.SelectionStart = Position
			End If
			' Insert text to the current position.
			currentTextBox.Text = currentTextBox.Text.Insert(currentTextBox.SelectionStart, Clipboard.GetDataObject.GetData(DataFormats.Text))
			' The caret goes to the end of the whole text, not to the end of the pasted part; in
			' the example above that is 6.
			currentTextBox.SelectionStart = currentTextBox.Text.Length
		End If
	End Sub

	''' <summary>
	''' Delete text from a text box.
	''' </summary>
	Private Sub EditDelete()
		Dim Position As Integer
		If IsNothing(currentTextBox) = False Then
			' With no selection nothing is removed; otherwise the range is cut out without
			' touching the clipboard, and the caret stays where it began.
			If currentTextBox.SelectionLength > 0 Then
				Position = currentTextBox.SelectionStart
				currentTextBox.Text = currentTextBox.Text.Remove(currentTextBox.SelectionStart, currentTextBox.SelectionLength)
				currentTextBox.SelectionStart = Position
			End If
		End If
	End Sub

#End Region

#Region "Checkbox events"

	''' <summary>
	''' Activate the corresponding button to commit the new value.
	''' </summary>
	Private Sub Checkbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAntialias.CheckedChanged, chkBorder.CheckedChanged, chkVisibility.CheckedChanged
		' sender.Name is resolved late-bound, and the name picks the Apply button to enable. The
		' Checked assignments in TreeNodeSelect also land here, which is why each is followed by
		' an explicit disable.
		Dim name As String = sender.Name
		Select Case name
			Case Is = "chkBorder"
				btnApplyBorder.Enabled = True
			Case Is = "chkAntialias"
				btnApplyAntialiasing.Enabled = True
			Case Is = "chkVisibility"
				btnApplyVisibility.Enabled = True
		End Select
	End Sub

#End Region

#Region "Text box events"

	Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtScaleNumberOfDecimals.Enter, txtScaleIncrement.Enter, txtScaleMin.Enter, txtScaleMax.Enter, txtLegendItemText.Enter, txtHeight.Enter, txtWidth.Enter, txtText.Enter, txtStatisticalOutput.Enter
		' The box is remembered for the Edit helpers. txtStatisticalOutput calls SetCondition(2)
		' only when Registered is True and keeps its selection; every other box calls it
		' unconditionally and selects all of its text.
		currentTextBox = sender
		If currentTextBox.Name = "txtStatisticalOutput" Then
			If Registered = True Then
				Call SetCondition(2)
			End If
		Else
			Call SetCondition(2)
			sender.SelectAll()
		End If
	End Sub

	Private Sub TextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtScaleNumberOfDecimals.Leave, txtScaleIncrement.Leave, txtScaleMin.Leave, txtScaleMax.Leave, txtLegendItemText.Leave, txtHeight.Leave, txtWidth.Leave, txtText.Leave, txtStatisticalOutput.Leave
		' Leaving any tracked box calls SetCondition(1) and clears currentTextBox, so the Edit
		' helpers do nothing until another box is entered.
		Call SetCondition(1)
		currentTextBox = Nothing
	End Sub

#End Region

#Region "txtHeight/txtWidth events"

	''' <summary>
	''' Digits only.
	''' </summary>
	Private Sub Size_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHeight.KeyPress, txtWidth.KeyPress
		' Control characters such as Backspace pass. Any other non-digit is swallowed by setting
		' Handled, so a minus sign or decimal point cannot be typed.
		If Char.IsControl(e.KeyChar) = False And Char.IsDigit(e.KeyChar) = False Then
			e.Handled = True
		End If
	End Sub

	''' <summary>
	''' Validation.
	''' </summary>
	Private Sub Size_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtHeight.Validating, txtWidth.Validating
		' Non-numeric text, including empty text, and numbers outside 100 to 2000 get the same
		' treatment: a message, the box reset to the current graph size, Apply disabled, and
		' e.Cancel set so focus stays in the box. Example: typing 50 in txtHeight brings back the
		' stored height.
		If IsNumeric(sender.Text) = True Then
			If Convert.ToDouble(sender.Text) < 100 Or Convert.ToDouble(sender.Text) > 2000 Then
				MsgBox("Please enter an integer between 100 and 2000.", MsgBoxStyle.Exclamation, "Graph Size")
				If sender.Name = "txtHeight" Then
					txtHeight.Text = iGraph.Size.Height
				Else
					txtWidth.Text = iGraph.Size.Width
				End If
				sender.SelectAll()
				' Restoring the text raises Size_TextChanged, which enables Apply, so it is
				' disabled after the reset.
				btnApplySize.Enabled = False
				e.Cancel = True
			End If
		Else
			MsgBox("Please enter an integer between 100 and 2000.", MsgBoxStyle.Exclamation, "Graph Size")
			If sender.Name = "txtHeight" Then
				txtHeight.Text = iGraph.Size.Height
			Else
				txtWidth.Text = iGraph.Size.Width
			End If
			sender.SelectAll()
			btnApplySize.Enabled = False
			e.Cancel = True
		End If
	End Sub

	''' <summary>
	''' Enable the Apply button.
	''' </summary>
	Private Sub Size_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeight.TextChanged, txtWidth.TextChanged
		' This also fires on programmatic changes, which is why TreeNodeSelect and Size_Validating
		' disable Apply after they write the boxes.
		btnApplySize.Enabled = True
	End Sub

#End Region

#Region "Private subs/functions"

	''' <summary>
	''' Populate the ImageList.
	''' </summary>
	Private Sub PopulateImageListInteractionLines()
		' A scratch 120x20 bitmap is used only to measure the first legend item's text in Tahoma
		' 8.25. That height, converted to Integer, sets the ImageList image size, so
		' legend.ItemText(0) must exist.
		Dim FormGraphics As Graphics = CreateGraphics
		Dim Image As New Bitmap(120, 20, FormGraphics)
		Dim Graphics As Graphics = Graphics.FromImage(Image)
		Dim i As Integer
		Dim Height As Integer
		' Initialize the pen.
		Dim Pen As New Pen(Color.Black, 3)
		' Initialize the brush.
		Dim Brush As New SolidBrush(Color.Black)
		' Initialize the font.
		Dim Font As New Font("Tahoma", 8.25, FontStyle.Regular)
		' Measure the string height.
		Height = Graphics.MeasureString(legend.ItemText(0), Font).Height
		' The scratch bitmap is released once measured; FormGraphics is kept for the per-line
		' bitmaps and disposed at the end.
		Graphics.Dispose()
		Image.Dispose()
		' Clear the ImageList.
		ImageListInteractionLines.Images.Clear()
		' Set the ImageList's size.
		ImageListInteractionLines.ImageSize = New System.Drawing.Size(120, Height)
		' Create and add the images to the ImageList.
		For i = 0 To lines.LineCount - 1
			' Change the image's height.
			Image = New Bitmap(120, Height, FormGraphics)
			Graphics = Graphics.FromImage(Image)
			' The image index equals the line index, since the list is cleared and refilled in
			' line order; colour and width come from that line.
			Pen.Color = lines.LineColor(i)
			Pen.Width = lines.LineWidth(i)
			' Style codes 0 to 4 map to dash styles. Any other code keeps the dash style of the
			' previous line, since one Pen is reused for all of them.
			Select Case lines.LineStyle(i)
				Case Is = 0
					Pen.DashStyle = Drawing2D.DashStyle.Solid
				Case Is = 1
					Pen.DashStyle = Drawing2D.DashStyle.Dash
				Case Is = 2
					Pen.DashStyle = Drawing2D.DashStyle.Dot
				Case Is = 3
					Pen.DashStyle = Drawing2D.DashStyle.DashDot
				Case Is = 4
					Pen.DashStyle = Drawing2D.DashStyle.DashDotDot
			End Select
			' The sample runs from x 0 to 23 at y = (Height - width) / 2, rounded by
			' Convert.ToInt32; with Height 14 and width 3 that is 5.5, which rounds to 6. The
			' legend text starts at x 24, just right of the sample.
			Graphics.DrawLine(Pen, 0, Convert.ToInt32((Height - Pen.Width) / 2), 23, Convert.ToInt32((Height - Pen.Width) / 2))
			Graphics.DrawString(legend.ItemText(i), Font, Brush, 24, 0)
			ImageListInteractionLines.Images.Add(Image)
			' The ImageList keeps the bitmap; only the Graphics drawn with is released.
			Graphics.Dispose()
		Next
		FormGraphics.Dispose()
		Pen.Dispose()
		Brush.Dispose()
		Font.Dispose()
	End Sub

	''' <summary>
	''' Set up the properties for the "Font" panel.
	''' </summary>
	Private Sub SetupFontPanel()
		Dim FontName = ""
		Dim FontSize As Integer
		Dim FontBold As Boolean
		Dim FontItalic As Boolean
		Dim i As Integer
		' Change the label's text.
		Select Case Tree.SelectedNode.FullPath
			Case Is = "Legend\Item Font"
				lblFont.Text = "Legend Item Font"
				FontName = legend.ItemFont.FontFamily.Name
				' FontSize is an Integer, so a fractional size such as 8.25 is stored and compared
				' below as 8.
				FontSize = legend.ItemFont.Size
				FontBold = legend.ItemFont.Bold
				FontItalic = legend.ItemFont.Italic
			Case Is = "Legend\Title Font"
				lblFont.Text = "Legend Title Font"
				FontName = legend.TitleFont.FontFamily.Name
				FontSize = legend.TitleFont.Size
				FontBold = legend.TitleFont.Bold
				FontItalic = legend.TitleFont.Italic
			Case Is = "Title\Font"
				lblFont.Text = "Title Font"
				FontName = title.Font.FontFamily.Name
				FontSize = title.Font.Size
				FontBold = title.Font.Bold
				FontItalic = title.Font.Italic
			Case Is = "X-Axis\Font"
				lblFont.Text = "X-Axis Font"
				FontName = xAxis.Font.FontFamily.Name
				FontSize = xAxis.Font.Size
				FontBold = xAxis.Font.Bold
				FontItalic = xAxis.Font.Italic
			Case Is = "X-Axis\Scale Font"
				lblFont.Text = "X-Axis Scale Font"
				FontName = xAxis.ScaleFont.FontFamily.Name
				FontSize = xAxis.ScaleFont.Size
				FontBold = xAxis.ScaleFont.Bold
				FontItalic = xAxis.ScaleFont.Italic
			Case Is = "Y-Axis\Font"
				lblFont.Text = "Y-Axis Font"
				FontName = yAxis.Font.FontFamily.Name
				FontSize = yAxis.Font.Size
				FontBold = yAxis.Font.Bold
				FontItalic = yAxis.Font.Italic
			Case Is = "Y-Axis\Scale Font"
				lblFont.Text = "Y-Axis ScaleFont"
				FontName = yAxis.ScaleFont.FontFamily.Name
				FontSize = yAxis.ScaleFont.Size
				FontBold = yAxis.ScaleFont.Bold
				FontItalic = yAxis.ScaleFont.Italic
		End Select
		' Select the font name.
		Select Case FontName
			' Indexes 0 to 6 follow the same order as GetFont's list, so a face read here maps
			' back to the same name. Any other name leaves the index 0 set by LoadFonts.
			Case Is = "Arial"
				cboFont.SelectedIndex = 0
			Case Is = "Courier New"
				cboFont.SelectedIndex = 1
			Case Is = "Georgia"
				cboFont.SelectedIndex = 2
			Case Is = "Impact"
				cboFont.SelectedIndex = 3
			Case Is = "Tahoma"
				cboFont.SelectedIndex = 4
			Case Is = "Times New Roman"
				cboFont.SelectedIndex = 5
			Case Is = "Verdana"
				cboFont.SelectedIndex = 6
		End Select
		' Select the font size.
		For i = 0 To 17
			' Only the first 18 entries are searched, so cboFontSize must hold at least that many;
			' when none matches, the previous selection stays.
			If FontSize = Convert.ToInt32(cboFontSize.Items.Item(i)) Then
				cboFontSize.SelectedIndex = i
				Exit For
			End If
		Next
		' Select the font bold.
		If FontBold = True Then
			' The Apply button is disabled last, after every control has been set.
			chkFontBold.Checked = True
		Else
			chkFontBold.Checked = False
		End If
		' Select the font italic.
		If FontItalic = True Then
			chkFontItalic.Checked = True
		Else
			chkFontItalic.Checked = False
		End If
		' Disable the Apply button.
		btnApplyFont.Enabled = False
	End Sub

	''' <summary>
	''' Get the font to apply.
	''' </summary>
	Private Function GetFont() As Font
		' Size and face come from the Tag of cboFontSize and cboFont, not from SelectedIndex, so
		' those Tags must hold the current list indexes; the size entry's text is converted to
		' Single.
		Dim FontName = ""
		Dim FontSize As Single
		Dim FontBold As Boolean
		Dim FontItalic As Boolean
		' Get the font size.
		FontSize = Convert.ToSingle(cboFontSize.Items.Item(Convert.ToInt32(cboFontSize.Tag)))
		' Get the bold info.
		If chkFontBold.Checked = True Then
			FontBold = True
		Else
			FontBold = False
		End If
		' Get the italic info.
		If chkFontItalic.Checked = True Then
			FontItalic = True
		Else
			FontItalic = False
		End If
		' Get the font name.
		Select Case Convert.ToInt32(cboFont.Tag)
			Case Is = 0
				FontName = "Arial"
			Case Is = 1
				FontName = "Courier New"
			Case Is = 2
				FontName = "Georgia"
			Case Is = 3
				FontName = "Impact"
			Case Is = 4
				FontName = "Tahoma"
			Case Is = 5
				FontName = "Times New Roman"
			Case Is = 6
				FontName = "Verdana"
		End Select
		' Set the font style.
		If FontBold = True And FontItalic = True Then
			' Bold and Italic are combined with Or when both are checked; each call returns a new
			' Font.
			GetFont = New Font(FontName, FontSize, FontStyle.Bold Or FontStyle.Italic)
		ElseIf FontBold = True Then
			GetFont = New Font(FontName, FontSize, FontStyle.Bold)
		ElseIf FontItalic = True Then
			GetFont = New Font(FontName, FontSize, FontStyle.Italic)
		Else
			GetFont = New Font(FontName, FontSize, FontStyle.Regular)
		End If
	End Function

	''' <summary>
	''' Load the legend item items.
	''' </summary>
	Private Sub LoadLegendItems()
		' One blank placeholder per legend item, so the combo index equals the legend item index
		' used by btnApplyLegendItemText_Click. Selecting index 0 needs at least one item.
		cboLegendItemText.Items.Clear()
		For i As Integer = 0 To legend.ItemCount - 1
			cboLegendItemText.Items.Add("")
		Next
		cboLegendItemText.SelectedIndex = 0
	End Sub

	''' <summary>
	''' Load the interaction line color items.
	''' </summary>
	Private Sub LoadILColorItems()
		' One placeholder per line, so the combo index is the line index passed to
		' lines.LineColor; index 0 needs at least one line.
		cboILColor.Items.Clear()
		For i As Integer = 0 To lines.LineCount - 1
			cboILColor.Items.Add("")
		Next
		cboILColor.SelectedIndex = 0
	End Sub

	''' <summary>
	''' Load the interaction line style items.
	''' </summary>
	Private Sub LoadILStyleItems()
		' One placeholder per line, so the combo index is the line index used for LineStyle and
		' LineWidth; index 0 needs at least one line.
		cboILStyle.Items.Clear()
		For i As Integer = 0 To lines.LineCount - 1
			cboILStyle.Items.Add("")
		Next
		cboILStyle.SelectedIndex = 0
	End Sub

	''' <summary>
	''' Load the fonts.
	''' </summary>
	Private Sub LoadFonts()
		' Seven placeholders, one for each face in the lists of SetupFontPanel and GetFont; index
		' 0 is the default when the current face is not among them.
		cboFont.Items.Clear()
		For i As Integer = 0 To 6
			cboFont.Items.Add("")
		Next
		cboFont.SelectedIndex = 0
	End Sub

#End Region

End Class
End Namespace
