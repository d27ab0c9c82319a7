' Records a new site from the current GPS fix. actualiserGPS copies the latest position into the
' labels, and it runs on form load and on the position button. The add handler reads those labels
' as they stand, so the stored values come from the last refresh. It then adds a row to the site
' list view on frmEntryChoixSite. The other buttons hide this form and show another one.
Imports System.Resources

Namespace DeviceApplication1
Public Class frmNouvSite

    Private rm As New ResourceManager(GetType(frmNouvSite))
    Dim test As String
    Dim s As String
    Dim intLong As Int16

    Private Sub lbPrecision_textChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lblPrecision.TextChanged
        s = lblPrecision.Text
    End Sub

    
    'Permet d'actualiser les infos GPS de la forme
    Private Sub actualiserGPS()
        'test si la forme GPS et interpreteur GPS sont ouvert
        If m_isFormGPSOpen = True And m_isGpsInterpreteurOpen = True Then
            ' If either global flag is false, the whole block is skipped and the labels keep their
            ' previous text. If a coordinate is Nothing, all four labels are blanked instead.
            If Not (IsNothing(oCurrentGpsPosition.longitude)) And Not (IsNothing(oCurrentGpsPosition.latitude)) Then
                'Maj des inforamrtions
                lblLatitude.Text = oCurrentGpsPosition.latitude.ToString()
                lblLongitude.Text = oCurrentGpsPosition.longitude.ToString()
                lblAltitude.Text = oCurrentGpsPosition.altitude.ToString()
                ' Multiplies dopH before rounding to a whole number; a dopH of 1.6 gives 11.
                lblPrecision.Text = CInt(7 * oCurrentGpsPosition.dopH)
            Else
                lblLatitude.Text = Nothing
                lblLongitude.Text = Nothing
                lblAltitude.Text = Nothing
                lblPrecision.Text = Nothing
            End If
        End If
    End Sub


    
    ' Ajoute ne nouveau site
    Private Sub btnAjouterNouvoSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterNouvoSite.Click

        ' An empty name shows a warning (style 48, exclamation icon) and adds nothing.
        If tb_NomSite.Text = "" Then
            MsgBox(My.Resources.Images.Resources.alertSiteName, 48, "Pocket eRelevé")
        Else
            Try

                If frmEntryChoixSite.lstViewSite.Items.Count = 0 Then
                    ' Headers are created only for an empty list, so the first add sets the six
                    ' columns. The row string below follows their order and begins with a
                    ' semicolon, which leaves id empty. Decimal separators become points except in
                    ' altitude.
                    CreateHeadersToListView("id;site;latitude;longitude;altitude;precision", frmEntryChoixSite.lstViewSite)
                End If

                'PUT DATA INTO LISTVIEW

                PutDataIntoListView(";" & tb_NomSite.Text & ";" & ClsFunctions.ChangeDecimalSeparator(lblLatitude.Text, SeparateurDecimal, ".") & ";" & ClsFunctions.ChangeDecimalSeparator(lblLongitude.Text, SeparateurDecimal, ".") & ";" & lblAltitude.Text & ";" & ClsFunctions.ChangeDecimalSeparator(lblPrecision.Text, SeparateurDecimal, "."), frmEntryChoixSite.lstViewSite)
                ' The name box is emptied, so the next add needs a new name.
                tb_NomSite.Text = ""

                ArrangeListView(frmEntryChoixSite.lstViewSite, 1)

                MsgBox(My.Resources.Images.Resources.alertSiteAdd)

                ' This is reached only when insertion succeeded.
                Me.Hide()
                frmParamSite.Show()

            Catch ex As Exception
                ' Any failure keeps this form shown. The name stays unless the failure came after
                ' it was cleared.
                MsgBox(My.Resources.Images.Resources.errorSiteNotAdd & ex.Message, 16, "Pocket eRelevé")
            End Try
        End If
    End Sub


    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        ClSIP.HideSIP()
        Me.Hide()
        FormMain.Show()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        ClSIP.HideSIP()
        Me.Hide()
        frmParamChoixList.Show()
    End Sub

    Private Sub Clavier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Clavier.Click
        ' Focus goes to the name box before the keyboard toggles, so typing lands there.
        tb_NomSite.Focus()
        ClSIP.ChangeState()
    End Sub

    Private Sub frmNouvSite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs once per form instance, so later visits depend on btnPos_GPS to refresh.
        actualiserGPS()
    End Sub

    Private Sub btnPos_GPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPos_GPS.Click
        actualiserGPS()
    End Sub


End Class
End Namespace
