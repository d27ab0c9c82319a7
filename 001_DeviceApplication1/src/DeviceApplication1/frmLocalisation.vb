' Shows the GPS fix read from the LecteurGPS form and passes it on to data entry. The position
' button copies latitude, longitude, altitude and DOP into labels and derives a quality bar and a
' precision. Next then hands those labels to frmSaisie and opens frmListeEsp. Without a fix, both
' buttons offer frmDescription instead.
Namespace DeviceApplication1
Public Class frmLocalisation
    Dim test As String
    Dim s As String

    Private Sub btnPos_GPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPos_GPS.Click

        ' A fix counts as missing when no port is selected or latitude is "0" or empty; MsgBox
        ' returns 6 for Yes.
        If LecteurGPS.LST_Ports.SelectedIndex = -1 Or LecteurGPS.TXT_Latitude.Text = "0" Or LecteurGPS.TXT_Latitude.Text = "" Then
            LecteurGPS.BOU_Ouvrir.Enabled = False
            If MsgBox("GPS Non Disponible ! Decrivez votre zone d'étude !", 276, "Pocket eRelevé") = 6 Then
                frmDescription.Show()
                Me.Hide()
            End If
            Exit Sub

        Else
            lblLatitude.Text = LecteurGPS.TXT_Latitude.Text
            lblLongitude.Text = LecteurGPS.TXT_Longitude.Text
            lblAltitude.Text = LecteurGPS.TXT_Altitude.Text
            ' lbDop is filled before the dot is replaced, so it keeps the original text while
            ' TXT_Dop gets a comma.
            lbDop.Text = LecteurGPS.TXT_Dop.Text

            LecteurGPS.TXT_Dop.Text = Replace(LecteurGPS.TXT_Dop.Text, ".", ",")

            ' DOP 1,5 rounds to 2, giving 96; a DOP above 50 leaves the bar at 0 within its
            ' 0–100 range.
            ProgressBar.Value = Math.Max(0, 100 - (2 * CInt(LecteurGPS.TXT_Dop.Text)))
            ' Precision is seven times the DOP, converted implicitly from text; a DOP of 2 gives
            ' 14.
            lbPrecision.Text = 7 * LecteurGPS.TXT_Dop.Text


        End If

    End Sub

    Private Sub lbPrecision_textChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPrecision.TextChanged
        s = lbPrecision.Text

    End Sub


    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        ' Hides the whole entry chain, GPS reader included, before FormMain.
        Me.Hide()
        LecteurGPS.Hide()
        frmTable.Hide()
        frmSaisie.Hide()
        frmListeEsp.Hide()
        FormMain.Show()

    End Sub

    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click

        ' Testing lblLongitude means Next goes on only after the position button has filled the
        ' labels.
        If LecteurGPS.LST_Ports.SelectedIndex = -1 Or LecteurGPS.TXT_Latitude.Text = "0" Or lblLongitude.Text = "" Then
            LecteurGPS.BOU_Ouvrir.Enabled = False
            If MsgBox("GPS Non Disponible ! Decrivez votre zone d'étude !", 276, "Pocket eRelevé") = 6 Then
                frmDescription.Show()
                Me.Hide()
            End If
            Exit Sub

        Else
            frmSaisie.malongitude = lblLongitude.Text
            frmSaisie.malatitude = lblLatitude.Text
            frmSaisie.monaltitude = lblAltitude.Text
            frmSaisie.madop = lbDop.Text
            frmSaisie.maprecision = lbPrecision.Text
            frmSaisie.mazonetude = " "
            frmSaisie.madescription = " "
            Me.Hide()
            frmSaisie.Hide()
            frmListeEsp.Show()

        End If

    End Sub
End Class
End Namespace
