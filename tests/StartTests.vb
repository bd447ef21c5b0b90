''' <summary>
''' Tests the start-up dialogs. frmWelcome's "do not show again" box must write "0" as the first
''' line of userpref.dat. frmRegister must meet an empty or wrong key with one message and stay
''' open, leaving the key file unchanged and Registered false.
''' </summary>
Public Class StartTests

    Private Shared Function UserPrefFile() As String
        Return Application.StartupPath & "\userpref.dat"
    End Function

    <Fact>
    Public Sub WelcomeDoNotShowAgainWritesZero()
        OnUi(Sub()
                 ' The file starts as "1", so a "0" afterwards can only come from the OK click.
                 IO.File.WriteAllText(UserPrefFile(), "1" & vbCrLf)
                 Dim w As New frmWelcome()
                 w.Show()
                 w.chkDoNotShow.Checked = True
                 w.btnOK.PerformClick()
                 Assert.Equal("0", IO.File.ReadAllLines(UserPrefFile())(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub RegisterRefusesEmptyAndWrongKeysAndWritesNothing()
        OnUi(Sub()
                 Dim keyFile As String = Application.StartupPath & "\registeration.key"
                 ' Key file contents, or Nothing when there is no file, to be compared after both
                 ' attempts.
                 Dim before As String = If(IO.File.Exists(keyFile), IO.File.ReadAllText(keyFile), Nothing)
                 Dim r As New frmRegister()
                 r.Show()
                 ' The product ID box is filled from GetProductID when the window is shown.
                 Assert.Equal(GetProductID(), r.txtProductID.Text)
                 For Each key As String In {"", "WRONG-KEY-0000000000000"}
                     r.txtKey.Text = key
                     Dim shown = Dialogs(Sub() r.btnRegister.PerformClick())
                     Assert.Single(shown)
                     Assert.StartsWith("Register: ", shown(0))
                     Assert.True(r.Visible)
                 Next
                 Assert.Equal(before, If(IO.File.Exists(keyFile), IO.File.ReadAllText(keyFile), Nothing))
                 Assert.False(Registered)
                 r.Close()
             End Sub)
    End Sub

End Class
