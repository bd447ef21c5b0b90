Public Class MenuTests

    <Fact>
    Public Sub ViewMenuSwitchesTabsAndEditCommandsWorkInTheEditBoxes()
        OnUi(Sub()
                 DrawTestGraph()
                 m.MenuViewStatisticalOutput.PerformClick()
                 Assert.Equal(1, m.TabControl.SelectedIndex)
                 Assert.True(m.MenuViewStatisticalOutput.Checked And Not m.MenuViewInteractionGraph.Checked)
                 m.MenuViewInteractionGraph.PerformClick()
                 Assert.Equal(0, m.TabControl.SelectedIndex)
                 Assert.True(m.MenuViewInteractionGraph.Checked And Not m.MenuViewStatisticalOutput.Checked)

                 SelectNode("X-Axis\Text")
                 CallPrivate(m, "TextBox_Enter", m.txtText, EventArgs.Empty)
                 Assert.True(m.MenuEditCopy.Enabled)
                 m.txtText.Text = "interaction"
                 m.txtText.Select(0, 5)
                 m.MenuEditCopy.PerformClick()
                 m.txtText.Select(11, 0)
                 m.MenuEditPaste.PerformClick()
                 Assert.Equal("interactioninter", m.txtText.Text)
                 m.txtText.Select(5, 6)
                 m.MenuEditDelete.PerformClick()
                 Assert.Equal("interinter", m.txtText.Text)
                 m.txtText.Select(0, 5)
                 m.MenuEditCut.PerformClick()
                 Assert.Equal("inter", m.txtText.Text)
                 ' With no text on the clipboard Paste leaves the box as it is.
                 Clipboard.Clear()
                 m.MenuEditPaste.PerformClick()
                 Assert.Equal("inter", m.txtText.Text)
                 m.btnCancelText.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub UnregisteredSaveOpenExportAndPrintShowTheMessageAndTheRegisterDialog()
        OnUi(Sub()
                 DrawTestGraph()
                 For Each item As MenuItem In {m.MenuFileSave, m.MenuFileOpen, m.MenuFileExportGraph, m.MenuFilePrintStatisticalOutput}
                     Dim shown = Dialogs(Sub() item.PerformClick())
                     Assert.Contains(shown, Function(s) s.Contains("This feature is available only to registered users!"))
                     Assert.StartsWith("Register Interaction", shown.Last())
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensTheAnimatedAboutBoxAndOnlineHelp()
        OnUi(Sub()
                 Dim frames As Size
                 Dim shown = Dialogs(Sub() m.MenuHelpAbout.PerformClick(),
                                     Sub(f)
                                         frames = DirectCast(f, frmAbout).picSource.Image.Size
                                         DirectCast(f, frmAbout).btnClose.PerformClick()
                                     End Sub)
                 Assert.Single(shown)
                 Assert.Equal(New Size(300, 1200), frames)
                 ' Without a browser the message names the address instead.
                 For Each s As String In Dialogs(Sub() m.MenuHelpOnlineHelp.PerformClick())
                     Assert.Contains("http://www.statsoftware.example/Interaction/help.aspx", s)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAModifiedAnalysis()
        OnUi(Sub()
                 DrawTestGraph()
                 ' The closed message box answers Cancel, so the window stays open.
                 Dim shown = Dialogs(Sub() m.MenuFileExit.PerformClick())
                 Assert.Single(shown)
                 Assert.StartsWith("Exit: The current analysis has been modified.", shown(0))
                 Assert.True(m.Visible)
             End Sub)
    End Sub

End Class
