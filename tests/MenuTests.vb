''' <summary>
''' Tests menu commands on modMain.MainForm. The View items switch tabs and move the check mark. The
''' Edit commands act on the text box that was entered. File commands that need registration lead to
''' the register window, the Help items open their windows, and Exit prompts over a modified
''' analysis. Dialogs records and closes each modal window so the tests never block.
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub ViewMenuSwitchesTabsAndEditCommandsWorkInTheEditBoxes()
        OnUi(Sub()
                 DrawTestGraph()
                 MainForm.MenuViewStatisticalOutput.PerformClick()
                 Assert.Equal(1, MainForm.TabControl.SelectedIndex)
                 Assert.True(MainForm.MenuViewStatisticalOutput.Checked And Not MainForm.MenuViewInteractionGraph.Checked)
                 MainForm.MenuViewInteractionGraph.PerformClick()
                 Assert.Equal(0, MainForm.TabControl.SelectedIndex)
                 Assert.True(MainForm.MenuViewInteractionGraph.Checked And Not MainForm.MenuViewStatisticalOutput.Checked)

                 SelectNode("X-Axis\Text")
                 ' TextBox_Enter is what enables the Edit commands for a box; it is called
                 ' directly because the test never moves focus.
                 CallPrivate(MainForm, "TextBox_Enter", MainForm.txtText, EventArgs.Empty)
                 Assert.True(MainForm.MenuEditCopy.Enabled)
                 MainForm.txtText.Text = "interaction"
                 ' Trace: copy "inter" (0 to 5), paste at the end (11) to get "interactioninter",
                 ' delete the six characters "action" from 5 to get "interinter", then cut the
                 ' first five to leave "inter".
                 MainForm.txtText.Select(0, 5)
                 MainForm.MenuEditCopy.PerformClick()
                 MainForm.txtText.Select(11, 0)
                 MainForm.MenuEditPaste.PerformClick()
                 Assert.Equal("interactioninter", MainForm.txtText.Text)
                 MainForm.txtText.Select(5, 6)
                 MainForm.MenuEditDelete.PerformClick()
                 Assert.Equal("interinter", MainForm.txtText.Text)
                 MainForm.txtText.Select(0, 5)
                 MainForm.MenuEditCut.PerformClick()
                 Assert.Equal("inter", MainForm.txtText.Text)
                 ' With no text on the clipboard Paste leaves the box as it is.
                 Clipboard.Clear()
                 MainForm.MenuEditPaste.PerformClick()
                 Assert.Equal("inter", MainForm.txtText.Text)
                 MainForm.btnCancelText.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub UnregisteredSaveOpenExportAndPrintShowTheMessageAndTheRegisterDialog()
        OnUi(Sub()
                 DrawTestGraph()
                 For Each item As MenuItem In {MainForm.MenuFileSave, MainForm.MenuFileOpen, MainForm.MenuFileExportGraph, MainForm.MenuFilePrintStatisticalOutput}
                     Dim shown = Dialogs(Sub() item.PerformClick())
                     ' Each command shows the registered-only message, and the last window shown
                     ' is the register window, whose caption begins "Register Interaction".
                     Assert.Contains(shown, Function(s) s.Contains("This feature is available only to registered users!"))
                     Assert.StartsWith("Register Interaction", shown.Last())
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensTheAnimatedAboutBoxAndOnlineHelp()
        OnUi(Sub()
                 Dim frames As Size
                 Dim shown = Dialogs(Sub() MainForm.MenuHelpAbout.PerformClick(),
                                     Sub(f)
                                         frames = DirectCast(f, frmAbout).picSource.Image.Size
                                         DirectCast(f, frmAbout).btnClose.PerformClick()
                                     End Sub)
                 Assert.Single(shown)
                 Assert.Equal(New Size(300, 1200), frames)
                 ' Without a browser the message names the address instead.
                 For Each s As String In Dialogs(Sub() MainForm.MenuHelpOnlineHelp.PerformClick())
                     Assert.Contains("http://www.statsoftware.example/Interaction/help.aspx", s)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAModifiedAnalysis()
        OnUi(Sub()
                 DrawTestGraph()
                 ' The closed message box answers Cancel, so the window stays open.
                 Dim shown = Dialogs(Sub() MainForm.MenuFileExit.PerformClick())
                 Assert.Single(shown)
                 Assert.StartsWith("Exit: The current analysis has been modified.", shown(0))
                 Assert.True(MainForm.Visible)
             End Sub)
    End Sub

End Class
