Option Strict Off
Option Explicit On
Imports System.Math
Namespace Interaction
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
	
	'Graph variables
	
	Private Sub DrawGraph()
		'Start off by getting the Graph picture box ready for
		'drawing by creating a new Bitmap variable that will
		'be initialized to be the same as Graph.Width,Graph.Height
		Dim b As Brush
		' Drawing happens on this off-screen bitmap, which replaces Graph.Image at the end.
		Dim GraphGraphics As Graphics = Graph.CreateGraphics
		Dim GraphBitmap As Bitmap = New Bitmap(CInt(iGraph.Size.Width), CInt(iGraph.Size.Height), GraphGraphics)
		Dim BitmapGraphics As Graphics = Graphics.FromImage(GraphBitmap)
		Dim i As Integer
		Dim TopLabelSpacing As Integer
		Dim LeftTickLineLoc As Integer, TopTickLineLoc As Integer
		Dim SpaceBetweenTickLines As Integer
		Dim TickPosition As Integer
		Dim LegendIndent As Integer
		Dim p As Pen
		Dim LegendWidth As Integer
		Dim LegendItemY As Integer
		Dim TempString As String
		Dim TempChars() As String
		Dim TickLength As Integer
		Dim NumberOfScalePositions As Integer
		Dim ScaleNumber As Double
		Dim ScaleString As String
		Dim XTickLoc As Integer
		Dim YTickLoc As Integer
		Dim Slope As Double, Intercept As Double
		Dim x As Double
		Dim x1 As Double
		Dim x2 As Double
		Dim y1 As Double
		Dim y2 As Double
		Dim XIncrement As Double
		Dim FoundPoint As Boolean
		Dim XTickLoc1 As Integer, YTickLoc1 As Integer
		Dim XTickLoc2 As Integer, YTickLoc2 As Integer
		Dim y As Double
		Dim OldImage As Image = Graph.Image
		
		' The picture box's Graphics gave the bitmap its resolution and is no longer needed.
		GraphGraphics.Dispose()
		b = New SolidBrush(iGraph.BackColor)
		p = New Pen(System.Drawing.Color.Black, 1.0!)
		
		' Length in pixels of each tick mark, also kept as a margin beside the chart.
		TickLength = 6
		
		'Clear Graph Output area
		BitmapGraphics.Clear(System.Drawing.Color.White)
		BitmapGraphics.ResetTransform()
		
		'Set Graph picture box size
		Graph.Width = CInt(iGraph.Size.Width)
		Graph.Height = CInt(iGraph.Size.Height)
		
		'Fill in the Graph picture box interior with background color
		BitmapGraphics.FillRectangle(b, 0, 0, iGraph.Size.Width, iGraph.Size.Height)
		'Draw the border for the graph
		If iGraph.Border = True Then _
		  BitmapGraphics.DrawRectangle(p, 0, 0, iGraph.Size.Width - 1, iGraph.Size.Height - 1)
		
		'Draw graph title
		If title.Visible Then
			'Set Brush color
			b = New SolidBrush(Color.Black)
			'Determine the width of the title
			title.Size = BitmapGraphics.MeasureString(title.Text, title.Font)
			
			'Check the title space
			If title.Size.Width > GraphBitmap.Width Then
				' Only two lines are produced: the words that fit go on the first, all the rest on
				' the second even if still too wide. If the first word alone is too wide, the
				' first line is empty. TempString keeps each fitted word plus one space, so its
				' length marks where the rest begins when words are separated by single spaces.
				TempChars = title.Text.Split(Chr(32))
				TempString = ""
				For i = 0 To TempChars.Length - 1
					'Use the measure string method of Graphics to get the
					'length of the string as currently constructed in characters
					If BitmapGraphics.MeasureString(TempString & TempChars(i), title.Font).Width > GraphBitmap.Width Then
						'Print a line and replace varibale with rest of title minus the last space
						BitmapGraphics.DrawString(Trim(TempString), title.Font, b, (CInt((GraphBitmap.Width - BitmapGraphics.MeasureString(Trim(TempString), title.Font).Width) / 2)), 0)
						'Create LeftOverString by removing the characters in TempString from Title.Text
						TempString = title.Text.Substring(TempString.Length)
						' The second line sits one title height down; the height is then doubled
						' so later layout reserves both lines.
						BitmapGraphics.DrawString(Trim(TempString), title.Font, b, (CInt((GraphBitmap.Width - BitmapGraphics.MeasureString(Trim(TempString), title.Font).Width) / 2)), title.Size.Height)
						'Adjust title size
						title.Size = New SizeF(title.Size.Width, title.Size.Height * 2)
						Exit For
					Else
						TempString = TempString & TempChars(i) & Chr(32)
					End If
				Next 
			Else
				BitmapGraphics.DrawString(title.Text, title.Font, New SolidBrush(Color.Black), (CInt((GraphBitmap.Width - title.Size.Width) / 2)), 0)
			End If
		End If
		
		'Draw x-axis
		If xAxis.Visible Then
			'Set brush color
			b = New SolidBrush(Color.Black)
			'Determine the width of the xAxis
			xAxis.Size = BitmapGraphics.MeasureString(xAxis.Text, xAxis.Font)
			'Make sure xAxis isn't too long for the control
			If yAxis.Visible Then
				yAxis.Size = BitmapGraphics.MeasureString(yAxis.Text, yAxis.Font)
				' Here LeftTickLineLoc is the rotated y caption's height, the band it takes on the
				' left; the x caption is centred in the width that remains.
				LeftTickLineLoc = CInt(yAxis.Size.Height)
			Else
				LeftTickLineLoc = 0
			End If
			If xAxis.Size.Width > GraphBitmap.Width - LeftTickLineLoc Then
				TempChars = xAxis.Text.Split(Chr(32))
				TempString = ""
				For i = 0 To TempChars.Length - 1
					If BitmapGraphics.MeasureString(TempString & TempChars(i), xAxis.Font).Width > GraphBitmap.Width - LeftTickLineLoc Then
						BitmapGraphics.DrawString(Trim(TempString), xAxis.Font, b, LeftTickLineLoc + (CInt(((GraphBitmap.Width - LeftTickLineLoc) - BitmapGraphics.MeasureString(Trim(TempString), xAxis.Font).Width) / 2)), GraphBitmap.Height - (xAxis.Size.Height * 2))
						TempString = xAxis.Text.Substring(TempString.Length)
						BitmapGraphics.DrawString(Trim(TempString), xAxis.Font, b, LeftTickLineLoc + (CInt(((GraphBitmap.Width - LeftTickLineLoc) - BitmapGraphics.MeasureString(Trim(TempString), xAxis.Font).Width) / 2)), GraphBitmap.Height - xAxis.Size.Height)
						xAxis.Size = New SizeF(xAxis.Size.Width, xAxis.Size.Height * 2)
						Exit For
					Else
						TempString = TempString & TempChars(i) & Chr(32)
					End If
				Next 
			Else
				BitmapGraphics.DrawString(xAxis.Text, xAxis.Font, b, LeftTickLineLoc + (CInt(((GraphBitmap.Width - LeftTickLineLoc) - xAxis.Size.Width) / 2)), GraphBitmap.Height - xAxis.Size.Height)
			End If
		End If
		
		'Draw Y-axis
		If yAxis.Visible Then
			b = New SolidBrush(System.Drawing.Color.Black)
			'Determine the width of the yAxis
			yAxis.Size = BitmapGraphics.MeasureString(yAxis.Text, yAxis.Font)
			'Make sure yAxis isn't too long for the control
			If xAxis.Visible Then
				' LeftTickLineLoc now holds the x caption height set above, doubled if it wrapped,
				' so the x caption must be laid out before the y caption.
				LeftTickLineLoc = CInt(xAxis.Size.Height)
			Else
				LeftTickLineLoc = 0
			End If
			If title.Visible Then
				TopTickLineLoc = CInt(title.Size.Height)
			Else
				TopTickLineLoc = 0
			End If
			If yAxis.Size.Width > GraphBitmap.Height - LeftTickLineLoc - TopTickLineLoc Then
				TempChars = yAxis.Text.Split(Chr(32))
				TempString = ""
				For i = 0 To TempChars.Length - 1
					If BitmapGraphics.MeasureString(TempString & TempChars(i), yAxis.Font).Width > GraphBitmap.Height - LeftTickLineLoc - TopTickLineLoc Then
						'Move and rotate the canvas
						BitmapGraphics.TranslateTransform(0, GraphBitmap.Height - LeftTickLineLoc - CInt((GraphBitmap.Height - LeftTickLineLoc - TopTickLineLoc - BitmapGraphics.MeasureString(Trim(TempString), yAxis.Font).Width) / 2))
						' With the origin moved to the bottom of the centred span, rotating by -90
						' degrees makes the text run upward from that point.
						BitmapGraphics.RotateTransform(-90)
						'Draw the text along the rotated y-axis
						BitmapGraphics.DrawString(Trim(TempString), yAxis.Font, b, 0, 0)
						'Update the temporary string to what
						'remains in the yAxis string
						TempString = yAxis.Text.Substring(TempString.Length)
						' Transforms accumulate, so the first line's rotation must be cleared
						' before placing the second.
						BitmapGraphics.ResetTransform()
						' The second line starts one single-line height to the right, measured
						' before the height is doubled below.
						BitmapGraphics.TranslateTransform(yAxis.Size.Height, GraphBitmap.Height - LeftTickLineLoc - CInt((GraphBitmap.Height - LeftTickLineLoc - TopTickLineLoc - BitmapGraphics.MeasureString(Trim(TempString), yAxis.Font).Width) / 2))
						BitmapGraphics.RotateTransform(-90)
						BitmapGraphics.DrawString(Trim(TempString), yAxis.Font, b, 0, 0)
						yAxis.Size = New SizeF(yAxis.Size.Width, yAxis.Size.Height * 2)
						Exit For
					Else
						TempString = TempString & TempChars(i) & Chr(32)
					End If
				Next 
			Else
				BitmapGraphics.ResetTransform()
				BitmapGraphics.TranslateTransform(0, GraphBitmap.Height - LeftTickLineLoc - CInt((GraphBitmap.Height - LeftTickLineLoc - TopTickLineLoc - yAxis.Size.Width) / 2))
				BitmapGraphics.RotateTransform(-90)
				BitmapGraphics.DrawString(yAxis.Text, yAxis.Font, b, 0, 0)
			End If
		End If
		
		'draw legend
		'Set brush color and get size of legend title
		If legend.Visible Then
			b = New SolidBrush(System.Drawing.Color.Black)
			'Determine the width of the legend title
			LegendWidth = BitmapGraphics.MeasureString(legend.TitleText, legend.TitleFont).Width
			'Initialize legend item/symbol size
			SpaceBetweenTickLines = 24
			For i = 0 To legend.ItemCount - 1
				'Get the largest line width
				If 8 * lines.LineWidth(i) > SpaceBetweenTickLines Then _
				  SpaceBetweenTickLines = 8 * lines.LineWidth(i)
				'Check every legend item text to see if it's
				'greater than the value for LegendWidth
				If BitmapGraphics.MeasureString(legend(i), legend.ItemFont).Width + SpaceBetweenTickLines + 2 > LegendWidth Then LegendWidth = SpaceBetweenTickLines + 2 + BitmapGraphics.MeasureString(legend(i), legend.ItemFont).Width
			Next 
			'Adjust legend size to account for spacing along the
			'left side of control
			TopLabelSpacing = 8
			'Keep in mind, the final value for LegendWidth
			'(as well as LegendItemY initial value) will have to be adjusted
			'for the left side and top spacing
			LegendWidth = LegendWidth + TopLabelSpacing
			
			'Handle different conditions by assigning the
			'Legend.Y =  value then immediately reset the
			'Legend.Size property to compensate
			'Handle the case where… Both Title and X Axis are visible
			If title.Visible And xAxis.Visible Then
				legend.Y = CInt(title.Size.Height + TopLabelSpacing)
				legend.Size = New SizeF(LegendWidth, GraphBitmap.Height - title.Size.Height - xAxis.Size.Height - TopLabelSpacing)
				'Handle the case where… Only Title is visible
			ElseIf title.Visible = True Then 
				legend.Y = CInt(title.Size.Height + TopLabelSpacing)
				legend.Size = New SizeF(LegendWidth, GraphBitmap.Height - title.Size.Height - TopLabelSpacing)
				'Handle the case where… Only X Axis is visible
			ElseIf xAxis.Visible Then 
				legend.Y = TopLabelSpacing
				legend.Size = New SizeF(LegendWidth, GraphBitmap.Height - xAxis.Size.Height - TopLabelSpacing)
				'Handle the case where… Neither Title or X Axis is visible
			Else
				legend.Y = TopLabelSpacing
				legend.Size = New SizeF(LegendWidth, GraphBitmap.Height - TopLabelSpacing)
			End If
			' The legend hugs the right edge; its width is the widest item or its title, plus 8
			' px.
			legend.X = GraphBitmap.Width - LegendWidth
			'Reset the transform
			BitmapGraphics.ResetTransform()
			'Legend title will draw at the top, need to account for title
			'length and so move drawing plane to the middle
			BitmapGraphics.DrawString(legend.TitleText, legend.TitleFont, b, legend.X + CInt((legend.Size.Width - BitmapGraphics.MeasureString(legend.TitleText, legend.TitleFont).Width) / 2), legend.Y)
			'Increment legend items’ y-coordinate to just below the legend title
			LegendItemY = CInt(legend.Y + BitmapGraphics.MeasureString(legend.TitleText, legend.TitleFont).Height + 12)
			LegendIndent = 4
			For i = 0 To legend.ItemCount - 1
				p = New Pen(Color.Black, 3)
				p.Color = lines.LineColor(i)
				p.Width = lines.LineWidth(i)
				' A new pen starts solid, so a style code outside 0 to 4 draws solid here.
				Select Case lines.LineStyle(i)
					Case 0
						p.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
					Case 1
						p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
					Case 2
						p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
					Case 3
						p.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
					Case 4
						p.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
					Case Else
				End Select
				BitmapGraphics.DrawLine(p, legend.X + LegendIndent, LegendItemY, legend.X + LegendIndent + SpaceBetweenTickLines, LegendItemY)
				BitmapGraphics.DrawString(legend(i), legend.ItemFont, b, legend.X + LegendIndent + SpaceBetweenTickLines + 2, LegendItemY - 7)
				' Items are spaced at 1.25 times their text height.
				LegendItemY = CInt(LegendItemY + (BitmapGraphics.MeasureString(legend(i), legend.ItemFont).Height * 1.25))
			Next 
		End If
		
		' TopTickLineLoc is reused for the widest y scale label, which sets the room left of the
		' chart. ScaleIncrement must be non-zero, as a zero step never ends this loop.
		TopTickLineLoc = 0
		For ScaleNumber = yAxis.ScaleMin To yAxis.ScaleMax Step yAxis.ScaleIncrement
			' Fixed decimals with a leading zero, no grouping or parentheses; e.g. 0.5 with two
			' decimals reads 0.50.
			ScaleString = FormatNumber(ScaleNumber, yAxis.ScaleNumberOfDecimals, TriState.True, TriState.False, TriState.False)
			If BitmapGraphics.MeasureString(ScaleString, yAxis.ScaleFont).Width > TopTickLineLoc Then _
			  TopTickLineLoc = BitmapGraphics.MeasureString(ScaleString, yAxis.ScaleFont).Width
		Next 
		
		TopTickLineLoc = TopTickLineLoc + 10
		LeftTickLineLoc = 8
		
		If title.Visible Then
			chartArea.Y = CInt(title.Size.Height + LeftTickLineLoc)
		Else
			chartArea.Y = LeftTickLineLoc
		End If
		
		If yAxis.Visible Then
			' The chart starts after the y caption band, the widest y label plus 10 px, and the 6
			' px tick length.
			chartArea.X = yAxis.Size.Height + TopTickLineLoc + TickLength
		Else
			chartArea.X = LeftTickLineLoc + TopTickLineLoc + TickLength
		End If
		
		If yAxis.Visible And legend.Visible Then
			' NumberOfScalePositions briefly holds the chart width in pixels; e.g. a 500 px
			' bitmap, 15 px y caption, 100 px legend, 6 px ticks and 40 px of labels leave 339 px.
			NumberOfScalePositions = GraphBitmap.Width - yAxis.Size.Height - legend.Size.Width - TickLength - TopTickLineLoc
		Else
			If yAxis.Visible Then
				NumberOfScalePositions = GraphBitmap.Width - yAxis.Size.Height - LeftTickLineLoc - TickLength - TopTickLineLoc
			ElseIf legend.Visible Then 
				NumberOfScalePositions = GraphBitmap.Width - legend.Size.Width - LeftTickLineLoc - TickLength - TopTickLineLoc
			Else
				NumberOfScalePositions = GraphBitmap.Width - LeftTickLineLoc - LeftTickLineLoc - TickLength - TopTickLineLoc
			End If
		End If
		
		If xAxis.Visible And title.Visible Then
			' The height leaves room for the captions, the 8 px top gap, the ticks and one line of
			' x scale labels plus 10 px.
			chartArea.Size = New SizeF(NumberOfScalePositions, GraphBitmap.Height - xAxis.Size.Height - title.Size.Height - LeftTickLineLoc - TickLength - (BitmapGraphics.MeasureString("0",xAxis.ScaleFont).Height + 10))
		ElseIf xAxis.Visible Then 
			chartArea.Size = New SizeF(NumberOfScalePositions, GraphBitmap.Height - xAxis.Size.Height - LeftTickLineLoc - TickLength - (BitmapGraphics.MeasureString("0",xAxis.ScaleFont).Height + 10))
		ElseIf title.Visible Then 
			chartArea.Size = New SizeF(NumberOfScalePositions, GraphBitmap.Height - title.Size.Height - LeftTickLineLoc - LeftTickLineLoc - TickLength - (BitmapGraphics.MeasureString("0",xAxis.ScaleFont).Height + 10))
		Else
			chartArea.Size = New SizeF(NumberOfScalePositions, GraphBitmap.Height - LeftTickLineLoc - LeftTickLineLoc - TickLength - (BitmapGraphics.MeasureString("0", xAxis.ScaleFont).Height + 10))
		End If
		
		'Set brush color, reset mybitmap and clear the graph area
		b = New SolidBrush(chartArea.BackColor)
		BitmapGraphics.ResetTransform()
		
		'fill chart area interior with background color
		BitmapGraphics.FillRectangle(b, chartArea.X, chartArea.Y, chartArea.Size.Width, chartArea.Size.Height)
		
		p = New Pen(Color.Black, 2)
		
		'draw chart area border
		If chartArea.Border Then
			BitmapGraphics.DrawRectangle(p, chartArea.X, chartArea.Y, chartArea.Size.Width, chartArea.Size.Height)
		Else
			BitmapGraphics.DrawLine(p, chartArea.X, chartArea.Y + chartArea.Size.Height, chartArea.X + chartArea.Size.Width, chartArea.Y + chartArea.Size.Height)
			BitmapGraphics.DrawLine(p, chartArea.X, chartArea.Y, chartArea.X, chartArea.Y + chartArea.Size.Height)
		End If
		
		'Calculate ScaleX and ScaleY positions
		LeftTickLineLoc = 8
		' Tick count includes both ends; e.g. 0 to 10 step 2 gives 6 ticks. At least two ticks are
		' needed, or the spacing below divides by zero.
		NumberOfScalePositions = CInt(((xAxis.ScaleMax - xAxis.ScaleMin)/ xAxis.ScaleIncrement) + 1)
		SpaceBetweenTickLines = CInt(((chartArea.Size.Width - LeftTickLineLoc * 2) / (NumberOfScalePositions - 1)))
		TickPosition = chartArea.X + LeftTickLineLoc
		xAxis.ScaleMinLoc = TickPosition
		
		'Draw x axis tick lines
		ScaleNumber = xAxis.ScaleMin
		p = New Pen(Color.Black, 2)
		b = New SolidBrush(Color.Black)
		For i = 0 To NumberOfScalePositions - 1
			BitmapGraphics.DrawLine(p, TickPosition, chartArea.Y + chartArea.Size.Height, TickPosition, chartArea.Y + chartArea.Size.Height + TickLength)
			'Draw Value positions
			XTickLoc = CInt(TickPosition - (BitmapGraphics.MeasureString(FormatNumber(ScaleNumber, xAxis.ScaleNumberOfDecimals, TriState.True, TriState.False, TriState.False), xAxis.ScaleFont).Width / 2))
			BitmapGraphics.DrawString(FormatNumber(ScaleNumber, xAxis.ScaleNumberOfDecimals, TriState.True, TriState.False, TriState.False), xAxis.ScaleFont, b, XTickLoc, chartArea.Y + chartArea.Size.Height + TickLength + 2)
			ScaleNumber = ScaleNumber + xAxis.ScaleIncrement
			' Spacing is rounded to whole pixels, so the last tick may not sit at the right edge;
			' ScaleMaxLoc records where it actually landed.
			xAxis.ScaleMaxLoc = TickPosition
			TickPosition = TickPosition + SpaceBetweenTickLines
		Next 
		
		NumberOfScalePositions = CInt((yAxis.ScaleMax - yAxis.ScaleMin) / yAxis.ScaleIncrement + 1)
		SpaceBetweenTickLines = CInt((chartArea.Size.Height - LeftTickLineLoc * 2) / (NumberOfScalePositions - 1))
		TickPosition = chartArea.Y + LeftTickLineLoc
		' The y scale runs from ScaleMax at the top down to ScaleMin, whose location is the last
		' tick drawn.
		yAxis.ScaleMaxLoc = TickPosition
		
		'Draw y axis tick lines
		ScaleNumber = yAxis.ScaleMax
		p = New Pen(System.Drawing.Color.Black, 2)
		b = New SolidBrush(System.Drawing.Color.Black)
		For i = 0 To NumberOfScalePositions - 1
			BitmapGraphics.DrawLine(p, chartArea.X - TickLength, TickPosition, chartArea.X, TickPosition)
			'Draw y scale positions
			YTickLoc = CInt((chartArea.X - TickLength) - BitmapGraphics.MeasureString(FormatNumber(ScaleNumber, yAxis.ScaleNumberOfDecimals, TriState.True, TriState.False, TriState.False), yAxis.ScaleFont).Width)
			' The label is centred on its tick using the height of a single digit.
			BitmapGraphics.DrawString(FormatNumber(ScaleNumber, yAxis.ScaleNumberOfDecimals, TriState.True, TriState.False, TriState.False), yAxis.ScaleFont, b, YTickLoc, TickPosition - (BitmapGraphics.MeasureString("0", yAxis.ScaleFont).Height / 2))
			ScaleNumber = ScaleNumber - yAxis.ScaleIncrement
			yAxis.ScaleMinLoc = TickPosition
			TickPosition = TickPosition + SpaceBetweenTickLines
		Next 
		
		For i = 0 To lines.LineCount - 1
			'Check to see if the line can be displayed or should be rejected
			If lines.YMin(i) < yAxis.ScaleMin And lines.YMax(i) < yAxis.ScaleMin Then
				Continue For
			ElseIf lines.YMin(i) > yAxis.ScaleMax And lines.YMax(i) > yAxis.ScaleMax Then 
				Continue For
			ElseIf lines(i) < xAxis.ScaleMin And lines.XMax(i) < xAxis.ScaleMin Then 
				Continue For
			ElseIf lines(i) > xAxis.ScaleMax And lines.XMax(i) > xAxis.ScaleMax Then 
				Continue For
			End If
			
			'Calculate slope and intercept of the individual interaction
			'lines so we’ll know whether or not the x values point
			'is an element of the line
			Slope = MainForm.lines.Slope(i)
			Intercept = MainForm.lines.Intercept(i)
			FoundPoint = False
			' This is data units per pixel between the first and last x ticks, so the scan below
			' samples once per pixel; e.g. a 0 to 10 scale over 300 px steps by 1/30.
			XIncrement = (xAxis.ScaleMax - xAxis.ScaleMin) / (xAxis.ScaleMaxLoc - xAxis.ScaleMinLoc)
			'Perform a look for the x and y values that point
			'fits within the interaction graph, if none is found then
			'we’ll just not draw the line
			For x = xAxis.ScaleMin To xAxis.ScaleMax Step XIncrement
				y = (Slope * x) + Intercept
				If Not FoundPoint Then
					If y >= yAxis.ScaleMin And y <= yAxis.ScaleMax Then
						y1 = y
						x1 = x
						' A point found at the last sample is the whole visible part.
						y2 = y
						x2 = x
						FoundPoint = True
					End If
				Else
					y2 = y
					x2 = x
					If y < yAxis.ScaleMin Then
						' Stepping back half a step puts the end near the crossing point; it may
						' still pass the scale by up to half a step's change in y.
						x = x - (XIncrement / 2)
						y = (Slope * x) + Intercept
						y2 = y
						x2 = x
						Exit For
					ElseIf y > yAxis.ScaleMax Then 
						x = x - (XIncrement / 2)
						y = (Slope * x) + Intercept
						y2 = y
						x2 = x
						Exit For
					End If
				End If
			Next x
			' No sample lies within the y scale, so the line is not drawn.
			If Not FoundPoint Then
				Continue For
			End If
			' Data maps to pixels linearly between the recorded tick locations; e.g. x 2.5 on a 0
			' to 10 scale with ticks at 100 and 400 px lands at 175.
			y = x1 - xAxis.ScaleMin
			y = y / (xAxis.ScaleMax - xAxis.ScaleMin)
			XTickLoc1 = CInt(xAxis.ScaleMinLoc + (y * (xAxis.ScaleMaxLoc - xAxis.ScaleMinLoc)))
			y = x2 - xAxis.ScaleMin
			y = y / (xAxis.ScaleMax - xAxis.ScaleMin)
			XTickLoc2 = CInt(xAxis.ScaleMinLoc + (y * (xAxis.ScaleMaxLoc - xAxis.ScaleMinLoc)))
			y = y1 - yAxis.ScaleMin
			y = y / (yAxis.ScaleMax - yAxis.ScaleMin)
			' Pixel y grows downward, so values are measured upward from ScaleMinLoc.
			YTickLoc1 = CInt(yAxis.ScaleMinLoc - (y * (yAxis.ScaleMinLoc - yAxis.ScaleMaxLoc)))
			y = y2 - yAxis.ScaleMin
			y = y / (yAxis.ScaleMax - yAxis.ScaleMin)
			YTickLoc2 = CInt(yAxis.ScaleMinLoc - (y * (yAxis.ScaleMinLoc - yAxis.ScaleMaxLoc)))
			p.Color = lines.LineColor(i)
			p.Width = lines.LineWidth(i)
			' p is reused from earlier lines, so a style code outside 0 to 4 keeps the dash style
			' already on it.
			Select Case lines.LineStyle(i)
				Case 0
					p.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
				Case 1
					p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
				Case 2
					p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
				Case 3
					p.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
				Case 4
					p.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
				Case Else
			End Select
			
			' The smoothing mode stays set for the lines drawn after this one.
			If lines.AntiAlias = True Then
				BitmapGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
			Else
				BitmapGraphics.SmoothingMode = Drawing2D.SmoothingMode.Default
			End If
			BitmapGraphics.DrawLine(p, XTickLoc1, YTickLoc1, XTickLoc2, YTickLoc2)
		Next 
		
		Graph.Image = GraphBitmap
		' The bitmap it replaces is no longer shown.
		If Not OldImage Is Nothing Then OldImage.Dispose()
		
		BitmapGraphics.Dispose()
		b.Dispose()
		p.Dispose()
		Call SetCondition(1) 'Reset (turn off) clean graph flag
	End Sub
End Class
End Namespace
