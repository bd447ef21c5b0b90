''' <summary>
''' Checks the main window's state after a start with no data: exactly the New, Open, Exit and Help
''' menu items are enabled and visible, only three toolbar buttons are enabled, and the caption ends
''' with "unregistered".
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub DataFreeStartEnablesOnlyNewOpenExitAndHelp()
        OnUi(Sub()
                 Dim f As New frmMain()
                 Dialogs(Sub() f.Show())
                 ' All second-level menu items, with separators (text "-") dropped.
                 Dim items = f.MainMenu.MenuItems.Cast(Of MenuItem)().SelectMany(Function(top) top.MenuItems.Cast(Of MenuItem)()).Where(Function(i) i.Text <> "-")
                 Assert.Equal({f.MenuFileNew, f.MenuFileOpen, f.MenuFileExit, f.MenuHelpOnlineHelp, f.MenuHelpRegisterNow, f.MenuHelpAbout}, items.Where(Function(i) i.Enabled AndAlso i.Visible))
                 Assert.Equal({f.ToolBarFileNew, f.ToolBarFileOpen, f.ToolBarOnlineHelp}, f.ToolBar.Buttons.Cast(Of ToolBarButton)().Where(Function(b) b.Enabled))
                 Assert.EndsWith("unregistered", f.Text)
                 ' With nothing modified, closing must open no dialog.
                 Assert.Empty(Dialogs(Sub() f.Close()))
             End Sub)
    End Sub

End Class
