Option Strict Off
Option Explicit On

Namespace Interaction
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuFile = New System.Windows.Forms.MenuItem
        Me.MenuFileNew = New System.Windows.Forms.MenuItem
        Me.MenuFileOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuFileSave = New System.Windows.Forms.MenuItem
        Me.MenuFileExportGraph = New System.Windows.Forms.MenuItem
        Me.MenuFilePrintStatisticalOutput = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuFileExit = New System.Windows.Forms.MenuItem
        Me.MenuEdit = New System.Windows.Forms.MenuItem
        Me.MenuEditCut = New System.Windows.Forms.MenuItem
        Me.MenuEditCopy = New System.Windows.Forms.MenuItem
        Me.MenuEditPaste = New System.Windows.Forms.MenuItem
        Me.MenuEditDelete = New System.Windows.Forms.MenuItem
        Me.MenuView = New System.Windows.Forms.MenuItem
        Me.MenuViewInteractionGraph = New System.Windows.Forms.MenuItem
        Me.MenuViewStatisticalOutput = New System.Windows.Forms.MenuItem
        Me.MenuHelp = New System.Windows.Forms.MenuItem
        Me.MenuHelpOnlineHelp = New System.Windows.Forms.MenuItem
        Me.MenuHelpRegisterNow = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuHelpAbout = New System.Windows.Forms.MenuItem
        Me.ToolBar = New System.Windows.Forms.ToolBar
        Me.ToolBarFileNew = New System.Windows.Forms.ToolBarButton
        Me.ToolBarFileOpen = New System.Windows.Forms.ToolBarButton
        Me.ToolBarFileSave = New System.Windows.Forms.ToolBarButton
        Me.ToolBarS1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarFileExportGraph = New System.Windows.Forms.ToolBarButton
        Me.ToolBarFilePrintStatisticalOutput = New System.Windows.Forms.ToolBarButton
        Me.ToolBarS2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarEditCut = New System.Windows.Forms.ToolBarButton
        Me.ToolBarEditCopy = New System.Windows.Forms.ToolBarButton
        Me.ToolBarEditPaste = New System.Windows.Forms.ToolBarButton
        Me.ToolBarEditDelete = New System.Windows.Forms.ToolBarButton
        Me.ToolBarOnlineHelp = New System.Windows.Forms.ToolBarButton
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Tree = New System.Windows.Forms.TreeView
        Me.ImageListTree = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelColor = New System.Windows.Forms.Panel
        Me.lblTitleColor = New System.Windows.Forms.Label
        Me.lblColor0 = New System.Windows.Forms.Label
        Me.lblColor1 = New System.Windows.Forms.Label
        Me.lblColor2 = New System.Windows.Forms.Label
        Me.lblColor3 = New System.Windows.Forms.Label
        Me.lblColor4 = New System.Windows.Forms.Label
        Me.lblColor5 = New System.Windows.Forms.Label
        Me.lblColor6 = New System.Windows.Forms.Label
        Me.lblColor7 = New System.Windows.Forms.Label
        Me.lblColor8 = New System.Windows.Forms.Label
        Me.lblColor9 = New System.Windows.Forms.Label
        Me.lblColor10 = New System.Windows.Forms.Label
        Me.lblColor11 = New System.Windows.Forms.Label
        Me.lblColor12 = New System.Windows.Forms.Label
        Me.lblColor13 = New System.Windows.Forms.Label
        Me.lblColor14 = New System.Windows.Forms.Label
        Me.lblColor15 = New System.Windows.Forms.Label
        Me.lblColorText = New System.Windows.Forms.Label
        Me.lblColorCurrent = New System.Windows.Forms.Label
        Me.btnApplyColor = New System.Windows.Forms.Button
        Me.btnColorCancel = New System.Windows.Forms.Button
        Me.PanelBorder = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.chkBorder = New System.Windows.Forms.CheckBox
        Me.btnApplyBorder = New System.Windows.Forms.Button
        Me.btnCancelBorder = New System.Windows.Forms.Button
        Me.PanelSize = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtWidth = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.btnApplySize = New System.Windows.Forms.Button
        Me.btnCancelSize = New System.Windows.Forms.Button
        Me.PanelAntialiasing = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkAntialias = New System.Windows.Forms.CheckBox
        Me.btnApplyAntialiasing = New System.Windows.Forms.Button
        Me.btnCancelAntialiasing = New System.Windows.Forms.Button
        Me.PanelInteractionLineColor = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboILColor = New System.Windows.Forms.ComboBox
        Me.lblILColor0 = New System.Windows.Forms.Label
        Me.lblILColor1 = New System.Windows.Forms.Label
        Me.lblILColor2 = New System.Windows.Forms.Label
        Me.lblILColor3 = New System.Windows.Forms.Label
        Me.lblILColor4 = New System.Windows.Forms.Label
        Me.lblILColor5 = New System.Windows.Forms.Label
        Me.lblILColor6 = New System.Windows.Forms.Label
        Me.lblILColor7 = New System.Windows.Forms.Label
        Me.lblILColor8 = New System.Windows.Forms.Label
        Me.lblILColor9 = New System.Windows.Forms.Label
        Me.lblILColor10 = New System.Windows.Forms.Label
        Me.lblILColor11 = New System.Windows.Forms.Label
        Me.lblILColor12 = New System.Windows.Forms.Label
        Me.lblILColor13 = New System.Windows.Forms.Label
        Me.lblILColor14 = New System.Windows.Forms.Label
        Me.lblILColor15 = New System.Windows.Forms.Label
        Me.lblColorCurrentText = New System.Windows.Forms.Label
        Me.lblILColorCurrent = New System.Windows.Forms.Label
        Me.btnApplyILColor = New System.Windows.Forms.Button
        Me.btnCancelILColor = New System.Windows.Forms.Button
        Me.PanelInteractionLineStyle = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.cboILStyle = New System.Windows.Forms.ComboBox
        Me.lblILStyle0 = New System.Windows.Forms.Label
        Me.lblILStyle1 = New System.Windows.Forms.Label
        Me.lblILStyle2 = New System.Windows.Forms.Label
        Me.lblILStyle3 = New System.Windows.Forms.Label
        Me.lblILStyle4 = New System.Windows.Forms.Label
        Me.lblILStyleCurrentText = New System.Windows.Forms.Label
        Me.lblILStyleCurrent = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboILWidth = New System.Windows.Forms.ComboBox
        Me.btnApplyILStyle = New System.Windows.Forms.Button
        Me.btnCancelILStyle = New System.Windows.Forms.Button
        Me.PanelFont = New System.Windows.Forms.Panel
        Me.lblFont = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboFont = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboFontSize = New System.Windows.Forms.ComboBox
        Me.chkFontBold = New System.Windows.Forms.CheckBox
        Me.chkFontItalic = New System.Windows.Forms.CheckBox
        Me.btnApplyFont = New System.Windows.Forms.Button
        Me.btnCancelFont = New System.Windows.Forms.Button
        Me.PanelVisibility = New System.Windows.Forms.Panel
        Me.lblVisibility = New System.Windows.Forms.Label
        Me.chkVisibility = New System.Windows.Forms.CheckBox
        Me.btnApplyVisibility = New System.Windows.Forms.Button
        Me.btnCancelVisibility = New System.Windows.Forms.Button
        Me.PanelText = New System.Windows.Forms.Panel
        Me.lblText = New System.Windows.Forms.Label
        Me.txtText = New System.Windows.Forms.TextBox
        Me.btnApplyText = New System.Windows.Forms.Button
        Me.btnCancelText = New System.Windows.Forms.Button
        Me.PanelLegendItemText = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboLegendItemText = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtLegendItemText = New System.Windows.Forms.TextBox
        Me.btnApplyLegendItemText = New System.Windows.Forms.Button
        Me.btnCancelLegendItemText = New System.Windows.Forms.Button
        Me.PanelScale = New System.Windows.Forms.Panel
        Me.lblScale = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtScaleMax = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtScaleMin = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtScaleIncrement = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtScaleNumberOfDecimals = New System.Windows.Forms.TextBox
        Me.btnApplyScale = New System.Windows.Forms.Button
        Me.btnCancelScale = New System.Windows.Forms.Button
        Me.PanelEmpty = New System.Windows.Forms.Panel
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.PanelGraph = New System.Windows.Forms.Panel
        Me.Graph = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtStatisticalOutput = New System.Windows.Forms.TextBox
        Me.ImageListInteractionLines = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListFonts = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelColor.SuspendLayout()
        Me.PanelBorder.SuspendLayout()
        Me.PanelSize.SuspendLayout()
        Me.PanelAntialiasing.SuspendLayout()
        Me.PanelInteractionLineColor.SuspendLayout()
        Me.PanelInteractionLineStyle.SuspendLayout()
        Me.PanelFont.SuspendLayout()
        Me.PanelVisibility.SuspendLayout()
        Me.PanelText.SuspendLayout()
        Me.PanelLegendItemText.SuspendLayout()
        Me.PanelScale.SuspendLayout()
        Me.PanelEmpty.SuspendLayout()
        Me.PanelGraph.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFile, Me.MenuEdit, Me.MenuView, Me.MenuHelp})
        '
        'MenuFile
        '
        Me.MenuFile.Index = 0
        Me.MenuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFileNew, Me.MenuFileOpen, Me.MenuItem1, Me.MenuFileSave, Me.MenuFileExportGraph, Me.MenuFilePrintStatisticalOutput, Me.MenuItem4, Me.MenuFileExit})
        Me.MenuFile.Text = "&File"
        '
        'MenuFileNew
        '
        Me.MenuFileNew.Index = 0
        Me.MenuFileNew.Text = "&New..."
        '
        'MenuFileOpen
        '
        Me.MenuFileOpen.Index = 1
        Me.MenuFileOpen.Text = "&Open..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'MenuFileSave
        '
        Me.MenuFileSave.Index = 3
        Me.MenuFileSave.Text = "&Save..."
        '
        'MenuFileExportGraph
        '
        Me.MenuFileExportGraph.Index = 4
        Me.MenuFileExportGraph.Text = "&Export Graph..."
        '
        'MenuFilePrintStatisticalOutput
        '
        Me.MenuFilePrintStatisticalOutput.Index = 5
        Me.MenuFilePrintStatisticalOutput.Text = "&Print Statistical Output..."
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.Text = "-"
        '
        'MenuFileExit
        '
        Me.MenuFileExit.Index = 7
        Me.MenuFileExit.Text = "E&xit"
        '
        'MenuEdit
        '
        Me.MenuEdit.Index = 1
        Me.MenuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditCut, Me.MenuEditCopy, Me.MenuEditPaste, Me.MenuEditDelete})
        Me.MenuEdit.Text = "&Edit"
        '
        'MenuEditCut
        '
        Me.MenuEditCut.Index = 0
        Me.MenuEditCut.Text = "Cu&t"
        '
        'MenuEditCopy
        '
        Me.MenuEditCopy.Index = 1
        Me.MenuEditCopy.Text = "&Copy"
        '
        'MenuEditPaste
        '
        Me.MenuEditPaste.Index = 2
        Me.MenuEditPaste.Text = "&Paste"
        '
        'MenuEditDelete
        '
        Me.MenuEditDelete.Index = 3
        Me.MenuEditDelete.Text = "&Delete"
        '
        'MenuView
        '
        Me.MenuView.Index = 2
        Me.MenuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuViewInteractionGraph, Me.MenuViewStatisticalOutput})
        Me.MenuView.Text = "&View"
        '
        'MenuViewInteractionGraph
        '
        Me.MenuViewInteractionGraph.Index = 0
        Me.MenuViewInteractionGraph.Text = "Interaction &Graph"
        '
        'MenuViewStatisticalOutput
        '
        Me.MenuViewStatisticalOutput.Index = 1
        Me.MenuViewStatisticalOutput.Text = "&Statistical Output"
        '
        'MenuHelp
        '
        Me.MenuHelp.Index = 3
        Me.MenuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuHelpOnlineHelp, Me.MenuHelpRegisterNow, Me.MenuItem2, Me.MenuHelpAbout})
        Me.MenuHelp.Text = "&Help"
        '
        'MenuHelpOnlineHelp
        '
        Me.MenuHelpOnlineHelp.Index = 0
        Me.MenuHelpOnlineHelp.Text = "Online &Help"
        '
        'MenuHelpRegisterNow
        '
        Me.MenuHelpRegisterNow.Index = 1
        Me.MenuHelpRegisterNow.Text = "&Register Now..."
        Me.MenuHelpRegisterNow.Visible = False
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "-"
        '
        'MenuHelpAbout
        '
        Me.MenuHelpAbout.Index = 3
        Me.MenuHelpAbout.Text = "&About"
        '
        'ToolBar
        '
        Me.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarFileNew, Me.ToolBarFileOpen, Me.ToolBarFileSave, Me.ToolBarS1, Me.ToolBarFileExportGraph, Me.ToolBarFilePrintStatisticalOutput, Me.ToolBarS2, Me.ToolBarEditCut, Me.ToolBarEditCopy, Me.ToolBarEditPaste, Me.ToolBarEditDelete, Me.ToolBarOnlineHelp})
        Me.ToolBar.ImageList = Me.ImageList
        Me.ToolBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.ShowToolTips = True
        Me.ToolBar.Size = New System.Drawing.Size(800, 28)
        '
        'ToolBarFileNew
        '
        Me.ToolBarFileNew.ImageIndex = 0
        Me.ToolBarFileNew.ToolTipText = "New"
        '
        'ToolBarFileOpen
        '
        Me.ToolBarFileOpen.ImageIndex = 1
        Me.ToolBarFileOpen.ToolTipText = "Open"
        '
        'ToolBarFileSave
        '
        Me.ToolBarFileSave.ImageIndex = 2
        Me.ToolBarFileSave.ToolTipText = "Save"
        '
        'ToolBarS1
        '
        Me.ToolBarS1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarFileExportGraph
        '
        Me.ToolBarFileExportGraph.ImageIndex = 3
        Me.ToolBarFileExportGraph.ToolTipText = "Export Graph"
        '
        'ToolBarFilePrintStatisticalOutput
        '
        Me.ToolBarFilePrintStatisticalOutput.ImageIndex = 4
        Me.ToolBarFilePrintStatisticalOutput.ToolTipText = "Print Statistical Output"
        '
        'ToolBarS2
        '
        Me.ToolBarS2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarEditCut
        '
        Me.ToolBarEditCut.ImageIndex = 5
        Me.ToolBarEditCut.ToolTipText = "Cut"
        '
        'ToolBarEditCopy
        '
        Me.ToolBarEditCopy.ImageIndex = 6
        Me.ToolBarEditCopy.ToolTipText = "Copy"
        '
        'ToolBarEditPaste
        '
        Me.ToolBarEditPaste.ImageIndex = 7
        Me.ToolBarEditPaste.ToolTipText = "Paste"
        '
        'ToolBarEditDelete
        '
        Me.ToolBarEditDelete.ImageIndex = 8
        Me.ToolBarEditDelete.ToolTipText = "Delete"
        '
        'ToolBarOnlineHelp
        '
        Me.ToolBarOnlineHelp.ImageIndex = 9
        Me.ToolBarOnlineHelp.ToolTipText = "Online Help"
        '
        'ImageList
        '
        Me.ImageList.Images.AddRange(New System.Drawing.Image() {New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16)})
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Location = New System.Drawing.Point(0, 28)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.Size = New System.Drawing.Size(800, 572)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Tree)
        Me.TabPage1.Controls.Add(Me.PanelColor)
        Me.TabPage1.Controls.Add(Me.PanelBorder)
        Me.TabPage1.Controls.Add(Me.PanelSize)
        Me.TabPage1.Controls.Add(Me.PanelAntialiasing)
        Me.TabPage1.Controls.Add(Me.PanelInteractionLineColor)
        Me.TabPage1.Controls.Add(Me.PanelInteractionLineStyle)
        Me.TabPage1.Controls.Add(Me.PanelFont)
        Me.TabPage1.Controls.Add(Me.PanelVisibility)
        Me.TabPage1.Controls.Add(Me.PanelText)
        Me.TabPage1.Controls.Add(Me.PanelLegendItemText)
        Me.TabPage1.Controls.Add(Me.PanelScale)
        Me.TabPage1.Controls.Add(Me.PanelEmpty)
        Me.TabPage1.Controls.Add(Me.PanelGraph)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(792, 546)
        Me.TabPage1.Text = "Interaction Graph"
        '
        'Tree
        '
        Me.Tree.HideSelection = False
        Me.Tree.ImageList = Me.ImageListTree
        Me.Tree.Location = New System.Drawing.Point(0, 0)
        Me.Tree.Name = "Tree"
        Me.Tree.Size = New System.Drawing.Size(200, 346)
        '
        'ImageListTree
        '
        Me.ImageListTree.Images.AddRange(New System.Drawing.Image() {New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16)})
        '
        'PanelColor
        '
        Me.PanelColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelColor.Controls.Add(Me.lblTitleColor)
        Me.PanelColor.Controls.Add(Me.lblColor0)
        Me.PanelColor.Controls.Add(Me.lblColor1)
        Me.PanelColor.Controls.Add(Me.lblColor2)
        Me.PanelColor.Controls.Add(Me.lblColor3)
        Me.PanelColor.Controls.Add(Me.lblColor4)
        Me.PanelColor.Controls.Add(Me.lblColor5)
        Me.PanelColor.Controls.Add(Me.lblColor6)
        Me.PanelColor.Controls.Add(Me.lblColor7)
        Me.PanelColor.Controls.Add(Me.lblColor8)
        Me.PanelColor.Controls.Add(Me.lblColor9)
        Me.PanelColor.Controls.Add(Me.lblColor10)
        Me.PanelColor.Controls.Add(Me.lblColor11)
        Me.PanelColor.Controls.Add(Me.lblColor12)
        Me.PanelColor.Controls.Add(Me.lblColor13)
        Me.PanelColor.Controls.Add(Me.lblColor14)
        Me.PanelColor.Controls.Add(Me.lblColor15)
        Me.PanelColor.Controls.Add(Me.lblColorText)
        Me.PanelColor.Controls.Add(Me.lblColorCurrent)
        Me.PanelColor.Controls.Add(Me.btnApplyColor)
        Me.PanelColor.Controls.Add(Me.btnColorCancel)
        Me.PanelColor.Location = New System.Drawing.Point(0, 346)
        Me.PanelColor.Name = "PanelColor"
        Me.PanelColor.Size = New System.Drawing.Size(200, 200)
        '
        'lblTitleColor
        '
        Me.lblTitleColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleColor.Location = New System.Drawing.Point(8, 8)
        Me.lblTitleColor.Name = "lblTitleColor"
        Me.lblTitleColor.Size = New System.Drawing.Size(184, 16)
        '
        'lblColor0
        '
        Me.lblColor0.BackColor = System.Drawing.Color.Black
        Me.lblColor0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor0.Location = New System.Drawing.Point(12, 32)
        Me.lblColor0.Name = "lblColor0"
        Me.lblColor0.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor1
        '
        Me.lblColor1.BackColor = System.Drawing.Color.Maroon
        Me.lblColor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor1.Location = New System.Drawing.Point(34, 32)
        Me.lblColor1.Name = "lblColor1"
        Me.lblColor1.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor2
        '
        Me.lblColor2.BackColor = System.Drawing.Color.Green
        Me.lblColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor2.Location = New System.Drawing.Point(56, 32)
        Me.lblColor2.Name = "lblColor2"
        Me.lblColor2.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor3
        '
        Me.lblColor3.BackColor = System.Drawing.Color.Olive
        Me.lblColor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor3.Location = New System.Drawing.Point(78, 32)
        Me.lblColor3.Name = "lblColor3"
        Me.lblColor3.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor4
        '
        Me.lblColor4.BackColor = System.Drawing.Color.Navy
        Me.lblColor4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor4.Location = New System.Drawing.Point(100, 32)
        Me.lblColor4.Name = "lblColor4"
        Me.lblColor4.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor5
        '
        Me.lblColor5.BackColor = System.Drawing.Color.Purple
        Me.lblColor5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor5.Location = New System.Drawing.Point(122, 32)
        Me.lblColor5.Name = "lblColor5"
        Me.lblColor5.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor6
        '
        Me.lblColor6.BackColor = System.Drawing.Color.Teal
        Me.lblColor6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor6.Location = New System.Drawing.Point(144, 32)
        Me.lblColor6.Name = "lblColor6"
        Me.lblColor6.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor7
        '
        Me.lblColor7.BackColor = System.Drawing.Color.Gray
        Me.lblColor7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor7.Location = New System.Drawing.Point(166, 32)
        Me.lblColor7.Name = "lblColor7"
        Me.lblColor7.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor8
        '
        Me.lblColor8.BackColor = System.Drawing.Color.Silver
        Me.lblColor8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor8.Location = New System.Drawing.Point(12, 54)
        Me.lblColor8.Name = "lblColor8"
        Me.lblColor8.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor9
        '
        Me.lblColor9.BackColor = System.Drawing.Color.Red
        Me.lblColor9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor9.Location = New System.Drawing.Point(34, 54)
        Me.lblColor9.Name = "lblColor9"
        Me.lblColor9.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor10
        '
        Me.lblColor10.BackColor = System.Drawing.Color.Lime
        Me.lblColor10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor10.Location = New System.Drawing.Point(56, 54)
        Me.lblColor10.Name = "lblColor10"
        Me.lblColor10.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor11
        '
        Me.lblColor11.BackColor = System.Drawing.Color.Yellow
        Me.lblColor11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor11.Location = New System.Drawing.Point(78, 54)
        Me.lblColor11.Name = "lblColor11"
        Me.lblColor11.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor12
        '
        Me.lblColor12.BackColor = System.Drawing.Color.Blue
        Me.lblColor12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor12.Location = New System.Drawing.Point(100, 54)
        Me.lblColor12.Name = "lblColor12"
        Me.lblColor12.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor13
        '
        Me.lblColor13.BackColor = System.Drawing.Color.Fuchsia
        Me.lblColor13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor13.Location = New System.Drawing.Point(122, 54)
        Me.lblColor13.Name = "lblColor13"
        Me.lblColor13.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor14
        '
        Me.lblColor14.BackColor = System.Drawing.Color.Aqua
        Me.lblColor14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor14.Location = New System.Drawing.Point(144, 54)
        Me.lblColor14.Name = "lblColor14"
        Me.lblColor14.Size = New System.Drawing.Size(20, 20)
        '
        'lblColor15
        '
        Me.lblColor15.BackColor = System.Drawing.Color.White
        Me.lblColor15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor15.Location = New System.Drawing.Point(166, 54)
        Me.lblColor15.Name = "lblColor15"
        Me.lblColor15.Size = New System.Drawing.Size(20, 20)
        '
        'lblColorText
        '
        Me.lblColorText.Location = New System.Drawing.Point(12, 88)
        Me.lblColorText.Name = "lblColorText"
        Me.lblColorText.Size = New System.Drawing.Size(56, 16)
        '
        'lblColorCurrent
        '
        Me.lblColorCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorCurrent.Location = New System.Drawing.Point(72, 80)
        Me.lblColorCurrent.Name = "lblColorCurrent"
        Me.lblColorCurrent.Size = New System.Drawing.Size(116, 32)
        '
        'btnApplyColor
        '
        Me.btnApplyColor.Location = New System.Drawing.Point(24, 168)
        Me.btnApplyColor.Name = "btnApplyColor"
        Me.btnApplyColor.Size = New System.Drawing.Size(72, 24)
        Me.btnApplyColor.Text = "&Apply"
        '
        'btnColorCancel
        '
        Me.btnColorCancel.Location = New System.Drawing.Point(104, 168)
        Me.btnColorCancel.Name = "btnColorCancel"
        Me.btnColorCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnColorCancel.Text = "&Cancel"
        '
        'PanelBorder
        '
        Me.PanelBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBorder.Controls.Add(Me.Label19)
        Me.PanelBorder.Controls.Add(Me.chkBorder)
        Me.PanelBorder.Controls.Add(Me.btnApplyBorder)
        Me.PanelBorder.Controls.Add(Me.btnCancelBorder)
        Me.PanelBorder.Location = New System.Drawing.Point(0, 346)
        Me.PanelBorder.Name = "PanelBorder"
        Me.PanelBorder.Size = New System.Drawing.Size(200, 200)
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(184, 16)
        Me.Label19.Text = "Border"
        '
        'chkBorder
        '
        Me.chkBorder.Location = New System.Drawing.Point(8, 32)
        Me.chkBorder.Name = "chkBorder"
        Me.chkBorder.Size = New System.Drawing.Size(184, 40)
        '
        'btnApplyBorder
        '
        Me.btnApplyBorder.Location = New System.Drawing.Point(24, 168)
        Me.btnApplyBorder.Name = "btnApplyBorder"
        Me.btnApplyBorder.Size = New System.Drawing.Size(72, 24)
        Me.btnApplyBorder.Text = "&Apply"
        '
        'btnCancelBorder
        '
        Me.btnCancelBorder.Location = New System.Drawing.Point(104, 168)
        Me.btnCancelBorder.Name = "btnCancelBorder"
        Me.btnCancelBorder.Size = New System.Drawing.Size(72, 24)
        Me.btnCancelBorder.Text = "&Cancel"
        '
        'PanelSize
        '
        Me.PanelSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSize.Controls.Add(Me.Label1)
        Me.PanelSize.Controls.Add(Me.Label2)
        Me.PanelSize.Controls.Add(Me.txtWidth)
        Me.PanelSize.Controls.Add(Me.Label3)
        Me.PanelSize.Controls.Add(Me.txtHeight)
        Me.PanelSize.Controls.Add(Me.btnApplySize)
        Me.PanelSize.Controls.Add(Me.btnCancelSize)
        Me.PanelSize.Location = New System.Drawing.Point(0, 346)
        Me.PanelSize.Name = "PanelSize"
        Me.PanelSize.Size = New System.Drawing.Size(200, 200)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 16)
        Me.Label1.Text = "Graph Size"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.Text = "Width:"
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(64, 32)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(64, 20)
        Me.txtWidth.Text = "533"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.Text = "Height:"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(64, 58)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(64, 20)
        Me.txtHeight.Text = "400"
        '
        'btnApplySize
        '
        Me.btnApplySize.Location = New System.Drawing.Point(24, 168)
        Me.btnApplySize.Name = "btnApplySize"
        Me.btnApplySize.Size = New System.Drawing.Size(72, 24)
        Me.btnApplySize.Text = "&Apply"
        '
        'btnCancelSize
        '
        Me.btnCancelSize.Location = New System.Drawing.Point(104, 168)
        Me.btnCancelSize.Name = "btnCancelSize"
        Me.btnCancelSize.Size = New System.Drawing.Size(72, 24)
        Me.btnCancelSize.Text = "&Cancel"
        '
        'PanelAntialiasing
        '
        Me.PanelAntialiasing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAntialiasing.Controls.Add(Me.Label4)
        Me.PanelAntialiasing.Controls.Add(Me.chkAntialias)
        Me.PanelAntialiasing.Controls.Add(Me.btnApplyAntialiasing)
        Me.PanelAntialiasing.Controls.Add(Me.btnCancelAntialiasing)
        Me.PanelAntialiasing.Location = New System.Drawing.Point(0, 346)
        Me.PanelAntialiasing.Name = "PanelAntialiasing"
        Me.PanelAntialiasing.Size = New System.Drawing.Size(200, 200)
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(184, 16)
        Me.Label4.Text = "Antialiasing"
        '
        'chkAntialias
        '
        Me.chkAntialias.Location = New System.Drawing.Point(8, 32)
        Me.chkAntialias.Name = "chkAntialias"
        Me.chkAntialias.Size = New System.Drawing.Size(184, 40)
        Me.chkAntialias.Text = "Smooth the interaction lines"
        '
        'btnApplyAntialiasing
        '
        Me.btnApplyAntialiasing.Location = New System.Drawing.Point(24, 168)
        Me.btnApplyAntialiasing.Name = "btnApplyAntialiasing"
        Me.btnApplyAntialiasing.Size = New System.Drawing.Size(72, 24)
        Me.btnApplyAntialiasing.Text = "&Apply"
        '
        'btnCancelAntialiasing
        '
        Me.btnCancelAntialiasing.Location = New System.Drawing.Point(104, 168)
        Me.btnCancelAntialiasing.Name = "btnCancelAntialiasing"
        Me.btnCancelAntialiasing.Size = New System.Drawing.Size(72, 24)
        Me.btnCancelAntialiasing.Text = "&Cancel"
        '
        'PanelInteractionLineColor
        '
        Me.PanelInteractionLineColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelInteractionLineColor.Controls.Add(Me.Label5)
        Me.PanelInteractionLineColor.Controls.Add(Me.Label24)
        Me.PanelInteractionLineColor.Controls.Add(Me.cboILColor)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor0)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor1)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor2)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor3)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor4)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor5)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor6)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor7)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor8)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor9)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor10)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor11)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor12)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor13)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor14)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor15)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblColorCurrentText)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColorCurrent)
        Me.PanelInteractionLineColor.Controls.Add(Me.btnApplyILColor)
        Me.PanelInteractionLineColor.Controls.Add(Me.btnCancelILColor)
        Me.PanelInteractionLineColor.Location = New System.Drawing.Point(0, 346)
        Me.PanelInteractionLineColor.Name = "PanelInteractionLineColor"
        Me.PanelInteractionLineColor.Size = New System.Drawing.Size(200, 200)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 16)
        Me.Label5.Text = "Interaction Line Color"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 36)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 16)
        Me.Label24.Text = "Line:"
        '
        'cboILColor
        '
        Me.cboILColor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboILColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboILColor.Location = New System.Drawing.Point(48, 32)
        Me.cboILColor.Name = "cboILColor"
        Me.cboILColor.Size = New System.Drawing.Size(144, 21)
        '
        'lblILColor0
        '
        Me.lblILColor0.BackColor = System.Drawing.Color.Black
        Me.lblILColor0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor0.Location = New System.Drawing.Point(12, 60)
        Me.lblILColor0.Name = "lblILColor0"
        Me.lblILColor0.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor1
        '
        Me.lblILColor1.BackColor = System.Drawing.Color.Maroon
        Me.lblILColor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor1.Location = New System.Drawing.Point(34, 60)
        Me.lblILColor1.Name = "lblILColor1"
        Me.lblILColor1.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor2
        '
        Me.lblILColor2.BackColor = System.Drawing.Color.Green
        Me.lblILColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor2.Location = New System.Drawing.Point(56, 60)
        Me.lblILColor2.Name = "lblILColor2"
        Me.lblILColor2.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor3
        '
        Me.lblILColor3.BackColor = System.Drawing.Color.Olive
        Me.lblILColor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor3.Location = New System.Drawing.Point(78, 60)
        Me.lblILColor3.Name = "lblILColor3"
        Me.lblILColor3.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor4
        '
        Me.lblILColor4.BackColor = System.Drawing.Color.Navy
        Me.lblILColor4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor4.Location = New System.Drawing.Point(100, 60)
        Me.lblILColor4.Name = "lblILColor4"
        Me.lblILColor4.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor5
        '
        Me.lblILColor5.BackColor = System.Drawing.Color.Purple
        Me.lblILColor5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor5.Location = New System.Drawing.Point(122, 60)
        Me.lblILColor5.Name = "lblILColor5"
        Me.lblILColor5.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor6
        '
        Me.lblILColor6.BackColor = System.Drawing.Color.Teal
        Me.lblILColor6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor6.Location = New System.Drawing.Point(144, 60)
        Me.lblILColor6.Name = "lblILColor6"
        Me.lblILColor6.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor7
        '
        Me.lblILColor7.BackColor = System.Drawing.Color.Gray
        Me.lblILColor7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor7.Location = New System.Drawing.Point(166, 60)
        Me.lblILColor7.Name = "lblILColor7"
        Me.lblILColor7.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor8
        '
        Me.lblILColor8.BackColor = System.Drawing.Color.Silver
        Me.lblILColor8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor8.Location = New System.Drawing.Point(12, 82)
        Me.lblILColor8.Name = "lblILColor8"
        Me.lblILColor8.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor9
        '
        Me.lblILColor9.BackColor = System.Drawing.Color.Red
        Me.lblILColor9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor9.Location = New System.Drawing.Point(34, 82)
        Me.lblILColor9.Name = "lblILColor9"
        Me.lblILColor9.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor10
        '
        Me.lblILColor10.BackColor = System.Drawing.Color.Lime
        Me.lblILColor10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor10.Location = New System.Drawing.Point(56, 82)
        Me.lblILColor10.Name = "lblILColor10"
        Me.lblILColor10.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor11
        '
        Me.lblILColor11.BackColor = System.Drawing.Color.Yellow
        Me.lblILColor11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor11.Location = New System.Drawing.Point(78, 82)
        Me.lblILColor11.Name = "lblILColor11"
        Me.lblILColor11.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor12
        '
        Me.lblILColor12.BackColor = System.Drawing.Color.Blue
        Me.lblILColor12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor12.Location = New System.Drawing.Point(100, 82)
        Me.lblILColor12.Name = "lblILColor12"
        Me.lblILColor12.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor13
        '
        Me.lblILColor13.BackColor = System.Drawing.Color.Fuchsia
        Me.lblILColor13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor13.Location = New System.Drawing.Point(122, 82)
        Me.lblILColor13.Name = "lblILColor13"
        Me.lblILColor13.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor14
        '
        Me.lblILColor14.BackColor = System.Drawing.Color.Aqua
        Me.lblILColor14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor14.Location = New System.Drawing.Point(144, 82)
        Me.lblILColor14.Name = "lblILColor14"
        Me.lblILColor14.Size = New System.Drawing.Size(20, 20)
        '
        'lblILColor15
        '
        Me.lblILColor15.BackColor = System.Drawing.Color.White
        Me.lblILColor15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor15.Location = New System.Drawing.Point(166, 82)
        Me.lblILColor15.Name = "lblILColor15"
        Me.lblILColor15.Size = New System.Drawing.Size(20, 20)
        '
        'lblColorCurrentText
        '
        Me.lblColorCurrentText.Location = New System.Drawing.Point(12, 124)
        Me.lblColorCurrentText.Name = "lblColorCurrentText"
        Me.lblColorCurrentText.Size = New System.Drawing.Size(56, 16)
        '
        'lblILColorCurrent
        '
        Me.lblILColorCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColorCurrent.Location = New System.Drawing.Point(72, 116)
        Me.lblILColorCurrent.Name = "lblILColorCurrent"
        Me.lblILColorCurrent.Size = New System.Drawing.Size(116, 32)
        '
        'btnApplyILColor
        '
        Me.btnApplyILColor.Enabled = False
        Me.btnApplyILColor.Location = New System.Drawing.Point(24, 168)
        Me.btnApplyILColor.Name = "btnApplyILColor"
        Me.btnApplyILColor.Size = New System.Drawing.Size(72, 24)
        Me.btnApplyILColor.Text = "&Apply"
        '
        'btnCancelILColor
        '
        Me.btnCancelILColor.Location = New System.Drawing.Point(104, 168)
        Me.btnCancelILColor.Name = "btnCancelILColor"
        Me.btnCancelILColor.Size = New System.Drawing.Size(72, 24)
        Me.btnCancelILColor.Text = "&Cancel"
        '
        'PanelInteractionLineStyle
        '
        Me.PanelInteractionLineStyle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelInteractionLineStyle.Controls.Add(Me.Label6)
        Me.PanelInteractionLineStyle.Controls.Add(Me.Label27)
        Me.PanelInteractionLineStyle.Controls.Add(Me.cboILStyle)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyle0)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyle1)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyle2)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyle3)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyle4)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyleCurrentText)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyleCurrent)
        Me.PanelInteractionLineStyle.Controls.Add(Me.Label13)
        Me.PanelInteractionLineStyle.Controls.Add(Me.cboILWidth)
        Me.PanelInteractionLineStyle.Controls.Add(Me.btnApplyILStyle)
        Me.PanelInteractionLineStyle.Controls.Add(Me.btnCancelILStyle)
        Me.PanelInteractionLineStyle.Location = New System.Drawing.Point(0, 346)
        Me.PanelInteractionLineStyle.Name = "PanelInteractionLineStyle"
        Me.PanelInteractionLineStyle.Size = New System.Drawing.Size(200, 200)
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 16)
        Me.Label6.Text = "Interaction Line Style"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 36)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(36, 16)
        Me.Label27.Text = "Line:"
        '
        'cboILStyle
        '
        Me.cboILStyle.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboILStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboILStyle.Location = New System.Drawing.Point(48, 32)
        Me.cboILStyle.Name = "cboILStyle"
        Me.cboILStyle.Size = New System.Drawing.Size(144, 21)
        '
        'lblILStyle0
        '
        Me.lblILStyle0.BackColor = System.Drawing.Color.White
        Me.lblILStyle0.Location = New System.Drawing.Point(8, 62)
        Me.lblILStyle0.Name = "lblILStyle0"
        Me.lblILStyle0.Size = New System.Drawing.Size(88, 16)
        '
        'lblILStyle1
        '
        Me.lblILStyle1.BackColor = System.Drawing.Color.White
        Me.lblILStyle1.Location = New System.Drawing.Point(8, 80)
        Me.lblILStyle1.Name = "lblILStyle1"
        Me.lblILStyle1.Size = New System.Drawing.Size(88, 16)
        '
        'lblILStyle2
        '
        Me.lblILStyle2.BackColor = System.Drawing.Color.White
        Me.lblILStyle2.Location = New System.Drawing.Point(8, 98)
        Me.lblILStyle2.Name = "lblILStyle2"
        Me.lblILStyle2.Size = New System.Drawing.Size(88, 16)
        '
        'lblILStyle3
        '
        Me.lblILStyle3.BackColor = System.Drawing.Color.White
        Me.lblILStyle3.Location = New System.Drawing.Point(8, 116)
        Me.lblILStyle3.Name = "lblILStyle3"
        Me.lblILStyle3.Size = New System.Drawing.Size(88, 16)
        '
        'lblILStyle4
        '
        Me.lblILStyle4.BackColor = System.Drawing.Color.White
        Me.lblILStyle4.Location = New System.Drawing.Point(8, 134)
        Me.lblILStyle4.Name = "lblILStyle4"
        Me.lblILStyle4.Size = New System.Drawing.Size(88, 16)
        '
        'lblILStyleCurrentText
        '
        Me.lblILStyleCurrentText.Location = New System.Drawing.Point(104, 62)
        Me.lblILStyleCurrentText.Name = "lblILStyleCurrentText"
        Me.lblILStyleCurrentText.Size = New System.Drawing.Size(88, 16)
        '
        'lblILStyleCurrent
        '
        Me.lblILStyleCurrent.BackColor = System.Drawing.Color.White
        Me.lblILStyleCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILStyleCurrent.Location = New System.Drawing.Point(104, 80)
        Me.lblILStyleCurrent.Name = "lblILStyleCurrent"
        Me.lblILStyleCurrent.Size = New System.Drawing.Size(88, 16)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(104, 106)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 16)
        Me.Label13.Text = "Width:"
        '
        'cboILWidth
        '
        Me.cboILWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboILWidth.Location = New System.Drawing.Point(104, 124)
        Me.cboILWidth.Name = "cboILWidth"
        Me.cboILWidth.Size = New System.Drawing.Size(88, 21)
        '
        'btnApplyILStyle
        '
        Me.btnApplyILStyle.Location = New System.Drawing.Point(24, 168)
        Me.btnApplyILStyle.Name = "btnApplyILStyle"
        Me.btnApplyILStyle.Size = New System.Drawing.Size(72, 24)
        Me.btnApplyILStyle.Text = "&Apply"
        '
        'btnCancelILStyle
        '
        Me.btnCancelILStyle.Location = New System.Drawing.Point(104, 168)
        Me.btnCancelILStyle.Name = "btnCancelILStyle"
        Me.btnCancelILStyle.Size = New System.Drawing.Size(72, 24)
        Me.btnCancelILStyle.Text = "&Cancel"
        '
        'PanelFont
        '
        Me.PanelFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFont.Controls.Add(Me.lblFont)
        Me.PanelFont.Controls.Add(Me.Label14)
        Me.PanelFont.Controls.Add(Me.cboFont)
        Me.PanelFont.Controls.Add(Me.Label7)
        Me.PanelFont.Controls.Add(Me.cboFontSize)
        Me.PanelFont.Controls.Add(Me.chkFontBold)
        Me.PanelFont.Controls.Add(Me.chkFontItalic)
        Me.PanelFont.Controls.Add(Me.btnApplyFont)
        Me.PanelFont.Controls.Add(Me.btnCancelFont)
        Me.PanelFont.Location = New System.Drawing.Point(0, 346)
        Me.PanelFont.Name = "PanelFont"
        Me.PanelFont.Size = New System.Drawing.Size(200, 200)
        '
        'lblFont
        '
        Me.lblFont.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFont.Location = New System.Drawing.Point(8, 8)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(184, 16)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 36)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 16)
        Me.Label14.Text = "Font:"
        '
        'cboFont
        '
        Me.cboFont.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFont.Location = New System.Drawing.Point(48, 32)
        Me.cboFont.Name = "cboFont"
        Me.cboFont.Size = New System.Drawing.Size(144, 21)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 16)
        Me.Label7.Text = "Size:"
        '
        'cboFontSize
        '
        Me.cboFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.cboFontSize.Location = New System.Drawing.Point(48, 60)
        Me.cboFontSize.Name = "cboFontSize"
        Me.cboFontSize.Size = New System.Drawing.Size(64, 21)
        '
        'chkFontBold
        '
        Me.chkFontBold.Location = New System.Drawing.Point(48, 88)
        Me.chkFontBold.Name = "chkFontBold"
        Me.chkFontBold.Size = New System.Drawing.Size(144, 20)
        Me.chkFontBold.Text = "Bold"
        '
        'chkFontItalic
        '
        Me.chkFontItalic.Location = New System.Drawing.Point(48, 110)
        Me.chkFontItalic.Name = "chkFontItalic"
        Me.chkFontItalic.Size = New System.Drawing.Size(144, 20)
        Me.chkFontItalic.Text = "Italic"
        '
        'btnApplyFont
        '
        Me.btnApplyFont.Location = New System.Drawing.Point(24, 168)
        Me.btnApplyFont.Name = "btnApplyFont"
        Me.btnApplyFont.Size = New System.Drawing.Size(72, 24)
        Me.btnApplyFont.Text = "&Apply"
        '
        'btnCancelFont
        '
        Me.btnCancelFont.Location = New System.Drawing.Point(104, 168)
        Me.btnCancelFont.Name = "btnCancelFont"
        Me.btnCancelFont.Size = New System.Drawing.Size(72, 24)
        Me.btnCancelFont.Text = "&Cancel"
        '
        'PanelVisibility
        '
        Me.PanelVisibility.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelVisibility.Controls.Add(Me.lblVisibility)
        Me.PanelVisibility.Controls.Add(Me.chkVisibility)
        Me.PanelVisibility.Controls.Add(Me.btnApplyVisibility)
        Me.PanelVisibility.Controls.Add(Me.btnCancelVisibility)
        Me.PanelVisibility.Location = New System.Drawing.Point(0, 346)
        Me.PanelVisibility.Name = "PanelVisibility"
        Me.PanelVisibility.Size = New System.Drawing.Size(200, 200)
        '
        'lblVisibility
        '
        Me.lblVisibility.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisibility.Location = New System.Drawing.Point(8, 8)
        Me.lblVisibility.Name = "lblVisibility"
        Me.lblVisibility.Size = New System.Drawing.Size(184, 16)
        '
        'chkVisibility
        '
        Me.chkVisibility.Location = New System.Drawing.Point(8, 32)
        Me.chkVisibility.Name = "chkVisibility"
        Me.chkVisibility.Size = New System.Drawing.Size(184, 40)
        '
        'btnApplyVisibility
        '
        Me.btnApplyVisibility.Location = New System.Drawing.Point(24, 168)
        Me.btnApplyVisibility.Name = "btnApplyVisibility"
        Me.btnApplyVisibility.Size = New System.Drawing.Size(72, 24)
        Me.btnApplyVisibility.Text = "&Apply"
        '
        'btnCancelVisibility
        '
        Me.btnCancelVisibility.Location = New System.Drawing.Point(104, 168)
        Me.btnCancelVisibility.Name = "btnCancelVisibility"
        Me.btnCancelVisibility.Size = New System.Drawing.Size(72, 24)
        Me.btnCancelVisibility.Text = "&Cancel"
        '
        'PanelText
        '
        Me.PanelText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelText.Controls.Add(Me.lblText)
        Me.PanelText.Controls.Add(Me.txtText)
        Me.PanelText.Controls.Add(Me.btnApplyText)
        Me.PanelText.Controls.Add(Me.btnCancelText)
        Me.PanelText.Location = New System.Drawing.Point(0, 346)
        Me.PanelText.Name = "PanelText"
        Me.PanelText.Size = New System.Drawing.Size(200, 200)
        '
        'lblText
        '
        Me.lblText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.Location = New System.Drawing.Point(8, 8)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(184, 16)
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(8, 32)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(184, 20)
        '
        'btnApplyText
        '
        Me.btnApplyText.Location = New System.Drawing.Point(24, 168)
        Me.btnApplyText.Name = "btnApplyText"
        Me.btnApplyText.Size = New System.Drawing.Size(72, 24)
        Me.btnApplyText.Text = "&Apply"
        '
        'btnCancelText
        '
        Me.btnCancelText.Location = New System.Drawing.Point(104, 168)
        Me.btnCancelText.Name = "btnCancelText"
        Me.btnCancelText.Size = New System.Drawing.Size(72, 24)
        Me.btnCancelText.Text = "&Cancel"
        '
        'PanelLegendItemText
        '
        Me.PanelLegendItemText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLegendItemText.Controls.Add(Me.Label8)
        Me.PanelLegendItemText.Controls.Add(Me.cboLegendItemText)
        Me.PanelLegendItemText.Controls.Add(Me.Label9)
        Me.PanelLegendItemText.Controls.Add(Me.txtLegendItemText)
        Me.PanelLegendItemText.Controls.Add(Me.btnApplyLegendItemText)
        Me.PanelLegendItemText.Controls.Add(Me.btnCancelLegendItemText)
        Me.PanelLegendItemText.Location = New System.Drawing.Point(0, 346)
        Me.PanelLegendItemText.Name = "PanelLegendItemText"
        Me.PanelLegendItemText.Size = New System.Drawing.Size(200, 200)
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(184, 16)
        Me.Label8.Text = "Legend Item Text"
        '
        'cboLegendItemText
        '
        Me.cboLegendItemText.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboLegendItemText.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLegendItemText.Location = New System.Drawing.Point(8, 32)
        Me.cboLegendItemText.Name = "cboLegendItemText"
        Me.cboLegendItemText.Size = New System.Drawing.Size(184, 21)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(184, 16)
        Me.Label9.Text = "Text:"
        '
        'txtLegendItemText
        '
        Me.txtLegendItemText.Location = New System.Drawing.Point(8, 80)
        Me.txtLegendItemText.Name = "txtLegendItemText"
        Me.txtLegendItemText.Size = New System.Drawing.Size(184, 20)
        '
        'btnApplyLegendItemText
        '
        Me.btnApplyLegendItemText.Location = New System.Drawing.Point(24, 168)
        Me.btnApplyLegendItemText.Name = "btnApplyLegendItemText"
        Me.btnApplyLegendItemText.Size = New System.Drawing.Size(72, 24)
        Me.btnApplyLegendItemText.Text = "&Apply"
        '
        'btnCancelLegendItemText
        '
        Me.btnCancelLegendItemText.Location = New System.Drawing.Point(104, 168)
        Me.btnCancelLegendItemText.Name = "btnCancelLegendItemText"
        Me.btnCancelLegendItemText.Size = New System.Drawing.Size(72, 24)
        Me.btnCancelLegendItemText.Text = "&Cancel"
        '
        'PanelScale
        '
        Me.PanelScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelScale.Controls.Add(Me.lblScale)
        Me.PanelScale.Controls.Add(Me.Label10)
        Me.PanelScale.Controls.Add(Me.txtScaleMax)
        Me.PanelScale.Controls.Add(Me.Label11)
        Me.PanelScale.Controls.Add(Me.txtScaleMin)
        Me.PanelScale.Controls.Add(Me.Label12)
        Me.PanelScale.Controls.Add(Me.txtScaleIncrement)
        Me.PanelScale.Controls.Add(Me.Label15)
        Me.PanelScale.Controls.Add(Me.txtScaleNumberOfDecimals)
        Me.PanelScale.Controls.Add(Me.btnApplyScale)
        Me.PanelScale.Controls.Add(Me.btnCancelScale)
        Me.PanelScale.Location = New System.Drawing.Point(0, 346)
        Me.PanelScale.Name = "PanelScale"
        Me.PanelScale.Size = New System.Drawing.Size(200, 200)
        '
        'lblScale
        '
        Me.lblScale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScale.Location = New System.Drawing.Point(8, 8)
        Me.lblScale.Name = "lblScale"
        Me.lblScale.Size = New System.Drawing.Size(184, 16)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.Text = "Maximum:"
        '
        'txtScaleMax
        '
        Me.txtScaleMax.Location = New System.Drawing.Point(96, 32)
        Me.txtScaleMax.Name = "txtScaleMax"
        Me.txtScaleMax.Size = New System.Drawing.Size(96, 20)
        Me.txtScaleMax.Text = "10"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.Text = "Minimum:"
        '
        'txtScaleMin
        '
        Me.txtScaleMin.Location = New System.Drawing.Point(96, 58)
        Me.txtScaleMin.Name = "txtScaleMin"
        Me.txtScaleMin.Size = New System.Drawing.Size(96, 20)
        Me.txtScaleMin.Text = "0"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.Text = "Increment:"
        '
        'txtScaleIncrement
        '
        Me.txtScaleIncrement.Location = New System.Drawing.Point(96, 84)
        Me.txtScaleIncrement.Name = "txtScaleIncrement"
        Me.txtScaleIncrement.Size = New System.Drawing.Size(96, 20)
        Me.txtScaleIncrement.Text = "1"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 114)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.Text = "Decimals:"
        '
        'txtScaleNumberOfDecimals
        '
        Me.txtScaleNumberOfDecimals.Location = New System.Drawing.Point(96, 110)
        Me.txtScaleNumberOfDecimals.Name = "txtScaleNumberOfDecimals"
        Me.txtScaleNumberOfDecimals.Size = New System.Drawing.Size(96, 20)
        Me.txtScaleNumberOfDecimals.Text = "0"
        '
        'btnApplyScale
        '
        Me.btnApplyScale.Location = New System.Drawing.Point(24, 168)
        Me.btnApplyScale.Name = "btnApplyScale"
        Me.btnApplyScale.Size = New System.Drawing.Size(72, 24)
        Me.btnApplyScale.Text = "&Apply"
        '
        'btnCancelScale
        '
        Me.btnCancelScale.Location = New System.Drawing.Point(104, 168)
        Me.btnCancelScale.Name = "btnCancelScale"
        Me.btnCancelScale.Size = New System.Drawing.Size(72, 24)
        Me.btnCancelScale.Text = "&Cancel"
        '
        'PanelEmpty
        '
        Me.PanelEmpty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelEmpty.Controls.Add(Me.TextBox1)
        Me.PanelEmpty.Controls.Add(Me.TextBox2)
        Me.PanelEmpty.Location = New System.Drawing.Point(0, 346)
        Me.PanelEmpty.Name = "PanelEmpty"
        Me.PanelEmpty.Size = New System.Drawing.Size(200, 200)
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(8, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(184, 20)
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "No Property Selected"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Location = New System.Drawing.Point(8, 32)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(184, 40)
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Select a property in the tree above to change it."
        '
        'PanelGraph
        '
        Me.PanelGraph.AutoScroll = True
        Me.PanelGraph.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PanelGraph.Controls.Add(Me.Graph)
        Me.PanelGraph.Location = New System.Drawing.Point(200, 0)
        Me.PanelGraph.Name = "PanelGraph"
        Me.PanelGraph.Size = New System.Drawing.Size(592, 546)
        '
        'Graph
        '
        Me.Graph.Location = New System.Drawing.Point(0, 0)
        Me.Graph.Name = "Graph"
        Me.Graph.Size = New System.Drawing.Size(533, 400)
        Me.Graph.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtStatisticalOutput)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(792, 546)
        Me.TabPage2.Text = "Statistical Output"
        '
        'txtStatisticalOutput
        '
        Me.txtStatisticalOutput.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatisticalOutput.Location = New System.Drawing.Point(0, 0)
        Me.txtStatisticalOutput.Multiline = True
        Me.txtStatisticalOutput.Name = "txtStatisticalOutput"
        Me.txtStatisticalOutput.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtStatisticalOutput.Size = New System.Drawing.Size(786, 544)
        Me.txtStatisticalOutput.WordWrap = False
        '
        'ImageListInteractionLines
        '
        Me.ImageListInteractionLines.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        '
        'ImageListFonts
        '
        Me.ImageListFonts.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        '
        'PrintDialog
        '
        Me.PrintDialog.Document = Me.PrintDocument
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolBar)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Menu = Me.MainMenu
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Interaction"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanelColor.ResumeLayout(False)
        Me.PanelBorder.ResumeLayout(False)
        Me.PanelSize.ResumeLayout(False)
        Me.PanelAntialiasing.ResumeLayout(False)
        Me.PanelInteractionLineColor.ResumeLayout(False)
        Me.PanelInteractionLineStyle.ResumeLayout(False)
        Me.PanelFont.ResumeLayout(False)
        Me.PanelVisibility.ResumeLayout(False)
        Me.PanelText.ResumeLayout(False)
        Me.PanelLegendItemText.ResumeLayout(False)
        Me.PanelScale.ResumeLayout(False)
        Me.PanelEmpty.ResumeLayout(False)
        Me.PanelGraph.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
End Namespace
