' Declares the main window class as a Windows Forms form. It keeps one instance each of the chart
' objects (interaction graph, title, two axes, legend, chart area, interaction lines, statistical
' output) as public fields that any code holding the form can reach. It also holds a few
' editing-state flags and the designer-declared controls: menus, a toolbar, image lists, file
' dialogs, a tab control, and editing panels that pair input controls with Apply and Cancel
' buttons. The constructor and Dispose follow the standard designer pattern, so the control fields
' are ready only after construction finishes.
Imports System.Drawing.Printing
Imports System.Windows.Forms.DialogResult
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing


Namespace Interaction

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' In Visual Basic, these field initializers run right after MyBase.New returns and before the
	''' rest of the constructor body. So every chart object already exists when InitializeComponent
	''' runs, and each lives as long as the form unless other code assigns a new one.
	''' </summary>
	Public iGraph As New InteractionGraph()
	Public title As New Title()
	Public xAxis As New Axis()
	Public yAxis As New Axis()
	Public legend As New Legend()
	Public chartArea As New ChartArea()
	Public lines As New InteractionLines()
	Public statisticalOutput As New StatisticalOutput()
	''' <summary>
	''' The flag starts False, so nothing is centered until code sets it. Being Public, it can be
	''' changed from outside the form.
	''' </summary>
	Public centerVariables As Boolean = False
	''' <summary>
	''' The field stays Nothing until some code assigns a text box, so anything that reads it must
	''' allow for Nothing.
	''' </summary>
	Private currentTextBox As System.Windows.Forms.TextBox
	''' <summary>
	''' The flag starts False, so a newly built form begins with no pending changes recorded.
	''' </summary>
	Private modified As Boolean = False
	Private startup As Boolean = False
	''' <summary>
	''' One frmRegister instance is built with this form during field initialization. It lives as
	''' long as this field refers to it, so each later use of this field sees that same instance.
	''' </summary>
	Private registerDialog As New frmRegister()

