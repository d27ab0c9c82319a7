' Displays the current GPS fix on a data-entry step and decides whether the user may move on to
' the waypoint description. actualiserGPS is the single refresh path, run on load, on focus and
' from the position button. It reads the shared oCurrentGpsPosition, fills the labels, redraws the
' precision indicator through CalculatePrecision and copies the fix into the shared fields of
' frmEntryProtocol, or clears all of them when there is no usable fix. The Next button then reads
' the same shared flags and coordinates to choose between moving on directly and asking the user
' to continue without GPS.
Namespace DeviceApplication1
Public Class frmEntryGPS

    Private test As String
    Private s As String
    Private alti As String
    Private strAlti As String
    Private dblalti As Nullable(Of Double)
    Dim rm As Resources.ResourceManager = New Resources.ResourceManager(GetType(frmEntryGPS))

#Region " Déclaration des variables "
    Private wDop As String
    Private DblPrecision As Double
    Private dblDOP As Double
#End Region

#Region " Déclaration des variables et propriétés "
    Private _strCoordonnesGPS As String
    Private intLong As Int16
    Private flLongitude As Double 'Single
    Private flLatitude As Double

#End Region

#Region "Evenements Form"

    ''' <summary>
    ''' Fires whenever actualiserGPS changes the precision text, so the indicator is also redrawn
    ''' from the DOP label here, not only by the explicit calls there.
    ''' </summary>
    Private Sub lbPrecision_textChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbPrecision.TextChanged
        Me.s = Me.lbPrecision.Text
        CalculatePrecision(lbDop.Text, preci_cadre.Width, Preci, Nothing)
    End Sub

#End Region

