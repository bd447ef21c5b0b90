' Runs the form's formatting side panels. It draws the preview images for the font and line-style
' pickers, owner-draws four combo boxes from image lists by item index, and turns clicks on colour
' and style labels into a pending "Selected" choice that enables an Apply button. It also filters
' and validates the scale text boxes and passes menu clicks to the edit and file routines. Line
' settings are read from the lines arrays, indexed by the line chosen in cboILStyle or cboILColor.
' lblILStyleCurrent.Tag carries the chosen style code from 0 to 4. SetupILStylePanel must run
' before cboILStyle_SelectedIndexChanged copies images from the lblILStyle labels, and
' PopulateImageListFonts must run before cboFont paints its items.
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Win32
Imports System.Management ' required to add a reference for System.Management

Imports System.Drawing.Printing
Imports System.Math
Imports System.ComponentModel

Namespace Interaction
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Populate ImageLists "


    ''' <summary>
    ''' Builds one 112x16 preview per font family, each showing the family name in its own face. The
    ''' add order sets the index that cboFont_DrawItem and cboFont_MeasureItem use to find an item's
    ''' image, so the seven entries here line up with cboFont's first seven items.
    ''' </summary>
    Private Sub PopulateImageListFonts()

        Dim b As New SolidBrush(Color.Black)

        ' Clearing first means a second call replaces the previews instead of appending another
        ' seven images after the old ones.
        ImageListFonts.Images.Clear()
        ' An ImageList scales every added image to ImageSize, so setting it to the bitmap size
        ' keeps the previews at 112x16 with no stretching.
        ImageListFonts.ImageSize = New Size(112, 16)

        ' Passing the form's Graphics gives the bitmap the screen's resolution, so text drawn at
        ' 8.25 points matches its size on the form.
        Dim img As New System.drawing.Bitmap(112, 16, CreateGraphics)
        Dim imgGraphics As Drawing.Graphics = Drawing.Graphics.FromImage(img)
        Dim f As New System.Drawing.Font("Arial", 8.25, FontStyle.Regular)
        ' The name is drawn in black at the top-left corner. At 8.25 points it fits the 16-pixel
        ' height, and longer names such as Times New Roman have room in the 112-pixel width.
        imgGraphics.DrawString("Arial", f, b, 0, 0)
        ImageListFonts.Images.Add(img)

        img = New System.drawing.Bitmap(112, 16, CreateGraphics)
        imgGraphics = Drawing.Graphics.FromImage(img)
        f = New System.Drawing.Font("Courier New", 8.25, FontStyle.Regular)
        imgGraphics.DrawString("Courier New", f, b, 0, 0)
        ImageListFonts.Images.Add(img)

        img = New System.drawing.Bitmap(112, 16, CreateGraphics)
        imgGraphics = Drawing.Graphics.FromImage(img)
        f = New System.Drawing.Font("Georgia", 8.25, FontStyle.Regular)
        imgGraphics.DrawString("Georgia", f, b, 0, 0)
        ImageListFonts.Images.Add(img)

        img = New System.drawing.Bitmap(112, 16, CreateGraphics)
        imgGraphics = Drawing.Graphics.FromImage(img)
        f = New System.Drawing.Font("Impact", 8.25, FontStyle.Regular)
        imgGraphics.DrawString("Impact", f, b, 0, 0)
        ImageListFonts.Images.Add(img)

        img = New System.drawing.Bitmap(112, 16, CreateGraphics)
        imgGraphics = Drawing.Graphics.FromImage(img)
        f = New System.Drawing.Font("Tahoma", 8.25, FontStyle.Regular)
        imgGraphics.DrawString("Tahoma", f, b, 0, 0)
        ImageListFonts.Images.Add(img)

        img = New System.drawing.Bitmap(112, 16, CreateGraphics)
        imgGraphics = Drawing.Graphics.FromImage(img)
        f = New System.Drawing.Font("Times New Roman", 8.25, FontStyle.Regular)
        imgGraphics.DrawString("Times New Roman", f, b, 0, 0)
        ImageListFonts.Images.Add(img)

        img = New System.drawing.Bitmap(112, 16, CreateGraphics)
        imgGraphics = Drawing.Graphics.FromImage(img)
        f = New System.Drawing.Font("Verdana", 8.25, FontStyle.Regular)
        imgGraphics.DrawString("Verdana", f, b, 0, 0)
        ImageListFonts.Images.Add(img)

        imgGraphics.Dispose()
        b.Dispose()
        f.Dispose()

    End Sub
#End Region

#Region " Setup Panels "

    ''' <summary>
    ''' Draws the five dash-style samples, then loads the stored style and width of the line
    ''' selected in cboILStyle into the panel. Label suffixes 0 to 4 are the same style codes kept
    ''' in lines.LineStyle and lblILStyleCurrent.Tag. cboILStyle must already have a valid
    ''' selection, because its index is used directly on the lines arrays.
    ''' </summary>
    Private Sub SetupILStylePanel()

        ' A single 3-pixel black pen is reused for all five samples. Only its DashStyle changes
        ' between them.
        Dim p As New Pen(Color.Black, 3)
        Dim img As System.drawing.Bitmap
        Dim imgGraphics As System.Drawing.Graphics
        Dim i As Integer

        img = New System.drawing.Bitmap(80, 10, CreateGraphics)
        imgGraphics = Drawing.Graphics.FromImage(img)
        p.DashStyle = Drawing2D.DashStyle.Solid
        ' The line runs across the full 80-pixel width at y=4, so the 3-pixel stroke sits near the
        ' middle of the 10-pixel-high image.
        imgGraphics.DrawLine(p, 0, 4, 79, 4)
        lblILStyle0.Image = img

        img = New System.drawing.Bitmap(80, 10, CreateGraphics)
        imgGraphics = Drawing.Graphics.FromImage(img)
        p.DashStyle = Drawing2D.DashStyle.Dash
        imgGraphics.DrawLine(p, 0, 4, 79, 4)
        lblILStyle1.Image = img

        img = New System.drawing.Bitmap(80, 10, CreateGraphics)
        imgGraphics = Drawing.Graphics.FromImage(img)
        p.DashStyle = Drawing2D.DashStyle.Dot
        imgGraphics.DrawLine(p, 0, 4, 79, 4)
        lblILStyle2.Image = img

        img = New System.drawing.Bitmap(80, 10, CreateGraphics)
        imgGraphics = Drawing.Graphics.FromImage(img)
        p.DashStyle = Drawing2D.DashStyle.DashDot
        imgGraphics.DrawLine(p, 0, 4, 79, 4)
        lblILStyle3.Image = img

        img = New System.drawing.Bitmap(80, 10, CreateGraphics)
        imgGraphics = Drawing.Graphics.FromImage(img)
        p.DashStyle = Drawing2D.DashStyle.DashDotDot
        imgGraphics.DrawLine(p, 0, 4, 79, 4)
        lblILStyle4.Image = img

        ' Shows the sample that matches the stored style code and records that code in Tag. A code
        ' outside 0 to 4 matches no case, so the image and Tag stay as they were.
        Select Case lines.LineStyle(cboILStyle.SelectedIndex)
            Case 0
                lblILStyleCurrent.Image = lblILStyle0.Image
                lblILStyleCurrent.Tag = 0
            Case 1
                lblILStyleCurrent.Image = lblILStyle1.Image
                lblILStyleCurrent.Tag = 1
            Case 2
                lblILStyleCurrent.Image = lblILStyle2.Image
                lblILStyleCurrent.Tag = 2
            Case 3
                lblILStyleCurrent.Image = lblILStyle3.Image
                lblILStyleCurrent.Tag = 3
            Case 4
                lblILStyleCurrent.Image = lblILStyle4.Image
                lblILStyleCurrent.Tag = 4
        End Select

        cboILWidth.Items.Clear()

        ' The items are the strings "1" to "10", so an item's index is always its width minus one.
        For i = 1 To 10
            cboILWidth.Items.Add(i.ToString)
        Next

        ' A stored width of 3 selects index 2. A stored width outside 1 to 10 gives an index out
        ' of range, and setting SelectedIndex then throws.
        cboILWidth.SelectedIndex = lines.LineWidth(cboILStyle.SelectedIndex) - 1
        ' Setting SelectedIndex above raises cboILWidth_SelectedIndexChanged, which can enable
        ' Apply when the panel is visible. Disabling Apply afterwards leaves the freshly loaded
        ' values with nothing pending.
        btnApplyILStyle.Enabled = False

    End Sub
#End Region

#Region " Draw ComboBox Items "

#Region " cboILColor "

    ''' <summary>
    ''' Paints item e.Index from ImageListInteractionLines, stretched to the item bounds. An index
    ''' of -1 means there is no item to paint, and the check keeps -1 away from the image list. The
    ''' list needs at least as many images as the combo has items.
    ''' </summary>
    Private Sub cboILColor_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboILColor.DrawItem

        If e.Index > -1 Then
            e.DrawBackground()

            e.Graphics.DrawImage(Me.ImageListInteractionLines.Images.Item(e.Index), e.Bounds)
        End If

    End Sub

