' Form that drives GPS track recording and saves the recorded track. Txt_TrackStatus holds "true"
' or "false" and acts as the recording flag. Its TextChanged handler keeps the status light and
' the record button image in step with that flag. Starting a recording turns off battery suspend
' by writing 0 to the power registry, and stopping writes 120 to turn it back on. Saving writes
' the track to a user-chosen GPX file and removes the automatic daily file.
Namespace DeviceApplication1
Public Class frmUtilityTracks

    ''' <summary>
    ''' These images are swapped by Txt_TrackStatus_TextChanged: startRec is shown while idle and
    ''' stopRec while recording.
    ''' </summary>
    Private startRec As Image = My.Resources.Images.bout_enregistrer
    Private stopRec As Image = My.Resources.Images.bout_pause
    Dim rm As New Resources.ResourceManager(GetType(frmUtilityTracks))

    Private Sub BtnSaveTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveTrack.Click
        ' The day stamp is taken before the dialog opens, so the deleted file name matches the day
        ' the save began.
        Dim st As String = Now.ToString("yyMMdd")

        Dim flagSave As Boolean
        Dim dlg As New System.Windows.Forms.SaveFileDialog
        dlg.Filter = "Fichiers GPX(gpx)|*.gpx|Tous les fichiers|*.*"
        If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Only set on OK; a cancelled dialog skips both the deletion and the confirmation.
            flagSave = True
            SaveTrack(dlg.FileName, FormMain.NSDossier, False)
        End If
        dlg.Dispose()
        If flagSave Then
            ' File.Delete does not throw when the daily file is absent.
            System.IO.File.Delete(FormMain.NSDossier & "TrackGPS_" & st & ".gpx")
            MsgBox(My.Resources.Images.AlertSaveOk, MsgBoxStyle.Information, "Pocket eRelevé")
        End If

    End Sub

    Private Sub btn_Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Menu.Click
        FormMain.Show()
        Me.Hide()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmUtilityChoix.Show()
        Me.Hide()
    End Sub

    Private Sub BtnStopSaveTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopSaveTrack.Click

        ' The state is compared as text, so any value other than "true" falls into the start
        ' branch.
        If Txt_TrackStatus.Text = "true" Then
            TurnAutomaticPowerOff(True)
            Txt_TrackStatus.Text = "false"

        Else
            TurnAutomaticPowerOff(False)
            ' Suspend is turned off and the timestamp reset even when the GPS is off and recording
            ' does not start.
            frmParamGPS.oldDateTimeTrackRec = Now
            If frmParamGPS.blGpsON = False Then
                MsgBox(My.Resources.Images.alertNoGPS, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            Else
                Txt_TrackStatus.Text = "true"
            End If
        End If


    End Sub

    Private Sub BtnClearTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearTrack.Click
        ' Clears only the displayed text and leaves the recorded data untouched.
        lb_Track.Text = ""
    End Sub

    Private Sub chbBatteryIddle_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbBatteryIddle.Click

        ' A click never toggles freely: the box is reset from the recording state each time, as
        ' the record button sets it (no sleep while recording).
        If Txt_TrackStatus.Text = "true" Then
            TurnAutomaticPowerOff(False)
        Else
            TurnAutomaticPowerOff(True)
        End If

    End Sub

#Region "Set automatic power down routine"
    Private Sub TurnAutomaticPowerOff(ByVal bEnable As Boolean)

        Dim oRegKey As Microsoft.Win32.RegistryKey
        Dim dVal As Decimal
        ' Get the registry key of the Power Management
        oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\Timeouts", True)

        ' Without that key (no Windows CE power registry, as on Linux) nothing is changed.
        If oRegKey Is Nothing Then Exit Sub
        dVal = CDec(oRegKey.GetValue("BattSuspendTimeout"))
        ' Check if you should enable/disable power management
        If bEnable = True Then
            ' The handler is bound to Click, not CheckStateChanged, so setting Checked here does
            ' not call back into this routine.
            chbBatteryIddle.Checked = True
            oRegKey.SetValue("BattSuspendTimeout", 120, Microsoft.Win32.RegistryValueKind.DWord)
        Else
            chbBatteryIddle.Checked = False
            ' A timeout of 0 stops the device from suspending on battery while recording.
            oRegKey.SetValue("BattSuspendTimeout", 0, Microsoft.Win32.RegistryValueKind.DWord)
        End If
        ' Close the KeyRegistry
        oRegKey.Close()

    End Sub
#End Region

    Private Sub Txt_TrackStatus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_TrackStatus.TextChanged

        ' Only the exact text "false" shows the off state; any other text, including empty, shows
        ' the recording state.
        If Txt_TrackStatus.Text = "false" Then
            ChangeCtlLightTrackStatus(CtlLightGPSTrack.TrackLightStatus.statusOff)
            BtnStopSaveTrack.Image = startRec
        Else
            ChangeCtlLightTrackStatus(CtlLightGPSTrack.TrackLightStatus.statusOn)
            BtnStopSaveTrack.Image = stopRec
        End If


    End Sub
End Class
End Namespace
