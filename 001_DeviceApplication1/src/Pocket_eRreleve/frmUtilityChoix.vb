' Menu form that moves the user to utility screens by showing the chosen form and then hiding
' itself; the compass needs two GPS flags set, and the map button starts an external map program
' only if its executable exists.
Namespace Pocket_eRreleve
Public Class frmUtilityChoix
    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub
    Private Sub PtcChrono_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcChrono.Click
        frmUtilityChronometer.Show()
        Me.Hide()
    End Sub
    Private Sub PtcBoussole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcBoussole.Click
        ' The compass opens only when both GPS flags are True; otherwise the no-GPS alert appears
        ' and this form stays visible.
        If m_isFormGPSOpen = True And m_isGpsInterpreteurOpen = True Then
            frmUtilitycompass.Show()
            Me.Hide()
        Else
            MsgBox(My.Resources.Images.Resources.alertNoGPS, MsgBoxStyle.Critical, "Pocket eRelevé")
        End If
    End Sub
    Private Sub PctTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctTrack.Click
        frmUtilityTracks.Show()
        Me.Hide()
    End Sub
    Private Sub PctCarte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctCarte.Click
        ' The existence check at the fixed device path keeps Process.Start from failing when the
        ' map program is missing; this form is never hidden here.
        If System.IO.File.Exists("/Program Files/OpenMobileMaps/OpenMobileMaps.exe") Then
            System.Diagnostics.Process.Start("/Program Files/OpenMobileMaps/OpenMobileMaps.exe", "")
        Else
            MsgBox("Install OpenMobileMaps first", MsgBoxStyle.Critical, "Pocket eReleve")
        End If
    End Sub
End Class
End Namespace
