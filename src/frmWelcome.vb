Namespace Interaction
''' <summary>
''' First-run greeting shown by frmMain_Activated unless the first line of userpref.dat is "0".
''' </summary>
Public Class frmWelcome
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents chkDoNotShow As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.lblWelcome = New System.Windows.Forms.Label
        Me.chkDoNotShow = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblWelcome
        '
        Me.lblWelcome.Location = New System.Drawing.Point(16, 16)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(368, 80)
        Me.lblWelcome.Text = "Welcome to Interaction!" & vbCrLf & vbCrLf & "To begin a new analysis, choose File > New and follow the wizard: pick a data file, then the dependent, independent and moderator variables."
        '
        'chkDoNotShow
        '
        Me.chkDoNotShow.Location = New System.Drawing.Point(16, 104)
        Me.chkDoNotShow.Name = "chkDoNotShow"
        Me.chkDoNotShow.Size = New System.Drawing.Size(240, 24)
        Me.chkDoNotShow.Text = "&Do not show this again"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(296, 104)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 26)
        Me.btnOK.Text = "OK"
        '
        'frmWelcome
        '
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(400, 144)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkDoNotShow)
        Me.Controls.Add(Me.lblWelcome)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWelcome"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Welcome"
        Me.ResumeLayout(False)
    End Sub
#End Region

    ''' <summary>
    ''' Only a ticked box writes the file; otherwise userpref.dat is left as it was and the greeting
    ''' comes back next time.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The same path and first-line format that frmMain_Activated reads.
        If chkDoNotShow.Checked Then
            Try
                ' OpenMode.Output truncates any existing userpref.dat, so the file ends up holding
                ' just the single line "0".
                FileOpen(1, Application.StartupPath & "\userpref.dat", OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                PrintLine(1, "0")
                FileClose(1)
            Catch ex As Exception
                ' A failed write is only reported; the dialog still closes, so the preference is
                ' simply not kept.
                MsgBox("Could not save your preference." & vbLf & vbLf & "Details: " & ex.Message, MsgBoxStyle.Exclamation, "Welcome")
            End Try
        End If
        Me.Close()
    End Sub
End Class
End Namespace
