' Takes geotagged photos and shows the current GPS fix with a precision gauge. Tapping the photo
' box records the current time and then takes a photo. The returned file name, together with the
' current position, becomes an image-properties record that is added to the shared image list.
' actualiserGPS refreshes the position labels when the form loads, when it gets focus and when the
' GPS button is pressed. The navigation buttons show other forms.
Namespace DeviceApplication1
Public Class frmEntryPhotoGeoref
    Inherits System.Windows.Forms.Form

#Region "Variables"
    Dim strNomFichier As String = ""
    Dim Url As String
    Dim proprietes As ClsImageProperties
    Dim dateCourante As Date
    Dim strNomFichier2 As String
    Dim result As Boolean
#End Region

    Private Sub PctPhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctPhoto.Click
        'On prend la date et l'heure courante
        dateCourante = DateTime.Now
        prise_photo()

    End Sub

    Private Sub actualiserGPS()
        ' The labels are blanked and the gauge is set to the worst value of 50 unless both the GPS
        ' form and the interpreter are open.
        If (m_isFormGPSOpen And m_isGpsInterpreteurOpen) Then
            Dim dopHorizontal As Nullable(Of Double)
            Dim DOP_HORIZONTAL_MAX As Double = 50
            dopHorizontal = oCurrentGpsPosition.dopH
            ' This is a nullable comparison, so a missing dopH gives Nothing rather than False.
            Dim isDopHorizontalOk As Nullable(Of Boolean) = (dopHorizontal < DOP_HORIZONTAL_MAX)
            Dim isGPSReceivingOk As Boolean = (Not IsNothing(oCurrentGpsPosition.longitude) And _
                Not IsNothing(oCurrentGpsPosition.latitude) And _
                Not IsNothing(oCurrentGpsPosition.dopH))

            ' A missing coordinate or DOP forces False; otherwise the DOP limit decides.
            Dim isGPSOk As Nullable(Of Boolean) = If(Not isGPSReceivingOk, _
                New Nullable(Of Boolean)(False), isDopHorizontalOk)

            ' If treats a Nothing value as false, so the labels are filled only for a definite
            ' True.
            If isGPSOk Then
                lblLatitude.Text = oCurrentGpsPosition.roundLatitude.ToString
                lblLongitude.Text = oCurrentGpsPosition.roundLongitude.ToString
                lblAltitude.Text = oCurrentGpsPosition.roundAltitude.ToString
                ' The displayed precision is 7 times the DOP rounded to Integer. For example, a
                ' dopH of 3.2 rounds to 3 and shows 21, and a missing dopH shows 350.
                lblPrécision.Text = CStr(7 * CType(IIf(IsNothing(oCurrentGpsPosition.dopH), 50, oCurrentGpsPosition.dopH), Integer))

                ' The gauge takes the raw DOP as an integer, not the value multiplied by 7.
                CalculatePrecision(CStr(CType(IIf(IsNothing(oCurrentGpsPosition.dopH), 50, oCurrentGpsPosition.dopH), Integer)), preci_cadre.Width, Preci, Nothing)
            Else
                lblLatitude.Text = Nothing
                lblLongitude.Text = Nothing
                lblAltitude.Text = Nothing
                lblPrécision.Text = Nothing
                CalculatePrecision(CStr(50), preci_cadre.Width, Preci, Nothing)
            End If
        Else
            lblLatitude.Text = Nothing
            lblLongitude.Text = Nothing
            lblAltitude.Text = Nothing
            lblPrécision.Text = Nothing
            CalculatePrecision(CStr(50), preci_cadre.Width, Preci, Nothing)
        End If
    End Sub

    Private Sub frmPhotoGeoref_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        actualiserGPS()
    End Sub

    ''' <summary>
    ''' Permet d'afficher l'appareil photo.
    ''' </summary>
    Private Sub prise_photo()
        Dim NomFichier As String = ClsFunctions.PrendrePhotoGeoref
        strNomFichier = NomFichier
        ' On enlève le ".jpg" du strNomfichier.
        strNomFichier2 = strNomFichier.Substring(0, strNomFichier.Length - 4)
        ' The path is built in geoPictureDossier, for example "IMG01_ref.nsml".
        Url = geoPictureDossier & strNomFichier2 & "_ref.nsml"

        ' The position is read at photo time without the DOP check, and the precision uses the
        ' same 7×DOP rule.
        proprietes = New ClsImageProperties(dateCourante, "", oCurrentGpsPosition.roundLongitude, oCurrentGpsPosition.roundLatitude, oCurrentGpsPosition.roundAltitude, CType(7 * CType(IIf(IsNothing(oCurrentGpsPosition.dopH), 50, oCurrentGpsPosition.dopH), Integer), Double), "", strNomFichier)
        oCurrentListImg.AddOneObjectImg(proprietes)

    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub

    Private Sub btnDataShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataShow.Click
        frmDataChoix.CreateObservationTable()
        frmDataObsTable.Show()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmEntryChoixTypeObs.Show()
        Me.Hide()
    End Sub

    Private Sub btnPos_GPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPos_GPS.Click
        actualiserGPS()
    End Sub

    Private Sub frmPhotoGeoref_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        actualiserGPS()
    End Sub

End Class
End Namespace
