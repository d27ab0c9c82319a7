' Takes a geo-referenced photo and shows the current GPS fix. Clicking the photo box records the
' time, then prise_photo gets a file name from ClsFunctions.PrendrePhotoGeoref and adds a
' ClsImageProperties record to the shared list oCurrentListImg. That record holds the time,
' rounded coordinates, altitude and precision. actualiserGPS refreshes the labels and the
' precision gauge on load, on activation, on focus and from the GPS button, while the navigation
' buttons show another form and hide this one.
Namespace Pocket_eRreleve
Public Class frmEntryPhotoGeoref
    Dim strNomFichier As String = ""
    Dim Url As String
    Dim proprietes As ClsImageProperties
    Dim dateCourante As DateTime
    Dim strNomFichier2 As String
    Dim result As Boolean

    Private Sub PctPhoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PctPhoto.Click
        ' The time is stamped before the capture starts, so the record carries the moment of the
        ' click.
        dateCourante = DateTime.Now
        prise_photo()
    End Sub

    Private Sub actualiserGPS()
        ' A fix is shown only when both GPS flags are set and dopH is below 50; otherwise the
        ' labels are blanked and the gauge is drawn with 50.
        If m_isFormGPSOpen And m_isGpsInterpreteurOpen Then
            If oCurrentGpsPosition.dopH < 50 And (Not IsNothing(oCurrentGpsPosition.longitude) And Not IsNothing(oCurrentGpsPosition.latitude) And Not IsNothing(oCurrentGpsPosition.dopH)) Then

                Me.lblLatitude.Text = oCurrentGpsPosition.roundLatitude.ToString
                Me.lblLongitude.Text = oCurrentGpsPosition.roundLongitude.ToString
                Me.lblAltitude.Text = oCurrentGpsPosition.roundAltitude.ToString
                Me.lblPrécision.Text = oCurrentGpsPosition.roundPrecisionH
                ' If dopH is Nothing, 50 is used, which is the same value as in the blanked case.
                Call Fonctions.CalculatePrecision(CInt(IIf(IsNothing(oCurrentGpsPosition.dopH), 50, oCurrentGpsPosition.dopH)), preci_cadre.Width, Preci, Nothing)

            Else

                Me.lblLatitude.Text = Nothing
                Me.lblLongitude.Text = Nothing
                Me.lblAltitude.Text = Nothing
                Me.lblPrécision.Text = Nothing
                Call Fonctions.CalculatePrecision(50, preci_cadre.Width, Me.Preci, Nothing)
            End If
        Else
            Me.lblLatitude.Text = Nothing
            Me.lblLongitude.Text = Nothing
            Me.lblAltitude.Text = Nothing
            Me.lblPrécision.Text = Nothing
            Call Fonctions.CalculatePrecision(50, preci_cadre.Width, Me.Preci, Nothing)
        End If
    End Sub
    Private Sub frmPhotoGeoref_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        actualiserGPS()

    End Sub
    Private Sub prise_photo()
        strNomFichier = ClsFunctions.PrendrePhotoGeoref()
        ' This drops the last four characters, so "img01.jpg" becomes "img01"; a name shorter than
        ' four characters makes Substring throw.
        strNomFichier2 = strNomFichier.Substring(0, strNomFichier.Length - 4)

        Url = geoPictureDossier & strNomFichier2 & _ref & fich_nsml
        ' Coordinates are read from oCurrentGpsPosition at capture, whether or not the fix passed
        ' the dopH test in actualiserGPS.
        proprietes = New ClsImageProperties(dateCourante, "", oCurrentGpsPosition.roundLongitude, oCurrentGpsPosition.roundLatitude, oCurrentGpsPosition.roundAltitude, oCurrentGpsPosition.roundPrecisionH, "", strNomFichier)
        oCurrentListImg.AddOneObjectImg(proprietes)

    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub

    Private Sub btnDataShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataShow.Click
        Call frmDataChoix.CreateObservationTable()
        frmDataObsTable.Show()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmEntryChoixTypeObs.Show()
        Me.Hide()
    End Sub
    Private Sub btnPos_GPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPos_GPS.Click
        actualiserGPS()
    End Sub
    ''' <summary>
    ''' Handling Activated as well as GotFocus refreshes the fix each time this form comes back from
    ''' another form.
    ''' </summary>
    Private Sub frmPhotoGeoref_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated

        actualiserGPS()
    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CtlLightGPSTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmUtilityTracks.Show()
        Me.Hide()
    End Sub

End Class
End Namespace
