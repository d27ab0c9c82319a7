Namespace DeviceApplication1
Public Class FormSplash
    ''' <summary>
    ''' Repaints the splash image using the primary screen's bounds rather than the form's client
    ''' area, so centering is relative to the whole screen.
    ''' </summary>
    Private Sub FormSplash_Paint(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        ' Centers the image; an odd difference rounds to even, so (241 - 200) / 2 = 20.5 gives 20.
        Dim X As Integer = CInt((Screen.PrimaryScreen.Bounds.Width - My.Resources.Images.Resources.Ecran_intro.Width) / 2)
        ' If the image is taller than the screen, Y goes negative and the top is cut off.
        Dim Y As Integer = CInt((Screen.PrimaryScreen.Bounds.Height - My.Resources.Images.Resources.Ecran_intro.Height) / 2)
        ' Drawn at native size, without scaling.
        e.Graphics.DrawImage(My.Resources.Images.Resources.Ecran_intro, X, Y)
    End Sub
End Class
End Namespace