#End Region

#Region " cboILStyle "

    ''' <summary>
    ''' Uses the same image list and indexing as cboILColor, so both combos show the same picture
    ''' for the same line index.
    ''' </summary>
    Private Sub cboILStyle_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboILStyle.DrawItem

        If e.Index > -1 Then
            e.DrawBackground()

            e.Graphics.DrawImage(Me.ImageListInteractionLines.Images.Item(e.Index), e.Bounds)
        End If

    End Sub
#End Region

#Region " cboLegendItemText "

    ''' <summary>
    ''' Also draws from ImageListInteractionLines by item index, so legend items and interaction
    ''' lines share previews.
    ''' </summary>
    Private Sub cboLegendItemText_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboLegendItemText.DrawItem

        If e.Index > -1 Then
            e.DrawBackground()

            e.Graphics.DrawImage(Me.ImageListInteractionLines.Images.Item(e.Index), e.Bounds)
        End If

    End Sub
#End Region

#Region " cboFont "
    ''' <summary>
    ''' Draws the font previews built by PopulateImageListFonts. Item n shows the nth font added
    ''' there.
    ''' </summary>
    Private Sub cboFont_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboFont.DrawItem

        If e.Index > -1 Then

            e.DrawBackground()

            e.Graphics.DrawImage(Me.ImageListFonts.Images.Item(e.Index), e.Bounds)

        End If

    End Sub

