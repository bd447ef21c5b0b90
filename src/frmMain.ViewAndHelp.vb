' Handles the main form's Help, View and File menu clicks, keeps the View menu checks in step with
' the selected tab, and blocks editing of the statistical output box while Registered is False.
' Tab index 0 is the interaction graph and index 1 is the statistical output. Both the menu
' handlers and the tab change handler set the two checks, so either route leaves one of them
' checked. On the first activation, a one-line preference file beside the executable decides
' whether the welcome dialog appears.
Namespace Interaction
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

#Region " Declarations "
#End Region

#Region " Recurring code "
#End Region

#Region " IN-HOUSE MENUS EXECUTION "
    Private Sub MenuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpAbout.Click
        Dim about As New frmAbout
        about.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        about.Dispose()
    End Sub

    Private Sub MenuHelpOnlineHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpOnlineHelp.Click
        OnlineHelp()
    End Sub

    Private Sub MenuHelpRegisterNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpRegisterNow.Click
        registerDialog.ShowDialog()
    End Sub
#End Region

#Region " VIEW MENU "

    Private Sub MenuViewInteractionGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuViewInteractionGraph.Click
        TabControl.SelectedIndex = 0
        MenuViewInteractionGraph.Checked = True
        MenuViewStatisticalOutput.Checked = False
    End Sub

    Private Sub MenuViewStatisticalOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuViewStatisticalOutput.Click
        TabControl.SelectedIndex = 1
        MenuViewInteractionGraph.Checked = False
        MenuViewStatisticalOutput.Checked = True
    End Sub

    Public Sub SetStatisticalOutputText(ByVal str As String)
        txtStatisticalOutput.Text = str
        ' Lets the text box process the new text before the caret is moved to the start with
        ' nothing selected.
        Application.DoEvents()
        txtStatisticalOutput.SelectionStart = 0
        txtStatisticalOutput.SelectionLength = 0
    End Sub

    Private Sub TabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged
        ' Any index other than 0 is treated as the statistical output tab.
        If TabControl.SelectedIndex = 0 Then
            MenuViewInteractionGraph.Checked = True
            MenuViewStatisticalOutput.Checked = False
        Else
            MenuViewInteractionGraph.Checked = False
            MenuViewStatisticalOutput.Checked = True
            txtStatisticalOutput.SelectionLength = 0
            Application.DoEvents()
            txtStatisticalOutput.Focus()
        End If
    End Sub
#End Region

#Region " FILE MENU "
    Private Sub MenuFilePrintStatisticalOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilePrintStatisticalOutput.Click
        FilePrintStatisticalOutput()
    End Sub
#End Region

#Region " STATISTICAL OUTPUT TAB "
    Private Sub txtStatisticalOutput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStatisticalOutput.KeyPress
        ' Suppressing KeyPress stops typed characters from reaching the box.
        If Not Registered Then e.Handled = True
    End Sub

    Private Sub txtStatisticalOutput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStatisticalOutput.KeyDown
        If Not Registered Then
            ' Arrow keys pass through so the text can still be moved around in. Every other key is
            ' suppressed here, including Delete, which raises no KeyPress.
            If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            Else
                e.Handled = True
            End If
        End If
    End Sub
#End Region

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'Checks if the user has started Interaction! for the first time.
        Dim uf As String = Application.StartupPath & "\userpref.dat"

        If startup Then
            ' Cleared before any dialog is shown, so later Activated events, including the one
            ' raised by Activate() below, skip this check.
            startup = False
            Dim str As String
            Try
                If IO.File.Exists(uf) Then
                    FileOpen(1, uf, OpenMode.Input, OpenAccess.Read, OpenShare.LockRead)
                    str = LineInput(1)
                    FileClose(1)
                Else
                    ' A missing file is created holding "1", so a first run shows the welcome
                    ' dialog.
                    FileOpen(1, uf, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                    PrintLine(1, "1")
                    FileClose(1)
                    str = "1"
                End If
            Catch ex As Exception
                ' An empty file fails in LineInput; closing it here lets the welcome write to it.
                FileClose(1)
                str = "1"
            End Try

            ' Only an exact "0" suppresses the welcome; "1" or any other text shows it.
            If str <> "0" Then
                Dim wel As New frmWelcome
                wel.ShowDialog()
                ' Brings the main form back to the front after the modal welcome dialog closes.
                Activate()
            End If
        End If
    End Sub
End Class
End Namespace
