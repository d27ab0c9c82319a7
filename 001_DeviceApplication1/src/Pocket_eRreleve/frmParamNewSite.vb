' Form for adding a new site: it shows the current GPS fix in four labels and, on confirmation,
' turns the typed name and those labels into a semicolon-separated row. That row is appended to
' the site list on frmEntryChoixSite, the list is sorted and saved to a file, and control returns
' to that form. The labels are refreshed on load and by the GPS button. They are the only source
' of coordinates, so a site gets whatever the last refresh showed, or empty fields when there was
' no fix.
Namespace Pocket_eRreleve
Public Class frmParamNewSite
    Dim rm As New Resources.ResourceManager(GetType(frmParamNewSite))
    Dim test As String

    ''' <summary>
    ''' Keeps s in step with the precision label on every change, including when it is cleared.
    ''' </summary>
    Private Sub lbPrecision_textChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPrecision.TextChanged
        s = lblPrecision.Text
    End Sub

    Dim s As String

    Dim intLong As Int16

    Private Sub actualiserGPS()

        ' If either flag is false, nothing is touched and the labels keep their previous values.
        If (m_isFormGPSOpen And m_isGpsInterpreteurOpen) Then

            ' A single missing field clears all four labels, so a partial fix is never shown or
            ' saved.
            If Not IsNothing(oCurrentGpsPosition.longitude) And Not IsNothing(oCurrentGpsPosition.latitude) And Not IsNothing(oCurrentGpsPosition.altitude) And Not IsNothing(oCurrentGpsPosition.dopH) Then
                lblLatitude.Text = oCurrentGpsPosition.roundLatitude.ToString
                lblLongitude.Text = oCurrentGpsPosition.roundLongitude.ToString
                lblAltitude.Text = oCurrentGpsPosition.roundAltitude.ToString

                ' dopH keeps its fraction, so a dopH of 1.6 gives a precision of 11.2.
                lblPrecision.Text = Math.Round(7 * CDbl(oCurrentGpsPosition.dopH), 3)

            Else

                lblLatitude.Text = Nothing
                lblLongitude.Text = Nothing
                lblAltitude.Text = Nothing
                lblPrecision.Text = Nothing
            End If
        End If
    End Sub

    Private Sub btnAjouterNouvoSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterNouvoSite.Click


        ' Only an empty name is rejected here; trailing spaces are removed later by RTrim.
        If tb_NomSite.Text = "" Then
            MsgBox(My.Resources.Images.Resources.alertSiteName, vbExclamation, "Pocket eRelevé")
            Exit Sub
        End If

        Try
            ' Headers are created only for an empty list, so the first site sets up the six
            ' columns.
            If frmEntryChoixSite.lstViewSite.Items.Count = 0 Then
                Fonctions.CreateHeadersToListView("id;site;latitude;longitude;altitude;precision", frmEntryChoixSite.lstViewSite)
            End If
            Dim sToSave As String
            ' The row starts with ";" so the id column stays empty, giving
            ' ";name;lat;long;alt;precision". Altitude is the only value written without the
            ' separator conversion.
            sToSave = ";" & RTrim(tb_NomSite.Text) & ";" & ClsFunctions.ChangeDecimalSeparator(lblLatitude.Text, ".", SeparateurDecimal) _
            & ";" & ClsFunctions.ChangeDecimalSeparator(lblLongitude.Text, ".", SeparateurDecimal) & ";" & lblAltitude.Text & ";" & ClsFunctions.ChangeDecimalSeparator(lblPrecision.Text, ".", SeparateurDecimal)

            Fonctions.PutDataIntoListView(sToSave, frmEntryChoixSite.lstViewSite)
            ' This reference is taken before sorting, so it still points at the new row after the
            ' list is reordered.
            Dim oNewSite As ListViewItem = frmEntryChoixSite.lstViewSite.Items(frmEntryChoixSite.lstViewSite.Items.Count - 1)

            Fonctions.ArrangeListView(frmEntryChoixSite.lstViewSite, 1)

            Dim filename As String = FormMain.NSDossier & frmEntryChoixSite.listSiteFileName

            ' SaveListView reports a failed save and returns False; the site is then taken back out
            ' of the list and the form stays open.
            Try
                If Not Fonctions.SaveListView(filename, frmEntryChoixSite.lstViewSite) Then 'sauvegarde du lstsite
                    frmEntryChoixSite.lstViewSite.Items.Remove(oNewSite)
                    Exit Sub
                End If

            Catch ex As Exception
                ' A thrown save error is only reported; the site stays in the list and the success
                ' message still follows.
                MsgBox(ex.Message, vbExclamation, "Pocket eRelevé")
            End Try

            MsgBox(My.Resources.Images.Resources.alertSiteAdd)

            ' Uses the same trimmed name that was stored, so the lookup matches the new row.
            frmEntryChoixSite.findInListView(0, RTrim(tb_NomSite.Text))
            tb_NomSite.Text = ""

            frmEntryChoixSite.Show()

            Me.Hide()

        Catch ex As Exception
            ' The row may already be in the list when this is reached; it is not removed.
            MsgBox(My.Resources.Images.Resources.errorSiteNotAdd & ex.Message, vbCritical, "Pocket eRelevé")
            frmEntryChoixSite.Show()
            Me.Hide()
        End Try

    End Sub

    Private Sub Clavier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clavier.Click
        tb_NomSite.Focus()
        ' Focus comes first so the toggled input panel types into the name box.
        Fonctions.ClSIP.ChangeState()
    End Sub

    Private Sub frmNouvSite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        actualiserGPS()
    End Sub

    Private Sub btnPos_GPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPos_GPS.Click
        actualiserGPS()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        frmEntryChoixSite.Show()
        Me.Hide()
    End Sub


End Class
End Namespace