#End Region

#End Region

#Region " Measure ComboBox Items "

#Region " cboILColor "
    ''' <summary>
    ''' Sizes each item to its image, so that DrawItem's DrawImage into e.Bounds draws it at its own
    ''' size. WinForms raises MeasureItem only when the combo's draw mode is OwnerDrawVariable.
    ''' </summary>
    Private Sub cboILColor_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cboILColor.MeasureItem

        If e.Index > -1 Then
            e.ItemHeight = ImageListInteractionLines.Images.Item(e.Index).Height
            e.ItemWidth = ImageListInteractionLines.Images.Item(e.Index).Width
        End If

    End Sub
#End Region

#Region " cboILStyle "
    ''' <summary>
    ''' Uses the same sizing as cboILColor, because both combos draw from the same image list.
    ''' </summary>
    Private Sub cboILStyle_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cboILStyle.MeasureItem

        If e.Index > -1 Then
            e.ItemHeight = ImageListInteractionLines.Images.Item(e.Index).Height
            e.ItemWidth = ImageListInteractionLines.Images.Item(e.Index).Width
        End If

    End Sub
#End Region

#Region " cboLegendItemText "
    Private Sub cboLegendItemText_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cboLegendItemText.MeasureItem

        If e.Index > -1 Then
            e.ItemHeight = ImageListInteractionLines.Images.Item(e.Index).Height
            e.ItemWidth = ImageListInteractionLines.Images.Item(e.Index).Width
        End If

    End Sub
#End Region

#Region " cboFont "
    ''' <summary>
    ''' Sizes each font item to its 112x16 preview.
    ''' </summary>
    Private Sub cboFont_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cboFont.MeasureItem

        If e.Index > -1 Then
            e.ItemHeight = ImageListFonts.Images.Item(e.Index).Height
            e.ItemWidth = ImageListFonts.Images.Item(e.Index).Width
        End If

    End Sub

