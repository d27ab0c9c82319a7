' Shows the current GPS fix on a data-entry step and lets the user name a waypoint before moving
' on to species or protocol entry. actualiserGPS is the central routine. It runs on load, on the
' position button, and whenever the form gains focus, is activated or changes visibility. It
' copies the position values into shared fields of frmEntryProtocol, or clears them.
' btnSuivant_Click repeats the same fix check to pick the next form, and without a usable fix the
' user must confirm before continuing.
Imports System
Imports System.Resources

Namespace Pocket_eRreleve
Public Class frmEntryGPS

    Dim test As String
    Dim s As String
    Dim alti As String
    Dim strAlti As String
    Dim dblalti? As Double
    Private rm As New ResourceManager(GetType(frmEntryGPS))
    Dim wDop As String
    Dim DblPrecision As Double
    Dim dblDOP As Double
    Dim _strCoordonnesGPS As String
    Dim intLong As Short
    Dim flLongitude As Double
    Dim flLatitude As Double

    ''' <summary>
    ''' Redraws the precision display from the DOP label whenever the precision text changes. The
    ''' local wDop shadows the field of the same name, so the field is left untouched.
    ''' </summary>
    Private Sub lbPrecision_textChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPrecision.TextChanged
        s = lbPrecision.Text
        Dim wDop As String = lbDop.Text
        CalculatePrecision(wDop, preci_cadre.Width, Preci, Nothing)
    End Sub
    ''' <summary>
    ''' Fills the labels and shared fields only when both GPS flags are set and longitude, latitude
    ''' and horizontal DOP are present with DOP below 50. For example, DOP 12.3 is shown, while DOP
    ''' 50 or 75 falls to the no-signal branch.
    ''' </summary>
    Private Sub actualiserGPS()
        If m_isFormGPSOpen And m_isGpsInterpreteurOpen Then
            Dim seuilMaxDop As Double = 50
            If Not IsNothing(oCurrentGpsPosition.longitude) And Not IsNothing(oCurrentGpsPosition.latitude) And Not IsNothing(oCurrentGpsPosition.dopH) And oCurrentGpsPosition.dopH < seuilMaxDop Then
                lblLatitude.Text = oCurrentGpsPosition.roundLatitude.ToString()
                lblLongitude.Text = oCurrentGpsPosition.roundLongitude.ToString()
                lblAltitude.Text = oCurrentGpsPosition.roundAltitude.ToString()
                lbDop.Text = oCurrentGpsPosition.dopH.ToString()
                lbPrecision.Text = oCurrentGpsPosition.roundPrecisionH.ToString()
                ' Passes the DOP text just written, so the precision display matches the label.
                CalculatePrecision(lbDop.Text, preci_cadre.Width, Preci, Nothing)
                lblSécurité.Text = ""

                ' Publishes the accepted fix so frmEntryProtocol holds the same values as the
                ' labels.
                frmEntryProtocol.malongitude = oCurrentGpsPosition.roundLongitude
                frmEntryProtocol.malatitude = oCurrentGpsPosition.roundLatitude
                frmEntryProtocol.monaltitude = oCurrentGpsPosition.roundAltitude
                frmEntryProtocol.madop = oCurrentGpsPosition.dopH
                frmEntryProtocol.maprecision = oCurrentGpsPosition.roundPrecisionH

            Else
                lblLatitude.Text = Nothing
                lblLongitude.Text = Nothing
                lblAltitude.Text = Nothing
                lbPrecision.Text = Nothing
                lbDop.Text = Nothing
                ' lbDop.Text was just cleared, so CalculatePrecision receives empty text here.
                CalculatePrecision(lbDop.Text, preci_cadre.Width, Preci, Nothing)
                lblSécurité.Text = My.Resources.Images.Resources.lblGPSStateNoSignal
                lblSécurité.ForeColor = Color.Red
                ' Visibility is inverted on each call, so repeated refreshes make the warning
                ' alternate between shown and hidden.
                lblSécurité.Visible = Not lblSécurité.Visible

                ' Clears the shared fields so a previous fix is not kept for the next entry.
                frmEntryProtocol.malongitude = Nothing
                frmEntryProtocol.malatitude = Nothing
                frmEntryProtocol.monaltitude = Nothing
                frmEntryProtocol.madop = Nothing
                frmEntryProtocol.maprecision = Nothing
            End If
        Else
            ' Same clearing as the weak-fix branch, taken when the GPS form or interpreter flag is
            ' off.
            lblLatitude.Text = Nothing
            lblLongitude.Text = Nothing
            lblAltitude.Text = Nothing
            lbPrecision.Text = Nothing
            lbDop.Text = Nothing
            CalculatePrecision(lbDop.Text, preci_cadre.Width, Preci, Nothing)
            lblSécurité.Text = My.Resources.Images.Resources.lblGPSStateNoSignal
            lblSécurité.ForeColor = Color.Red
            lblSécurité.Visible = Not lblSécurité.Visible

            frmEntryProtocol.malongitude = Nothing
            frmEntryProtocol.malatitude = Nothing
            frmEntryProtocol.monaltitude = Nothing
            frmEntryProtocol.madop = Nothing
            frmEntryProtocol.maprecision = Nothing
        End If
    End Sub
    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click
        Dim wptName As String = txt_wptName.Text
        If wptName <> "" Then
            ' CR/LF pairs become spaces, then the edges are trimmed; for example, "Pond" & CRLF &
            ' "A " becomes "Pond A".
            wptName = wptName.Replace(ChrW(13) & ChrW(10), " ")
            wptName = wptName.Trim
        End If
        ' Marks the entry as prospection at step 3 and resets station and study-zone data before
        ' the fix check decides the next form.
        frmEntryFin.typeObs = "prospection"
        frmEntryFin.dEntryStep = 3
        frmEntryProtocol.mawptname = wptName
        frmEntryProtocol.maIndexStation = Nothing
        frmEntryProtocol.monIdZoneEtude = 0
        frmEntryProtocol.maZoneEtude = Nothing


        ' Longitude, latitude and DOP are checked here with the same limit as actualiserGPS, so a
        ' weak fix is not taken as a position.
        If m_isFormGPSOpen And m_isGpsInterpreteurOpen And Not IsNothing(oCurrentGpsPosition.longitude) And Not IsNothing(oCurrentGpsPosition.latitude) And Not IsNothing(oCurrentGpsPosition.dopH) AndAlso oCurrentGpsPosition.dopH < 50 Then
            frmEntryProtocol.maZoneEtude = Nothing
            frmEntryProtocol.madescription = Nothing
            ' multiSpecies sends the user to taxon selection, reloaded first if already loaded;
            ' otherwise it goes straight to the protocol form.
            If frmEntryChoixProtocol.multiSpecies Then
                If frmEntryChoixTaxon.IsLoaded = True Then
                    frmEntryChoixTaxon.ReloadForm()
                End If
                frmEntryChoixTaxon.Show()
                Me.Hide()
            Else
                ' Records this form's name in lastform on frmEntryProtocol before showing it.
                frmEntryProtocol.lastform = Me.Name.ToString()
                frmEntryProtocol.Show()
                Me.Hide()
            End If
        Else ' coordonnees GPS incertaines
            ' DefaultButton2 makes No the default, so only an explicit Yes leaves the form without
            ' a fix.
            If MsgBox(My.Resources.Images.Resources.alertNoGPS & " " & My.Resources.Images.Resources.alertContinuWithoutGPS, CType(MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, MsgBoxStyle), "Pocket eRelevé") = MsgBoxResult.Yes Then
                ' Without a fix, zone and description get the literal text "Null", whereas the
                ' located path sets them to Nothing.
                frmEntryProtocol.maZoneEtude = "Null"
                frmEntryProtocol.madescription = "Null"
                If frmEntryChoixProtocol.multiSpecies Then
                    If frmEntryChoixTaxon.IsLoaded = True Then
                        frmEntryChoixTaxon.ReloadForm()
                    End If
                    frmEntryChoixTaxon.Show()
                    Me.Hide()
                Else
                    frmEntryProtocol.lastform = Me.Name.ToString()
                    frmEntryProtocol.Show()
                    Me.Hide()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the keyboard and resets the entry step to 0. It returns to the observation-type choice
    ''' when mixedSiteType is set, and to the protocol choice otherwise.
    ''' </summary>
    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        ClSIP.HideSIP()
        frmEntryFin.dEntryStep = 0
        If frmEntryChoixProtocol.mixedSiteType Then
            frmEntryChoixTypeObs.Show()
        Else
            frmEntryChoixProtocol.Show()
        End If
        Me.Hide()
    End Sub
    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        Me.Hide()
        FormMain.Show()
        frmEntryFin.dEntryStep = 0
    End Sub
    Private Sub btnDataShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataShow.Click
        ' Switches to the data table only when initDataGrid returns True, recording this form in
        ' previous first.
        Dim namedOpening As Boolean = frmDataObsTable.initDataGrid(oProtocolsCurrentListObs, frmEntryChoixProtocol.selectedProtocolId)
        If namedOpening Then
            previous = Me.Name
            frmDataObsTable.Show()
            Me.Hide()
        End If


    End Sub
    Private Sub frmEntryGPS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        actualiserGPS()
    End Sub
    Private Sub btnPos_GPS_Click(sender As System.Object, e As System.EventArgs) Handles btnPos_GPS.Click
        actualiserGPS()
    End Sub
    ''' <summary>
    ''' Handles GotFocus, Activated and VisibleChanged, so one return to the form can refresh
    ''' several times, each refresh toggling the warning's visibility.
    ''' </summary>
    Private Sub frmEntryGPS_GotFocus(sender As Object, e As System.EventArgs) Handles Me.GotFocus, Me.Activated, Me.VisibleChanged
        actualiserGPS()
        previous = Me.Name
    End Sub
    Private Sub CtlLightGPSTrack_Click(sender As Object, e As System.EventArgs)
        frmUtilityTracks.Show()
        Me.Hide()
    End Sub
    Private Sub txt_wptName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_wptName.GotFocus
        ClSIP.ShowSIP()
    End Sub
    ''' <summary>
    ''' Toggles the input panel and focuses the waypoint box when the panel ends up enabled; that
    ''' focus also triggers ShowSIP through txt_wptName_GotFocus.
    ''' </summary>
    Private Sub Clavier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Keyboard.Click
        ClSIP.ChangeState()

        If ClSIP.ipSIP.Enabled Then
            txt_wptName.Focus()
        End If

    End Sub

End Class
End Namespace
