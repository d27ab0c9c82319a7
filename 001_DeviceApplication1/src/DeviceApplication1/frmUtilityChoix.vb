' Menu of utilities where each click shows another form and hides this one, so forms are swapped
' rather than closed. The compass opens only when both GPS flags are set, and the map button
' starts an external program instead of a form.
Namespace DeviceApplication1
Public Class frmUtilityChoix

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()

    End Sub

    Private Sub PtcChrono_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcChrono.Click
        frmUtilityChronometre.Show()
        Me.Hide()
    End Sub

    Private Sub PtcBoussole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcBoussole.Click
        ' Both flags must be true; otherwise this form stays visible and only an alert appears.
        If m_isFormGPSOpen And m_isGpsInterpreteurOpen Then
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
        ' Checking for the executable first turns a missing install into a message. This form
        ' stays shown either way.
        If System.IO.File.Exists("/Program Files/OpenMobileMaps/OpenMobileMaps.exe") Then
            Diagnostics.Process.Start("/Program Files/OpenMobileMaps/OpenMobileMaps.exe", "")
        Else
            MsgBox("Install OpenMobileMaps first", MsgBoxStyle.Critical, "Pocket eReleve")
        End If
    End Sub


End Class
End Namespace