#End Region

#End Region

#Region " Label Color "

#Region " cboILColor "

    ''' <summary>
    ''' Shows the stored colour of the newly chosen line. "Current" marks the swatch as the saved
    ''' value, not a pending pick. Focus moves off the combo, so the wheel or arrow keys do not keep
    ''' changing the selection.
    ''' </summary>
    Private Sub cboILColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboILColor.SelectedIndexChanged

        lblILColorCurrent.BackColor = lines.LineColor(cboILColor.SelectedIndex)
        lblColorCurrentText.Text = "Current"
        lblILColorCurrent.Focus()

    End Sub

    ''' <summary>
    ''' All sixteen swatches share this handler, and the colour picked is the clicked label's own
    ''' BackColor. Reading it from sender, which is typed as Object, relies on late binding.
    ''' "Selected" plus the enabled Apply button mark a choice that is not yet stored.
    ''' </summary>
    Private Sub lblILColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblILColor0.Click, lblILColor1.Click, lblILColor2.Click, lblILColor3.Click, lblILColor4.Click, lblILColor5.Click, lblILColor6.Click, lblILColor7.Click, lblILColor8.Click, lblILColor9.Click, lblILColor10.Click, lblILColor11.Click, lblILColor12.Click, lblILColor13.Click, lblILColor14.Click, lblILColor15.Click

        lblILColorCurrent.BackColor = sender.BackColor
        lblColorCurrentText.Text = "Selected"
        btnApplyILColor.Enabled = True

    End Sub

#End Region

#End Region

#Region " Labels "

    ''' <summary>
    ''' Does the same as lblILColor_Click for the general colour panel, with its own preview label,
    ''' caption and Apply button.
    ''' </summary>
    Private Sub lblColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblColor0.Click, lblColor1.Click, lblColor2.Click, lblColor3.Click, lblColor4.Click, lblColor5.Click, lblColor6.Click, lblColor7.Click, lblColor8.Click, lblColor9.Click, lblColor10.Click, lblColor11.Click, lblColor12.Click, lblColor13.Click, lblColor14.Click, lblColor15.Click

        lblColorCurrent.BackColor = sender.BackColor
        lblColorText.Text = "Selected"
        btnApplyColor.Enabled = True

    End Sub

    ''' <summary>
    ''' Changes the form's cursor, not the label's, when the pointer is over any of the 32 swatches.
    ''' The matching MouseLeave handler must restore it.
    ''' </summary>
    Private Sub lblColor_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblColor0.MouseMove, lblColor1.MouseMove, lblColor2.MouseMove, lblColor3.MouseMove, lblColor4.MouseMove, lblColor5.MouseMove, lblColor6.MouseMove, lblColor7.MouseMove, lblColor8.MouseMove, lblColor9.MouseMove, lblColor10.MouseMove, lblColor11.MouseMove, lblColor12.MouseMove, lblColor13.MouseMove, lblColor14.MouseMove, lblColor15.MouseMove, lblILColor0.MouseMove, lblILColor1.MouseMove, lblILColor2.MouseMove, lblILColor3.MouseMove, lblILColor4.MouseMove, lblILColor5.MouseMove, lblILColor6.MouseMove, lblILColor7.MouseMove, lblILColor8.MouseMove, lblILColor9.MouseMove, lblILColor10.MouseMove, lblILColor11.MouseMove, lblILColor12.MouseMove, lblILColor13.MouseMove, lblILColor14.MouseMove, lblILColor15.MouseMove

        Me.Cursor = Cursors.Hand

    End Sub

    Private Sub lblColor_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblColor0.MouseLeave, lblColor1.MouseLeave, lblColor2.MouseLeave, lblColor3.MouseLeave, lblColor4.MouseLeave, lblColor5.MouseLeave, lblColor6.MouseLeave, lblColor7.MouseLeave, lblColor8.MouseLeave, lblColor9.MouseLeave, lblColor10.MouseLeave, lblColor11.MouseLeave, lblColor12.MouseLeave, lblColor13.MouseLeave, lblColor14.MouseLeave, lblColor15.MouseLeave, lblILColor0.MouseLeave, lblILColor1.MouseLeave, lblILColor2.MouseLeave, lblILColor3.MouseLeave, lblILColor4.MouseLeave, lblILColor5.MouseLeave, lblILColor6.MouseLeave, lblILColor7.MouseLeave, lblILColor8.MouseLeave, lblILColor9.MouseLeave, lblILColor10.MouseLeave, lblILColor11.MouseLeave, lblILColor12.MouseLeave, lblILColor13.MouseLeave, lblILColor14.MouseLeave, lblILColor15.MouseLeave

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region " Labels - Interaction Line Styles "

    ''' <summary>
    ''' Works out the style code from the clicked label's Name. A label whose name is not listed
    ''' leaves Tag at its previous code while its image is still copied.
    ''' </summary>
    Private Sub lblILStyle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblILStyle0.Click, lblILStyle1.Click, lblILStyle2.Click, lblILStyle3.Click, lblILStyle4.Click

        Dim sStyle As String = sender.Name

        Select Case sStyle

            Case "lblILStyle0"
                lblILStyleCurrent.Tag = 0
            Case "lblILStyle1"
                lblILStyleCurrent.Tag = 1
            Case "lblILStyle2"
                lblILStyleCurrent.Tag = 2
            Case "lblILStyle3"
                lblILStyleCurrent.Tag = 3
            Case "lblILStyle4"
                lblILStyleCurrent.Tag = 4

        End Select

        ' The preview takes the clicked sample's image, so the picture and Tag together describe
        ' the pending style.
        lblILStyleCurrent.Image = sender.Image
        lblILStyleCurrentText.Text = "Selected"
        btnApplyILStyle.Enabled = True

    End Sub