#Region " Windows Form Designer generated code "

	''' <summary>
	''' The order of steps matters: the base Form constructor runs first, then the field
	''' initializers, then InitializeComponent. Code placed after InitializeComponent can therefore
	''' use both the chart objects and the controls.
	''' </summary>
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' disposing is True only on an explicit Dispose call, not during finalization, so the managed
	''' container is released only then. The Nothing check covers a form with no container, and the
	''' base call runs in both cases so the form's own resources are always released.
	''' </summary>
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	''' <summary>
	''' This is the container that Dispose releases. It may stay Nothing, which is why Dispose
	''' checks it before use.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Declaring controls WithEvents lets methods bind to their events with Handles clauses. If a
	''' field is later assigned a different object, those handlers follow the new object.
	''' </summary>
	Friend WithEvents MenuFile As System.Windows.Forms.MenuItem
	Friend WithEvents MenuEdit As System.Windows.Forms.MenuItem
	Friend WithEvents MenuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents MenuFileNew As System.Windows.Forms.MenuItem
	Friend WithEvents MenuFileOpen As System.Windows.Forms.MenuItem
	''' <summary>
	''' MenuItem1, MenuItem2 and MenuItem4 keep generic names, so only their text and position set
	''' at design time tell them apart.
	''' </summary>
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuFileSave As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuFileExit As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuHelpAbout As System.Windows.Forms.MenuItem
	''' <summary>
	''' The form uses the older MainMenu/MenuItem and ToolBar/ToolBarButton classes, so menu
	''' commands and toolbar buttons raise separate events even when they mirror each other, as File
	''' New does.
	''' </summary>
	Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
	Friend WithEvents ToolBar As System.Windows.Forms.ToolBar
	Friend WithEvents ToolBarFileNew As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarFileOpen As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarFileSave As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarS1 As System.Windows.Forms.ToolBarButton
	''' <summary>
	''' Each image list supplies pictures to whichever control is linked to it: the toolbar, the
	''' tree, the interaction lines or the fonts.
	''' </summary>
	Friend WithEvents ImageList As System.Windows.Forms.ImageList
	Friend WithEvents MenuFileExportGraph As System.Windows.Forms.MenuItem
	Friend WithEvents ToolBarFileExportGraph As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarEditCut As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarEditCopy As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarEditPaste As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarEditDelete As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarS2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ImageListTree As System.Windows.Forms.ImageList
	Friend WithEvents MenuEditCut As System.Windows.Forms.MenuItem
	Friend WithEvents MenuEditCopy As System.Windows.Forms.MenuItem
	Friend WithEvents MenuEditPaste As System.Windows.Forms.MenuItem
	Friend WithEvents MenuEditDelete As System.Windows.Forms.MenuItem
	Friend WithEvents ImageListInteractionLines As System.Windows.Forms.ImageList
	Friend WithEvents ImageListFonts As System.Windows.Forms.ImageList
	Friend WithEvents MenuHelpOnlineHelp As System.Windows.Forms.MenuItem
	Friend WithEvents ToolBarOnlineHelp As System.Windows.Forms.ToolBarButton
	''' <summary>
	''' The save and open dialogs are declared once as fields, so the same dialog object keeps its
	''' settings between uses.
	''' </summary>
	Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
	Friend WithEvents MenuHelpRegisterNow As System.Windows.Forms.MenuItem
	Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
	''' <summary>
	''' The tab control has two pages, and the editing panels below are declared as form fields.
	''' </summary>
	Friend WithEvents TabControl As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	''' <summary>
	''' Each editing panel follows the same layout: a heading label, input controls, and an
	''' Apply/Cancel button pair, with separate events for applying and discarding edits.
	''' </summary>
	Friend WithEvents PanelInteractionLineColor As System.Windows.Forms.Panel
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents cboILColor As System.Windows.Forms.ComboBox
	Friend WithEvents btnCancelILColor As System.Windows.Forms.Button
	Friend WithEvents lblILColorCurrent As System.Windows.Forms.Label
	''' <summary>
	''' The sixteen labels lblILColor0 to lblILColor15 are separate fields, not an array. Code that
	''' handles all of them must name each one or gather them into a collection.
	''' </summary>
	Friend WithEvents lblILColor15 As System.Windows.Forms.Label
	Friend WithEvents lblILColor14 As System.Windows.Forms.Label
	Friend WithEvents lblILColor13 As System.Windows.Forms.Label
	Friend WithEvents lblILColor12 As System.Windows.Forms.Label
	Friend WithEvents lblILColor11 As System.Windows.Forms.Label
	Friend WithEvents lblILColor10 As System.Windows.Forms.Label
	Friend WithEvents lblILColor9 As System.Windows.Forms.Label
	Friend WithEvents lblILColor8 As System.Windows.Forms.Label
	Friend WithEvents lblILColor7 As System.Windows.Forms.Label
	Friend WithEvents lblILColor6 As System.Windows.Forms.Label
	Friend WithEvents lblILColor5 As System.Windows.Forms.Label
	Friend WithEvents lblILColor4 As System.Windows.Forms.Label
	Friend WithEvents lblILColor3 As System.Windows.Forms.Label
	Friend WithEvents lblILColor2 As System.Windows.Forms.Label
	Friend WithEvents lblILColor1 As System.Windows.Forms.Label
	Friend WithEvents lblILColor0 As System.Windows.Forms.Label
	Friend WithEvents lblColorCurrentText As System.Windows.Forms.Label
	Friend WithEvents btnApplyILColor As System.Windows.Forms.Button
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents PanelScale As System.Windows.Forms.Panel
	''' <summary>
	''' The scale settings (decimals, increment, min, max) arrive as TextBox text, so any code
	''' reading them must convert the text to numbers and deal with entries that fail to parse.
	''' </summary>
	Friend WithEvents txtScaleNumberOfDecimals As System.Windows.Forms.TextBox
	Friend WithEvents txtScaleIncrement As System.Windows.Forms.TextBox
	Friend WithEvents txtScaleMin As System.Windows.Forms.TextBox
	Friend WithEvents txtScaleMax As System.Windows.Forms.TextBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents btnCancelScale As System.Windows.Forms.Button
	Friend WithEvents btnApplyScale As System.Windows.Forms.Button
	Friend WithEvents lblScale As System.Windows.Forms.Label
	Friend WithEvents PanelLegendItemText As System.Windows.Forms.Panel
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents cboLegendItemText As System.Windows.Forms.ComboBox
	Friend WithEvents txtLegendItemText As System.Windows.Forms.TextBox
	Friend WithEvents btnCancelLegendItemText As System.Windows.Forms.Button
	Friend WithEvents btnApplyLegendItemText As System.Windows.Forms.Button
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents PanelInteractionLineStyle As System.Windows.Forms.Panel
	Friend WithEvents cboILWidth As System.Windows.Forms.ComboBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	''' <summary>
	''' The five labels lblILStyle0 to lblILStyle4 are individual fields, like the colour labels,
	''' and are listed here from 4 down to 0.
	''' </summary>
	Friend WithEvents lblILStyle4 As System.Windows.Forms.Label
	Friend WithEvents lblILStyle3 As System.Windows.Forms.Label
	Friend WithEvents lblILStyle2 As System.Windows.Forms.Label
	Friend WithEvents lblILStyle1 As System.Windows.Forms.Label
	Friend WithEvents lblILStyle0 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents cboILStyle As System.Windows.Forms.ComboBox
	Friend WithEvents btnCancelILStyle As System.Windows.Forms.Button
	Friend WithEvents lblILStyleCurrent As System.Windows.Forms.Label
	Friend WithEvents lblILStyleCurrentText As System.Windows.Forms.Label
	Friend WithEvents btnApplyILStyle As System.Windows.Forms.Button
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents PanelAntialiasing As System.Windows.Forms.Panel
	Friend WithEvents chkAntialias As System.Windows.Forms.CheckBox
	Friend WithEvents btnCancelAntialiasing As System.Windows.Forms.Button
	Friend WithEvents btnApplyAntialiasing As System.Windows.Forms.Button
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents PanelSize As System.Windows.Forms.Panel
	Friend WithEvents Label3 As System.Windows.Forms.Label
	''' <summary>
	''' Height and width also arrive as free text in text boxes, so any code reading them must parse
	''' the text before using it as a size.
	''' </summary>
	Friend WithEvents txtHeight As System.Windows.Forms.TextBox
	Friend WithEvents txtWidth As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents btnCancelSize As System.Windows.Forms.Button
	Friend WithEvents btnApplySize As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents PanelBorder As System.Windows.Forms.Panel
	Friend WithEvents chkBorder As System.Windows.Forms.CheckBox
	Friend WithEvents btnCancelBorder As System.Windows.Forms.Button
	Friend WithEvents btnApplyBorder As System.Windows.Forms.Button
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents PanelColor As System.Windows.Forms.Panel
	Friend WithEvents btnColorCancel As System.Windows.Forms.Button
	Friend WithEvents lblColorCurrent As System.Windows.Forms.Label
	Friend WithEvents lblColor15 As System.Windows.Forms.Label

#End Region

End Class

End Namespace
