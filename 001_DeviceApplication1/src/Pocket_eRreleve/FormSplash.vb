' Splash form that paints an intro image centred on the primary screen and picks the smaller image
' on short displays.
Imports System
Imports System.Windows.Forms
Imports System.Drawing

Namespace Pocket_eRreleve
Public Class FormSplash

    Private Sub FormSplash_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim intX As Integer
        Dim intY As Integer

        ' A working area 320 pixels high or less uses the QVGA image. Centring halves the spare
        ' space, so a 240-wide screen with a 200-wide image gives x = 20.
        If Screen.PrimaryScreen.WorkingArea.Height < 321 Then

            intX = CInt((Screen.PrimaryScreen.Bounds.Width - My.Resources.Images.Ecran_intro_QVGA.Width) / 2)
            intY = CInt((Screen.PrimaryScreen.Bounds.Height - My.Resources.Images.Ecran_intro_QVGA.Height) / 2)
            e.Graphics.DrawImage(My.Resources.Images.Ecran_intro_QVGA, intX, intY)

        Else

            intX = CInt((Screen.PrimaryScreen.Bounds.Width - My.Resources.Images.Ecran_intro.Width) / 2)
            intY = CInt((Screen.PrimaryScreen.Bounds.Height - My.Resources.Images.Ecran_intro.Height) / 2)
            e.Graphics.DrawImage(My.Resources.Images.Ecran_intro, intX, intY)

        End If

    End Sub

End Class
End Namespace