#End Region

#Region " cboILWidth "

    ''' <summary>
    ''' Flags a pending change only while the style panel is shown. Width changes made in code while
    ''' the panel is hidden do not enable Apply.
    ''' </summary>
    Private Sub cboILWidth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboILWidth.SelectedIndexChanged

        If PanelInteractionLineStyle.Visible Then btnApplyILStyle.Enabled = True

    End Sub
#End Region

#Region " Label events "

    ''' <summary>
    ''' Clears the yellow highlight on all five samples, not just the sender. Any highlight left
    ''' from an earlier hover is reset too.
    ''' </summary>
    Private Sub lblILStyle_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblILStyle0.MouseLeave, lblILStyle1.MouseLeave, lblILStyle2.MouseLeave, lblILStyle3.MouseLeave, lblILStyle4.MouseLeave

        Me.Cursor = Cursors.Default
        lblILStyle0.BackColor = Color.White
        lblILStyle1.BackColor = Color.White
        lblILStyle2.BackColor = Color.White
        lblILStyle3.BackColor = Color.White
        lblILStyle4.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Clears every sample first, then highlights the sender, so at most one sample is yellow at a
    ''' time.
    ''' </summary>
    Private Sub lblILStyle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblILStyle0.MouseMove, lblILStyle1.MouseMove, lblILStyle2.MouseMove, lblILStyle3.MouseMove, lblILStyle4.MouseMove

        Me.Cursor = Cursors.Hand
        lblILStyle0.BackColor = Color.White
        lblILStyle1.BackColor = Color.White
        lblILStyle2.BackColor = Color.White
        lblILStyle3.BackColor = Color.White
        lblILStyle4.BackColor = Color.White
        sender.BackColor = Color.Yellow

    End Sub
#End Region

