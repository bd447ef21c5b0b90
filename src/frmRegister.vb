Namespace Interaction
''' <summary>
''' Shows this computer's product ID and takes a registration key. Only the key that
''' GetProductKey makes from this ID is accepted; it is written as the first line of the key file
''' that LoadKey reads at the next start.
''' </summary>
Public Class frmRegister
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The user cannot edit txtProductID, so btnRegister_Click checks the key against the ID that
    ''' frmRegister_Load placed there.
    ''' </summary>
    Friend WithEvents txtProductID As System.Windows.Forms.TextBox
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtProductID = New System.Windows.Forms.TextBox
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.btnRegister = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.Text = "Product ID:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.Text = "Registration key:"
        '
        'txtProductID
        '
        Me.txtProductID.Location = New System.Drawing.Point(136, 14)
        Me.txtProductID.Name = "txtProductID"
        Me.txtProductID.ReadOnly = True
        Me.txtProductID.Size = New System.Drawing.Size(232, 20)
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(136, 46)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(232, 20)
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(184, 80)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(88, 26)
        Me.btnRegister.Text = "&Register"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(280, 80)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 26)
        Me.btnCancel.Text = "Cancel"
        '
        'frmRegister
        '
        Me.AcceptButton = Me.btnRegister
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 120)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.txtProductID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegister"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Register Interaction"
        Me.ResumeLayout(False)
    End Sub
#End Region

    Private Sub frmRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtProductID.Text = GetProductID()
        txtKey.Text = ""
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        ' Upper-cased as LoadKey does, so a key typed in lower case still matches.
        Dim key As String = txtKey.Text.ToUpper
        ' An empty entry is caught first and gets its own message rather than the invalid-key one.
        If key = "" Then
            MsgBox("Please enter your registration key.", MsgBoxStyle.Exclamation, "Register")
        ElseIf key <> GetProductKey(txtProductID.Text) Then
            MsgBox("The registration key is not valid for this computer's product ID.", MsgBoxStyle.Exclamation, "Register")
        Else
            Try
                ' OpenMode.Output replaces any existing key file, so the new key becomes its only
                ' line.
                FileOpen(1, Application.StartupPath & "\registeration.key", OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                PrintLine(1, key)
                FileClose(1)
                ' This method does not change Registered, so the program stays unregistered until
                ' it restarts; the dialog closes only after the key is saved.
                MsgBox("Thank you for registering! The registration takes effect the next time Interaction starts.", MsgBoxStyle.Information, "Register")
                Me.Close()
            Catch ex As Exception
                ' On failure the dialog stays open, so the user can try again with the key still
                ' entered.
                MsgBox("Could not save the registration key." & vbLf & vbLf & "Details: " & ex.Message, MsgBoxStyle.Exclamation, "Register")
            End Try
        End If
    End Sub
End Class
End Namespace