#Region "Actualiser GPS"

    ''' <summary>
    ''' A fix is accepted only when both open flags are true, the horizontal DOP is below 50 and
    ''' longitude, latitude and DOP are all set. Anything else takes a clearing branch, which leaves
    ''' frmEntryProtocol with no position for the later steps.
    ''' </summary>
    Private Sub actualiserGPS()

        If m_isFormGPSOpen = True And m_isGpsInterpreteurOpen = True Then

            ' And does not short-circuit, so the dopH comparison and every IsNothing test are all
            ' evaluated.
            If oCurrentGpsPosition.dopH < 50 And (Not IsNothing(oCurrentGpsPosition.longitude) And Not IsNothing(oCurrentGpsPosition.latitude) And Not IsNothing(oCurrentGpsPosition.dopH)) Then
                Me.lblLatitude.Text = oCurrentGpsPosition.roundLatitude().ToString
                Me.lblLongitude.Text = oCurrentGpsPosition.roundLongitude().ToString
                Me.lblAltitude.Text = oCurrentGpsPosition.roundAltitude().ToString
                Me.lbDop.Text = oCurrentGpsPosition.dopH.ToString
                ' CInt rounds to the nearest whole number with halves going to even, so dopH 2.5
                ' gives 2 and a precision of 14, while 3.5 gives 4 and 28.
                Me.lbPrecision.Text = CStr(7 * CInt(IIf(IsNothing(oCurrentGpsPosition.dopH), 50, oCurrentGpsPosition.dopH)))

                CalculatePrecision(lbDop.Text, preci_cadre.Width, Me.Preci, Nothing)

                Me.lblSécurité.Text = ""

                frmEntryProtocol.malongitude = oCurrentGpsPosition.roundLongitude()
                frmEntryProtocol.malatitude = oCurrentGpsPosition.roundLatitude()
                frmEntryProtocol.monaltitude = oCurrentGpsPosition.roundAltitude()
                frmEntryProtocol.madop = oCurrentGpsPosition.dopH
                ' Worked number: dopH 2 gives 7 * 2 = 14.
                frmEntryProtocol.maprecision = (7 * CInt(IIf(IsNothing(oCurrentGpsPosition.dopH), 50, oCurrentGpsPosition.dopH))) ' Geoframework gère mal la perte de satellite ca peut créer une valeur nulle!!

            Else
                Me.lblLatitude.Text = Nothing
                Me.lblLongitude.Text = Nothing
                Me.lblAltitude.Text = Nothing
                Me.lbPrecision.Text = Nothing
                Me.lbDop.Text = Nothing
                CalculatePrecision(lbDop.Text, preci_cadre.Width, Me.Preci, Nothing)
                Me.lblSécurité.Text = My.Resources.Images.Resources.lblGPSStateNoSignal
                Me.lblSécurité.ForeColor = System.Drawing.Color.Red
                ' Visible flips on every call, so repeated refreshes without a fix make the
                ' no-signal warning alternately appear and vanish.
                Me.lblSécurité.Visible = Not Me.lblSécurité.Visible

                frmEntryProtocol.malongitude = Nothing
                frmEntryProtocol.malatitude = Nothing
                frmEntryProtocol.monaltitude = Nothing
                frmEntryProtocol.madop = Nothing
                frmEntryProtocol.maprecision = Nothing
            End If

        Else
            Me.lblLatitude.Text = Nothing
            Me.lblLongitude.Text = Nothing
            Me.lblAltitude.Text = Nothing
            Me.lbPrecision.Text = Nothing
            Me.lbDop.Text = Nothing
            CalculatePrecision(lbDop.Text, preci_cadre.Width, Me.Preci, Nothing)
            Me.lblSécurité.Text = My.Resources.Images.Resources.lblGPSStateNoSignal
            Me.lblSécurité.ForeColor = System.Drawing.Color.Red
            Me.lblSécurité.Visible = Not Me.lblSécurité.Visible
            frmEntryProtocol.malongitude = Nothing
            frmEntryProtocol.malatitude = Nothing
            frmEntryProtocol.monaltitude = Nothing
            frmEntryProtocol.madop = Nothing
            frmEntryProtocol.maprecision = Nothing

        End If
    End Sub
#End Region

#Region "Evenements de la page"

    ''' <summary>
    ''' The station index and study zone are reset before either branch, so the next step does not
    ''' start with values from a previous entry.
    ''' </summary>
    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click

        '--- Passage à l'étape 3 (saisie des donnees) ---
        frmEntryFin.dEntryStep = 2

        '--- Initialisation des champs ---
        frmEntryProtocol.maIndexStation = 0
        frmEntryProtocol.monIdZoneEtude = 0
        frmEntryProtocol.maZoneEtude = Nothing

        ' This test checks the flags and coordinates but not the DOP limit used by actualiserGPS.
        If m_isFormGPSOpen = True And m_isGpsInterpreteurOpen = True And Not IsNothing(oCurrentGpsPosition.longitude) And Not IsNothing(oCurrentGpsPosition.latitude) Then
            frmEntryProtocol.maZoneEtude = Nothing
            frmEntryProtocol.madescription = Nothing
            Me.Hide()
            frmEntryWptDescription.Show()
        Else

            ' DefaultButton2 makes No the default answer; on No nothing further happens and the
            ' user stays on this form.
            If MsgBox(My.Resources.Images.Resources.alertNoGPS + " " + _
                        My.Resources.Images.Resources.alertContinuWithoutGPS, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Pocket eRelevé") = MsgBoxResult.Yes Then

                ' The literal text "Null" marks an entry made without GPS, unlike the Nothing set
                ' in the branch with a fix.
                frmEntryProtocol.maZoneEtude = "Null"
                frmEntryProtocol.madescription = "Null"
                frmEntryWptDescription.Show()
                Me.Hide()
            End If
        End If

    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        '--- Retour au premier étape (choix categorie) ---
        frmEntryFin.dEntryStep = 0
        ' The form is hidden rather than closed, so its instance and fields remain for the next
        ' visit.
        Me.Hide()
        frmEntryChoixTypeObs.Show()
    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        'Retour au menu principal
        Me.Hide()
        FormMain.Show()
    End Sub
    Private Sub btnDataShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataShow.Click

        ' The observation table is built through frmDataChoix before it is shown, and this form
        ' stays visible.
        frmDataChoix.CreateObservationTable()

        frmDataObsTable.Show()
    End Sub
#End Region

#Region "Evenement Form"

    Private Sub frmEntryGPS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        actualiserGPS()

    End Sub

    Private Sub btnPos_GPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPos_GPS.Click

        actualiserGPS()

    End Sub

    ''' <summary>
    ''' Refreshing on GotFocus updates the fix each time the user comes back to this form.
    ''' </summary>
    Private Sub frmEntryGPS_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus

        actualiserGPS()

    End Sub


#End Region



End Class
End Namespace