#Region " cboILStyle "

    ''' <summary>
    ''' Reloads the panel for the chosen line. It keeps the index in Tag, shows that line's stored
    ''' style image and code, and selects its stored width. The images come from lblILStyle0 to
    ''' lblILStyle4, so SetupILStylePanel must have drawn them already.
    ''' </summary>
    Private Sub cboILStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboILStyle.SelectedIndexChanged

        cboILStyle.Tag = cboILStyle.SelectedIndex
        Select Case lines.LineStyle(cboILStyle.SelectedIndex)
            Case 0
                lblILStyleCurrent.Image = lblILStyle0.Image
                lblILStyleCurrent.Tag = 0
            Case 1
                lblILStyleCurrent.Image = lblILStyle1.Image
                lblILStyleCurrent.Tag = 1
            Case 2
                lblILStyleCurrent.Image = lblILStyle2.Image
                lblILStyleCurrent.Tag = 2
            Case 3
                lblILStyleCurrent.Image = lblILStyle3.Image
                lblILStyleCurrent.Tag = 3
            Case 4
                lblILStyleCurrent.Image = lblILStyle4.Image
                lblILStyleCurrent.Tag = 4
        End Select
        lblILStyleCurrentText.Text = "Current"
        ' The width list may still be empty if this event fires before SetupILStylePanel fills it.
        ' Setting an index on an empty list would throw. A stored width of 1 selects index 0.
        If cboILWidth.Items.Count > 0 Then cboILWidth.SelectedIndex = lines.LineWidth(cboILStyle.SelectedIndex) - 1
        lblILStyleCurrent.Focus()

    End Sub
#End Region

#Region " cboFont "

    ''' <summary>
    ''' Tag keeps the last chosen font index for code that reads it later. Apply is enabled only
    ''' while the font panel is visible, so changes made in code elsewhere do not mark a pending
    ''' edit.
    ''' </summary>
    Private Sub cboFont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFont.SelectedIndexChanged

        If PanelFont.Visible Then btnApplyFont.Enabled = True
        cboFont.Tag = cboFont.SelectedIndex
        lblFont.Focus()

    End Sub

    ''' <summary>
    ''' Does the same as cboFont for the size list: it records the index in Tag and enables Apply
    ''' only while the panel is visible.
    ''' </summary>
    Private Sub cboFontSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFontSize.SelectedIndexChanged

        If PanelFont.Visible Then btnApplyFont.Enabled = True
        cboFontSize.Tag = cboFontSize.SelectedIndex
        lblFont.Focus()

    End Sub

    ''' <summary>
    ''' One handler serves both the Bold and Italic check boxes, because either change is an edit to
    ''' apply.
    ''' </summary>
    Private Sub chkFontBold_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFontBold.CheckedChanged, chkFontItalic.CheckedChanged

        If PanelFont.Visible Then btnApplyFont.Enabled = True

    End Sub
#End Region

#Region " Text Rectangle "

    ''' <summary>
    ''' Apply is allowed only while the text box holds at least one character. Clearing it disables
    ''' Apply again.
    ''' </summary>
    Private Sub txtText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtText.TextChanged

        If txtText.Text.Length > 0 Then
            btnApplyText.Enabled = True
        Else
            btnApplyText.Enabled = False
        End If

    End Sub
#End Region

