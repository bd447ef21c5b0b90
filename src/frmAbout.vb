Namespace Interaction
Public Class frmAbout

  Private g, g2, g3 As Graphics
  Private bit, bit2 As Bitmap

  Private f As New Font("Tahoma", 7, FontStyle.Bold)
  Private f2 As New Font("Tahoma", 7, FontStyle.Regular)
  Private b As New SolidBrush(Color.FromArgb(156, 156, 156))

  Private s As String
  Private i, j As Integer

  ''' <summary>
  ''' Runs on the UI thread, since the timer's SynchronizingObject is the form. Frame and text strip
  ''' are composed in bit before one copy to picOut.
  ''' </summary>
  Private Sub Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer.Elapsed

    On Error Resume Next

    g2.DrawImage(picSource.Image, New Rectangle(0, 0, 300, 150), New Rectangle(0, i * 150, 300, 150), GraphicsUnit.Pixel)
    g2.DrawImage(bit2, New Rectangle(0, 120, 300, 25), New Rectangle(0, j, 300, 25), GraphicsUnit.Pixel)
    g.DrawImage(bit, New Rectangle(0, 0, 300, 150), New Rectangle(0, 0, 300, 150), GraphicsUnit.Pixel)

    ' picSource holds 1200 rows of 150-row frames, so i cycles 0 to 7.
    i += 1 : If i = 8 Then i = 0
    ' bit2 has 180 rows; resetting at 155 keeps the 25-row window inside it.
    j += 1 : If j = bit2.Height - 25 Then j = 0

  End Sub

  Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    On Error Resume Next

    ' SetupScrollBitmap needs g for its bitmap resolution, and ticks use g, g2 and bit2, so the
    ' timer starts last.
    g = picOut.CreateGraphics
    bit = New Bitmap(300, 150, g)
    g2 = Graphics.FromImage(bit)

    SetupScrollBitmap()

    Timer.Enabled = True

  End Sub

  Private Sub SetupScrollBitmap()

    j = 0

    bit2 = New Bitmap(300, 180, g)

    g3 = Graphics.FromImage(bit2)

    s = "Version " & Application.ProductVersion.Substring(0, Application.ProductVersion.LastIndexOf("."))
    If Not Registered Then s += "  UNREGISTERED"
    g3.DrawString(s, f2, b, 6, 25)

    s = "By: John Q. Sample, Ph.D."
    g3.DrawString(s, f, b, 6, 50)

    s = "Copyright (c) 2006-2011. All Rights Reserved."
    g3.DrawString(s, f2, b, 6, 75)

    s = "SPSS is a trademark of IBM Corporation."
    g3.DrawString(s, f2, b, 6, 100)

    s = "Excel is a trademark of Microsoft Corporation"
    g3.DrawString(s, f2, b, 6, 115)

    s = "11,664 lines of code in this version!"
    g3.DrawString(s, f2, b, 6, 140)

  End Sub

  Private Sub frmAbout_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    On Error Resume Next

    ' Stop ticks before closing the form they draw on.
    Timer.Enabled = False

    Application.DoEvents()

    Me.Close()

  End Sub

  Private Sub picOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOut.Click

    On Error Resume Next

    Timer.Enabled = False

    Application.DoEvents()

    Me.Close()

  End Sub

  Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

    On Error Resume Next

    Timer.Enabled = False

    Application.DoEvents()

    Me.Close()

  End Sub

  Private Sub frmAbout_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    On Error Resume Next

    ' Ticks draw with what is released here, so they stop first.
    Timer.Enabled = False

    g.Dispose() : g2.Dispose() : g3.Dispose()
    bit.Dispose() : bit2.Dispose()
    f.Dispose() : f2.Dispose() : b.Dispose()

  End Sub

End Class
End Namespace
