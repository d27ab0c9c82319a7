' Closes an observation entry by sending the user on to the next step: a new site, a new species,
' another value, another protocol, the main menu or the data table, or back to undo the last
' observation. Each button resets shared fields on other forms, such as
' frmEntryProtocol.oProtocoleValues, shows the target form and hides this one. dEntryStep records
' which restart point was chosen. A timer reads the device power status through Coredll and shows
' the battery percentage. The load and focus handlers show the species button only when
' frmEntryChoixProtocol.multiSpecies is true.
Imports Pocket_eRreleve.MainModule
Imports Pocket_eRreleve.Requete
Imports System.Runtime.InteropServices
Namespace Pocket_eRreleve
Public Class frmEntryFin

    Public dEntryStep As Double
    Public formPrecedent As String

    Dim rm As Resources.ResourceManager = New Resources.ResourceManager(GetType(frmEntryFin))

    Private Declare Function GetSystemPowerStatusEx Lib "Coredll.dll" _
        (ByRef pstatus As SYSTEM_POWER_STATUS_EX, ByVal fUpdate As Boolean) As Boolean

    ''' <summary>
    ''' GetSystemPowerStatusEx fills this structure by reference, so the field order and sizes must
    ''' match the native layout; reordering or resizing a field would shift every value read after
    ''' it.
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

    ' ACLineStatus flag value, representing the power source status.
    Const ACLineStatus_Offline = &H0
    Const ACLineStatus_Online = &H1
    Const ACLineStatus_UnknownStatus = &HFF

    ' ACLineStatus flag value, representing the battery charge level.
    Const BatteryFlag_Hide = &H1
    Const BatteryFlag_Low = &H2
    Const BatteryFlag_Critical = &H4
    Const BatteryFlag_Charging = &H8
    Const BatteryFlag_NoSystemBattery = &H80
    Const BatteryFlag_UnknowStatus = &HFF

    'Définition des actions sur clique des boutons du form
    Private Sub btnNvLieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNvLieu.Click
        ' Step 0 restarts from the site, while the species button sets step 3.
        dEntryStep = 0
        ' Clears the current station and study zone so the next site starts without the previous
        ' site's location.
        frmEntryProtocol.maIndexStation = Nothing
        frmEntryProtocol.monIdZoneEtude = Nothing
        frmEntryProtocol.maZoneEtude = Nothing

        ' Blanks the GPS readout and the waypoint text boxes so the last site's values are not
        ' shown on the next entry.
        frmEntryGPS.lblLatitude.Text = Nothing
        frmEntryGPS.lblLongitude.Text = Nothing
        frmEntryGPS.lblAltitude.Text = Nothing
        frmEntryGPS.lbPrecision.Text = Nothing
        frmEntryGPS.lbDop.Text = Nothing

        frmEntryWptDescription.TXT_NomWpt.Text = Nothing
        frmEntryWptDescription.TXT_DescriptionZoneEtude.Text = Nothing

        'Affichage du formulaire en fonction du type d'observation
        If typeObs = "prospection" Then
            frmEntryGPS.Show()
        Else
            'Pour les observations avec protocole, renvoi à l'écran de la liste des sites
            frmEntryChoixSite.Show()
        End If
        frmEntryProtocol.oProtocoleValues = Nothing

        'Masquage de l'écran en cours
        Me.Hide()
        Exit Sub
    End Sub

    Private Sub btnNvEspèce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNvEspèce.Click
        frmEntryProtocol.oProtocoleValues = Nothing
        dEntryStep = 3

        'RECHARGE LE FORMULAIRE POUR LE RAFRAICHIR
        If frmEntryChoixTaxon.IsLoaded Then
            frmEntryChoixTaxon.ReloadForm()
        End If
        frmEntryChoixTaxon.Show()
        Me.Hide()
        Exit Sub
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim PowerStatusEx As SYSTEM_POWER_STATUS_EX

        ' Passing True asks for a fresh reading. If the call returns False, the text box keeps its
        ' previous text.
        If GetSystemPowerStatusEx(PowerStatusEx, True) = True Then
            Try
                TextBox1.Text = My.Resources.Images.Resources.lblBatteryLevel & " = " & PowerStatusEx.BatteryLifePercent & "%"
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
        Exit Sub
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        Try
            'Suppression de l'entrée de la liste
            Dim nbObs As Int32 = CType(oProtocolsCurrentListObs(frmEntryChoixProtocol.selectedProtocolId), ClsListObservations).lstStations(frmEntryProtocol.maIndexStation).WhatLst.Count
            If nbObs = 1 Then
                CType(oProtocolsCurrentListObs(frmEntryChoixProtocol.selectedProtocolId), ClsListObservations).lstStations.RemoveAt(frmEntryProtocol.maIndexStation)
                frmEntryProtocol.maIndexStation = Nothing
            Else
                CType(oProtocolsCurrentListObs(frmEntryChoixProtocol.selectedProtocolId), ClsListObservations).lstStations(frmEntryProtocol.maIndexStation).WhatLst.RemoveAt(nbObs - 1)
            End If

            ' This line is reached only if the removal succeeded. Any exception, such as an
            ' invalid index, shows the error box and leaves this form on screen.
            Me.Hide()
            frmEntryProtocol.Show()

        Catch ex As Exception
            'Problème dans la suppression de la dernière obs
            MsgBox(My.Resources.Images.Resources.errorBack, 16, "Pocket eReleve")
        End Try
    End Sub

    Private Sub btn_Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Menu.Click
        FormMain.Show()
        Me.Hide()
        Exit Sub
    End Sub

    Private Sub BtnDataShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDataShow.Click
        Dim isOk As Boolean
        ' initDataGrid builds the table from the current protocol's observations. When it returns
        ' False, navigation does not happen and this form stays visible.
        isOk = frmDataObsTable.initDataGrid(oProtocolsCurrentListObs, frmEntryChoixProtocol.selectedProtocolId)

        If isOk Then
            previous = Me.Name
            frmDataObsTable.Show()
            Me.Hide()
        End If
    End Sub

    Private Sub frmEntryFin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Masque le bouton de saisie d'espèce si le protocole ne le prévoit pas
        btnNvEspèce.Visible = frmEntryChoixProtocol.multiSpecies
    End Sub

    Private Sub btnNvValeur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNvValeur.Click
        frmEntryProtocol.oProtocoleValues = Nothing
        frmEntryProtocol.Show()

        'RENVOI VERS UNE SAISIE D'UNE AUTRE VALEUR
        Me.Hide()
        Exit Sub
    End Sub

    Private Sub CtlLightGPSTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmUtilityTracks.Show()
        Me.Hide()
    End Sub

    Private Sub btnProtocol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProtocol.Click
        frmEntryProtocol.oProtocoleValues = Nothing
        frmEntryChoixProtocol.Show()
        Me.Hide()
    End Sub

    Private m_typeObs As String
    Public Property typeObs() As String
        Get
            Return m_typeObs
        End Get
        Set(ByVal value As String)
            m_typeObs = value
        End Set
    End Property

    ''' <summary>
    ''' Handling VisibleChanged as well as focus and activation means this also runs when the form
    ''' is hidden. Each run writes this form's name into previous and clears the GPS waypoint name
    ''' for prospection.
    ''' </summary>
    Private Sub frmEntryFin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated, Me.VisibleChanged
        previous = Me.Name
        btnNvEspèce.Visible = frmEntryChoixProtocol.multiSpecies
        If m_typeObs = "prospection" Then
            'EFFACE LE CHAMP DU NOM DE WPT
            frmEntryGPS.txt_wptName.Text = ""
        End If
    End Sub

End Class
End Namespace