#Region " Legend - Item text and fonts "

    ''' <summary>
    ''' Clearing the selection raises this event with index -1, which the guard skips. Selecting all
    ''' of the loaded text lets the user replace the item's current legend text just by typing.
    ''' </summary>
    Private Sub cboLegendItemText_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLegendItemText.SelectedIndexChanged

        If cboLegendItemText.SelectedIndex >= 0 Then
            cboLegendItemText.Tag = cboLegendItemText.SelectedIndex
            txtLegendItemText.Text = legend.ItemText(cboLegendItemText.SelectedIndex)
            txtLegendItemText.Focus()
            txtLegendItemText.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' Keeps Apply for the legend item text off whenever the box is empty.
    ''' </summary>
    Private Sub txtLegendItemText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegendItemText.TextChanged

        If txtLegendItemText.Text.Length > 0 Then
            btnApplyLegendItemText.Enabled = True
        Else
            btnApplyLegendItemText.Enabled = False
        End If

    End Sub

#End Region

#Region " Scale "

    ''' <summary>
    ''' Key filter shared by the three scale boxes. Digits and control keys such as Backspace pass.
    ''' A '.' or '-' passes only if the box does not already hold one, and every other key is
    ''' dropped by setting Handled. For example, typing '.' into "1.5" is rejected.
    ''' </summary>
    Private Sub txtScale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScaleMin.KeyPress, txtScaleMax.KeyPress, txtScaleIncrement.KeyPress

        If Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar) Then
            If e.KeyChar = "." Then
                If sender.Text.IndexOf(".") <> -1 Then e.Handled = True
            ElseIf e.KeyChar = "-" Then
                If sender.Text.IndexOf("-") <> -1 Then e.Handled = True
            Else
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' KeyPress does not check where the '-' goes, so this trims the last character whenever a '-'
    ''' sits anywhere but first. For example, "12" followed by '-' gives "12-", where the '-' is at
    ''' index 2, so the text becomes "12" with the caret at the end. Apply is enabled after any
    ''' edit, including the trim.
    ''' </summary>
    Private Sub txtScale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScaleMin.TextChanged, txtScaleMax.TextChanged, txtScaleIncrement.TextChanged

        If sender.Text.IndexOf("-") <> -1 AndAlso sender.Text.IndexOf("-") <> 0 Then
            sender.Text = sender.Text.Substring(0, sender.Text.Length - 1)
            sender.SelectionStart = sender.Text.Length
        End If
        btnApplyScale.Enabled = True

    End Sub

    ''' <summary>
    ''' Allows only digits and control keys, so the decimal count cannot take a sign or a decimal
    ''' point.
    ''' </summary>
    Private Sub txtScaleNumberOfDecimals_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScaleNumberOfDecimals.KeyPress

        If Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar) Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Cancelling Validating keeps focus in the box until the maximum is numeric and strictly
    ''' greater than the minimum. For example, min 5 and max 5 is rejected. Converting the minimum
    ''' assumes its own box already holds a number.
    ''' </summary>
    Private Sub txtScaleMax_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtScaleMax.Validating

        If IsNumeric(txtScaleMax.Text) Then
            If Convert.ToDouble(txtScaleMax.Text) <= Convert.ToDouble(txtScaleMin.Text) Then
                MsgBox("The scale maximum must be greater than the scale minimum.", MsgBoxStyle.Exclamation, "Scale")
                e.Cancel = True
                sender.Focus()
                sender.SelectAll()
            End If
        Else
            MsgBox("The scale maximum must be numeric.", MsgBoxStyle.Exclamation, "Scale")
            e.Cancel = True
            sender.Focus()
            sender.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the maximum check: the minimum must be numeric and strictly below the maximum, or
    ''' focus stays here with the text selected.
    ''' </summary>
    Private Sub txtScaleMin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtScaleMin.Validating

        If IsNumeric(txtScaleMin.Text) Then
            If Convert.ToDouble(txtScaleMin.Text) >= Convert.ToDouble(txtScaleMax.Text) Then
                MsgBox("The scale minimum must be less than the scale maximum.", MsgBoxStyle.Exclamation, "Scale")
                e.Cancel = True
                sender.Focus()
                sender.SelectAll()
            End If
        Else
            MsgBox("The scale minimum must be numeric.", MsgBoxStyle.Exclamation, "Scale")
            e.Cancel = True
            sender.Focus()
            sender.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' The increment must be positive and must divide the range max minus min into whole steps.
    ''' This matters because the scale is stepped from min to max.
    ''' </summary>
    Private Sub txtScaleIncrement_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtScaleIncrement.Validating

        Dim dValue As Double

        If IsNumeric(txtScaleIncrement.Text) Then

            If Convert.ToDouble(txtScaleIncrement.Text) <= 0 Then
                MsgBox("The scale increment must be greater than zero.", MsgBoxStyle.Exclamation, "Scale")
                e.Cancel = True
                sender.Focus()
                sender.SelectAll()
            Else
                ' IEEERemainder subtracts the nearest whole multiple. With a range of 10 and an
                ' increment of 3, it gives 10 - 3*3 = 1, which is rejected. With an increment of
                ' 2.5, it gives 10 - 4*2.5 = 0, which is accepted.
                dValue = IEEERemainder(Convert.ToDouble(txtScaleMax.Text) - Convert.ToDouble(txtScaleMin.Text), Convert.ToDouble(txtScaleIncrement.Text))
                ' Rounding to 12 decimals clears floating-point residue. For example, a range of 1
                ' with an increment of 0.1 can leave a tiny nonzero remainder instead of exactly
                ' 0. Grouping is off, so the formatted string converts back to Double without
                ' separators.
                dValue = Convert.ToDouble(FormatNumber(dValue, 12, TriState.True, TriState.False, TriState.False))
                If dValue <> 0 Then
                    MsgBox("The difference between the scale maximum and the scale minimum must be evenly divisible by the scale increment.", MsgBoxStyle.Exclamation, "Scale")
                    e.Cancel = True
                    ' On failure the box is reset to the whole range, which always divides itself.
                    ' For example, min 0 and max 10 puts 10 in the box. The Double is converted
                    ' implicitly to text.
                    sender.Text = Convert.ToDouble(txtScaleMax.Text) - Convert.ToDouble(txtScaleMin.Text)
                    sender.Focus()
                    sender.SelectAll()
                End If
            End If

        Else
            MsgBox("The scale increment must be numeric.", MsgBoxStyle.Exclamation, "Scale")
            e.Cancel = True
            sender.Focus()
            sender.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' Any edit to the decimal count marks the scale as changed and enables Apply.
    ''' </summary>
    Private Sub txtScaleNumberOfDecimals_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScaleNumberOfDecimals.TextChanged

        btnApplyScale.Enabled = True

    End Sub

    ''' <summary>
    ''' The decimal count must be numeric and between 0 and 12 inclusive. Otherwise Validating is
    ''' cancelled and the text selected for re-entry.
    ''' </summary>
    Private Sub txtScaleNumberOfDecimals_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtScaleNumberOfDecimals.Validating

        If IsNumeric(txtScaleNumberOfDecimals.Text) Then
            If Convert.ToDouble(txtScaleNumberOfDecimals.Text) < 0 Or Convert.ToDouble(txtScaleNumberOfDecimals.Text) > 12 Then
                MsgBox("The number of decimals must be between 0 and 12.", MsgBoxStyle.Exclamation, "Scale")
                e.Cancel = True
                sender.Focus()
                sender.SelectAll()
            End If
        Else
            MsgBox("The number of decimals must be numeric.", MsgBoxStyle.Exclamation, "Scale")
            e.Cancel = True
            sender.Focus()
            sender.SelectAll()
        End If

    End Sub

