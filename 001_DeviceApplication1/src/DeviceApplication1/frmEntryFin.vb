' Final screen of the observation entry sequence, from which the user picks what to enter next or
' where to go. Its buttons reset or keep values shared with other entry forms through their
' default instances and open the matching form. A timer shows the battery level from the device
' power status. dEntryStep is a public field set here for other forms to read.
Namespace DeviceApplication1
Public Class frmEntryFin
  Public dEntryStep As Double
  Public formPrecedent As String
  Dim rm As New System.Resources.ResourceManager(GetType(frmEntryFin))

  ''' <summary>
  ''' Windows CE power query from Coredll; it fills the structure passed by reference and returns
  ''' False on failure.
  ''' </summary>
  Private Declare Function GetSystemPowerStatusEx Lib "Coredll.dll" (ByRef pstatus As SYSTEM_POWER_STATUS_EX, ByVal fUpdate As Boolean) As Boolean
  Const ACLineStatus_Offline As Integer = &H0
  Const ACLineStatus_Online As Integer = &H1
  Const ACLineStatus_UnknownStatus As Integer = &HFF

  Const BatteryFlag_Hide As Integer = &H1
  Const BatteryFlag_Low As Integer = &H2
  Const BatteryFlag_Critical As Integer = &H4
  Const BatteryFlag_Charging As Integer = &H8
  Const BatteryFlag_NoSystemBattery As Integer = &H80
  Const BatteryFlag_UnknowStatus As Integer = &HFF
  ''' <summary>
  ''' Field order and sizes must match the native power-status layout, because the call fills it by
  ''' position, so fields must not be reordered or resized.
  ''' </summary>
  Private Structure SYSTEM_POWER_STATUS_EX
    Public BackupBatteryLifePercent As Byte
    Public ACLineStatus As Byte
    Public BatteryLifePercent As Byte
    Public Reserved1 As Byte
    Public BatteryLifeTime As Integer
    Public BatteryFullLifeTime As Integer
    Public Reserved2 As Byte
    Public Reserved3 As Byte
    Public BackupBatteryLifeTime As Integer
    Public BackupBatteryFullLifeTime As Integer
  End Structure
  ''' <summary>
  ''' Choix d'une nouvelle zone d'étude
  ''' </summary>


  Private Sub btnNvLieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNvLieu.Click
    ' Resets the step to 0 and clears the station index, zone id, zone, GPS labels and waypoint
    ' text so the next site starts empty.
    dEntryStep = 0
    frmEntryProtocol.maIndexStation = 0
    frmEntryProtocol.monIdZoneEtude = 0
    frmEntryProtocol.maZoneEtude = Nothing
    frmEntryGPS.lblLatitude.Text = Nothing
    frmEntryGPS.lblLongitude.Text = Nothing
    frmEntryGPS.lblAltitude.Text = Nothing
    frmEntryGPS.lbPrecision.Text = Nothing
    frmEntryGPS.lbDop.Text = Nothing
    frmEntryWptDescription.TXT_NomWpt.Text = Nothing
    frmEntryWptDescription.TXT_DescriptionZoneEtude.Text = Nothing

    ' Only "Ponctuel" and "Suivi" open a form; any other value resets the state above but shows
    ' nothing.
    If frmEntryChoixTypeObs.bTypeSite = "Ponctuel" Then frmEntryGPS.Show()
    If frmEntryChoixTypeObs.bTypeSite = "Suivi" Then frmEntryChoixSite.Show()


  End Sub
  ''' <summary>
  ''' Choix d'un nouveau Taxon
  ''' </summary>
  Private Sub btnNvEspèce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNvEspèce.Click
    ' Keeps the current station and zone, so only the taxon is chosen again.
    dEntryStep = 3
    frmEntryChoixTaxon.Show()
  End Sub

  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    Dim batstatus As SYSTEM_POWER_STATUS_EX
    Dim ret As Boolean
    ' True asks for a fresh reading; if the call fails, the text box keeps its previous value.
    ret = GetSystemPowerStatusEx(batstatus, True)
    If ret = True Then
      Try
        ' BatteryLifePercent is a byte, so a reading of 57 gives the label followed by " = 57%".
        TextBox1.Text = (My.Resources.Images.Resources.lblBatteryLevel & " = " & batstatus.BatteryLifePercent & "%")
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
    End If
  End Sub

  Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
    Try
      ' If the index or lists are invalid, the exception skips Hide and Show, so the error appears
      ' and this form stays open.
      FormMain.oListObs.lstStations(frmEntryProtocol.maIndexStation).WhatLst.Remove(frmEntryProtocol.oObs)
      Me.Hide()
      frmEntryProtocol.Show()
    Catch
      MsgBox(My.Resources.Images.Resources.errorBack, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Pocket eReleve")
    End Try

  End Sub


  Private Sub btn_Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Menu.Click
    Me.Hide()
    FormMain.Show()
  End Sub


  Private Sub BtnDataShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDataShow.Click
    ' With no stations, the alert is shown but the table form still opens with its previous
    ' DataSource.
    If FormMain.oListObs.lstStations.Count > 0 Then
      frmDataObsTable.dgGrid2.DataSource = ClsFunctions.ExportListObsToDataTable()
    Else
      MsgBox(My.Resources.Images.Resources.alertNoData, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pocket eReleve")
    End If

    frmDataObsTable.Show()
    Me.Hide()
  End Sub

  Private Sub frmEntryFin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


  End Sub

  ''' <summary>
  ''' Reopens the protocol form without changing the step or any shared state.
  ''' </summary>
  Private Sub btnNvValeur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNvValeur.Click
    frmEntryProtocol.Show()
  End Sub
End Class
End Namespace
