Namespace Interaction
Public Class frmAbout

  Private outGraphics, frameGraphics, scrollGraphics As Graphics
  Private frameBitmap, scrollBitmap As Bitmap

  Private boldFont As New Font("Tahoma", 7, FontStyle.Bold)
  Private regularFont As New Font("Tahoma", 7, FontStyle.Regular)
  Private textBrush As New SolidBrush(Color.FromArgb(156, 156, 156))

  Private s As String
  Private frameIndex, scrollOffset As Integer

  ''' <summary>
  ''' Runs on the UI thread, since the timer's SynchronizingObject is the form. Frame and text strip
  ''' are composed in frameBitmap before one copy to picOut.
  ''' </summary>
  Private Sub Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer.Elapsed

    On Error Resume Next

    frameGraphics.DrawImage(picSource.Image, New Rectangle(0, 0, 300, 150), New Rectangle(0, frameIndex * 150, 300, 150), GraphicsUnit.Pixel)
    frameGraphics.DrawImage(scrollBitmap, New Rectangle(0, 120, 300, 25), New Rectangle(0, scrollOffset, 300, 25), GraphicsUnit.Pixel)
    outGraphics.DrawImage(frameBitmap, New Rectangle(0, 0, 300, 150), New Rectangle(0, 0, 300, 150), GraphicsUnit.Pixel)

    ' picSource holds 1200 rows of 150-row frames, so frameIndex cycles 0 to 7.
    frameIndex += 1 : If frameIndex = 8 Then frameIndex = 0
    ' scrollBitmap has 180 rows; resetting at 155 keeps the 25-row window inside it.
    scrollOffset += 1 : If scrollOffset = scrollBitmap.Height - 25 Then scrollOffset = 0

  End Sub

  Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    On Error Resume Next

    ' SetupScrollBitmap needs outGraphics for its bitmap resolution, and ticks use outGraphics,
    ' frameGraphics and scrollBitmap, so the timer starts last.
    outGraphics = picOut.CreateGraphics
    frameBitmap = New Bitmap(300, 150, outGraphics)
    frameGraphics = Graphics.FromImage(frameBitmap)

    SetupScrollBitmap()

    Timer.Enabled = True

  End Sub

  Private Sub SetupScrollBitmap()

    scrollOffset = 0

    scrollBitmap = New Bitmap(300, 180, outGraphics)

    scrollGraphics = Graphics.FromImage(scrollBitmap)

    s = "Version " & Application.ProductVersion.Substring(0, Application.ProductVersion.LastIndexOf("."))
    If Not Registered Then s += "  UNREGISTERED"
    scrollGraphics.DrawString(s, regularFont, textBrush, 6, 25)

    s = "By: John Q. Sample, Ph.D."
    scrollGraphics.DrawString(s, boldFont, textBrush, 6, 50)

    s = "Copyright (c) 2006-2011. All Rights Reserved."
    scrollGraphics.DrawString(s, regularFont, textBrush, 6, 75)

    s = "SPSS is a trademark of IBM Corporation."
    scrollGraphics.DrawString(s, regularFont, textBrush, 6, 100)

    s = "Excel is a trademark of Microsoft Corporation"
    scrollGraphics.DrawString(s, regularFont, textBrush, 6, 115)

    s = "11,664 lines of code in this version!"
    scrollGraphics.DrawString(s, regularFont, textBrush, 6, 140)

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

    outGraphics.Dispose() : frameGraphics.Dispose() : scrollGraphics.Dispose()
    frameBitmap.Dispose() : scrollBitmap.Dispose()
    boldFont.Dispose() : regularFont.Dispose() : textBrush.Dispose()

  End Sub

End Class
End Namespace