#End Region

#Region " Menu bar File Edit View Options Help "

#Region " Menu bar Edit "

    ''' <summary>
    ''' The Edit menu handlers are thin wrappers. The clipboard and delete logic lives in EditCopy,
    ''' EditCut, EditDelete and EditPaste.
    ''' </summary>
    Private Sub MenuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEditCopy.Click

        EditCopy()

    End Sub

    Private Sub MenuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEditCut.Click

        EditCut()

    End Sub

    Private Sub MenuEditDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEditDelete.Click

        EditDelete()

    End Sub

    Private Sub MenuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEditPaste.Click

        EditPaste()

    End Sub


#End Region

#Region " Menu bar File "

    ''' <summary>
    ''' The File menu handlers pass straight to the file routines without checking anything first.
    ''' </summary>
    Private Sub MenuFileExportGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFileExportGraph.Click

        FileExportGraph()

    End Sub

    Private Sub MenuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFileSave.Click

        FileSave()

    End Sub

    Private Sub MenuFileOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFileOpen.Click

        FileOpenGraph(0, "")

    End Sub

#End Region

#Region " Image Encoder"
    ''' <summary>
    ''' Searches the installed GDI+ image encoders for an exact MimeType match; for example,
    ''' "image/png" returns the PNG encoder. It returns Nothing when no encoder matches, so callers
    ''' need to check for that before using the result to save an image.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders As Imaging.ImageCodecInfo()

        encoders = Imaging.ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1

            If encoders(j).MimeType = mimeType Then Return encoders(j)

        Next j
        Return Nothing
    End Function
#End Region


#End Region ' end of Menu bar

End Class
End Namespace
